Imports System.Windows.Forms
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security
Imports System.Text

Public Class MyLibrary

    ''' <summary>
    ''' Colours required fields on Page. GroupBox children are tinted only one level deep; any other
    ''' container is searched recursively only when its own Tag is "Required".
    ''' </summary>
    Sub SetTextBoxBackColor(ByVal Page As Control, ByVal clr As Color)
        For Each ctrl As Control In Page.Controls
            If TypeOf (ctrl) Is TextBox Or TypeOf (ctrl) Is ComboBox Then
                If ctrl.Tag IsNot Nothing AndAlso ctrl.Tag.ToString = "Required" Then
                    ctrl.BackColor = clr
                End If
            ElseIf TypeOf (ctrl) Is GroupBox Then
                For Each ctrlInTheGroupBox As Control In ctrl.Controls
                    If TypeOf (ctrlInTheGroupBox) Is TextBox Or TypeOf (ctrlInTheGroupBox) Is ComboBox Then
                        If ctrlInTheGroupBox.Tag <> Nothing Then
                            If ctrlInTheGroupBox.Tag.ToString = "Required" Then
                                ctrlInTheGroupBox.BackColor = clr
                            End If
                        End If
                    End If
                Next
            Else
                If ctrl.Controls.Count > 0 Then
                    If ctrl.Tag IsNot Nothing AndAlso ctrl.Tag.ToString = "Required" Then
                        SetTextBoxBackColor(ctrl, clr)
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stops at the first empty field and shows one message. Top-level text and combo boxes count
    ''' as required whatever their Tag, while GroupBox children count only when tagged "Required".
    ''' </summary>
    Function IsAllFillUp(ByVal Page As Control) As Boolean
        For Each ctrl As Control In Page.Controls
            If TypeOf (ctrl) Is TextBox Or TypeOf (ctrl) Is ComboBox Then
                If ctrl.Text = String.Empty Then
                    MsgBox("Please complete all required fileds.", MsgBoxStyle.OkOnly, "Required fileds")
                    Return False
                End If
            ElseIf TypeOf (ctrl) Is GroupBox Then

                For Each ctrlInTheGroupBox As Control In ctrl.Controls
                    If TypeOf (ctrlInTheGroupBox) Is TextBox Or TypeOf (ctrlInTheGroupBox) Is ComboBox Then
                        If ctrlInTheGroupBox.Tag <> Nothing Then
                            If ctrlInTheGroupBox.Text = String.Empty And ctrlInTheGroupBox.Tag.ToString = "Required" Then
                                MsgBox("Please complete all required fileds.", MsgBoxStyle.OkOnly, "Required fileds")
                                Return False
                            End If
                        End If
                    End If
                Next

            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' On any failure Nothing is returned in place of the Base64 result.
    ''' </summary>
    Private Function EncryptData(ByVal plainText As String, ByVal key As String) As String
        Dim des As DESCryptoServiceProvider
        Dim ms As MemoryStream
        Dim cs As CryptoStream
        Dim byt() As Byte
        ' This IV must stay identical to the one in DecryptData or the first decrypted block comes
        ' out wrong.
        Dim iv() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim DesKey() As Byte
        Dim msg As String

        ' DES needs exactly 8 key bytes. Left(key, 8) must give 8 single-byte UTF-8 characters; a
        ' key like "abc" gives 3 bytes, and the encryptor throws.
        Try
            'Convert the key to byte array
            DesKey = System.Text.Encoding.UTF8.GetBytes(Left(key, 8))

            'Convert the plain text to an array of bytes
            byt = System.Text.Encoding.UTF8.GetBytes(plainText)

            'Create DES instance for encrypting
            des = New DESCryptoServiceProvider

            'Create a memory stream for storing the encrypted data
            ms = New MemoryStream

            'Encrypt, write and flush result into the memory stream
            cs = New CryptoStream(ms, des.CreateEncryptor(DesKey, iv), CryptoStreamMode.Write)
            cs.Write(byt, 0, byt.Length)
            ' Adds the padding block; 5 plain bytes become 8 cipher bytes, or 12 Base64
            ' characters.
            cs.FlushFinalBlock()

            'Convert the result from memory stream to string
            msg = Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            'Return Nothing
            msg = Nothing
        End Try

        'Return the result
        Return msg
    End Function

    ''' <summary>
    ''' Needs the same 8-byte key used to encrypt; otherwise the padding check fails and Nothing
    ''' is returned.
    ''' </summary>
    Private Function DecryptData(ByVal cipherText As String, ByVal key As String) As String
        Dim des As DESCryptoServiceProvider
        Dim ms As MemoryStream
        Dim cs As CryptoStream
        Dim byt() As Byte
        Dim iv() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim DesKey() As Byte
        Dim enc As System.Text.Encoding
        Dim msg As String

        ReDim byt(cipherText.Length)

        Try
            'Convert the key to byte array
            DesKey = System.Text.Encoding.UTF8.GetBytes(Left(key, 8))

            'Create DES instance for decrypting
            des = New DESCryptoServiceProvider
            'Convert the encrypted data to array of bytes
            byt = Convert.FromBase64String(cipherText)
            'Create memory stream for the decrypted data
            ms = New MemoryStream
            'Decrypt, write adn flush result into the memory stream
            cs = New CryptoStream(ms, des.CreateDecryptor(DesKey, iv), CryptoStreamMode.Write)
            cs.Write(byt, 0, byt.Length)
            cs.FlushFinalBlock()
            enc = System.Text.Encoding.UTF8
            'Convert the result from memory stream to string
            msg = enc.GetString(ms.ToArray)
        Catch ex As Exception
            'Return Nothing
            msg = Nothing
        End Try

        'Return result
        Return msg
    End Function

    Sub WriteToTextfile(ByVal FilePath As String, ByVal WriteValue As String, ByVal AppendFile As Boolean)
        Try
            ' Always creates this fixed folder, whatever FilePath is, and ignores any failure.
            IO.Directory.CreateDirectory("C:\CRM_Update")
        Catch ex As Exception

        End Try
        Dim objWriter As StreamWriter
        If AppendFile = False Then
            ' CreateText replaces an existing file, while AppendText creates the file when it is
            ' missing.
            objWriter = File.CreateText(FilePath)
        Else
            objWriter = File.AppendText(FilePath)
        End If

        objWriter.WriteLine(WriteValue)
        objWriter.Close()
    End Sub


End Class
