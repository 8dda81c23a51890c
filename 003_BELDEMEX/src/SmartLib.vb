Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.Security
Imports System.Net
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Class for serializing and deserializing arbitrary objects to XML.
''' </summary>
Public Class GenericXmlSerializer

    ''' <summary>
    ''' Decodes the specified UTF-8 byte array into a string.
    ''' </summary>
    Public Shared Function UTF8ByteArrayToString(ByVal characters() As Byte) As String

        Dim encoding As New System.Text.UTF8Encoding()
        Dim constructedString As String = encoding.GetString(characters)
        Return (constructedString)

    End Function

    Public Shared Function StringToUTF8ByteArray(ByVal pXmlString As String) As Byte()

        Dim encoding As New System.Text.UTF8Encoding()
        Dim byteArray() As Byte = encoding.GetBytes(pXmlString)
        Return byteArray

    End Function

    ''' <summary>
    ''' Generic object serializer for object graphs of type T. These can
    ''' be any classes a user requires serialized to XML. Such classes
    ''' must be annotated with XML attributes.
    ''' </summary>
    ''' <typeparam name="T">Class to serialize</typeparam>
    ''' <param name="obj">Instance to serialize</param>
    ''' <returns>XML string of serialized class instance</returns>
    Public Shared Function SerializeObject(Of T)(ByVal obj As T) As String

        Try

            Dim xmlizedString As String = Nothing
            Dim memoryStream As New IO.MemoryStream()
            Dim xs As New XmlSerializer(GetType(T))
            Dim xmlTextWriter As New XmlTextWriter(memoryStream, System.Text.Encoding.UTF8)
            xs.Serialize(xmlTextWriter, obj)
            ' BaseStream is the same MemoryStream created above, so this cast only re-reads it.
            ' The serializer has already flushed the writer, so ToArray sees the whole document.
            memoryStream = CType(xmlTextWriter.BaseStream, MemoryStream)
            ' Encoding.UTF8 writes a byte order mark, so the returned string can start with
            ' U+FEFF. DeserializeObject reads it back through a UTF-8 stream, which accepts the
            ' mark.
            xmlizedString = UTF8ByteArrayToString(memoryStream.ToArray())
            memoryStream.Dispose()
            Return xmlizedString

        Catch
            ' Any failure, including a type the serializer cannot handle, comes back as an empty
            ' string rather than an exception.
            Return String.Empty

        End Try

    End Function


    ''' <summary>
    ''' Generic object de-serializer for object graphs of type T.
    ''' </summary>
    ''' <typeparam name="T">Class to de-serialize to</typeparam>
    ''' <param name="xml">XML to de-serialize from</param>
    ''' <returns>Class instance of type T</returns>
    Public Shared Function DeserializeObject(Of T)(ByVal xml As String) As T

        Dim xs As New XmlSerializer(GetType(T))
        Dim memoryStream As New MemoryStream(StringToUTF8ByteArray(xml))

        Dim xmlTextWriter As New XmlTextWriter(memoryStream, System.Text.Encoding.UTF8)

        ' Unlike SerializeObject, malformed XML or a type mismatch throws to the caller here.
        DeserializeObject = CType(xs.Deserialize(memoryStream), T)

        memoryStream.Dispose()

    End Function

End Class


''' <summary>
''' XmlSerializer can only write a DataTable whose TableName is set; with an unnamed table
''' SerializeObject catches the exception and returns an empty string.
''' </summary>
Public Class SerializeLicenseInfo

    Private FFileExpiryDate As DateTime
    Public Property FileExpiryDate() As DateTime
        Get
            Return FFileExpiryDate
        End Get
        Set(ByVal Value As DateTime)
            Me.FFileExpiryDate = Value
        End Set
    End Property
    Private FAcLicenseInfo As DataTable
    Public Property AcLicenseInfo() As DataTable
        Get
            Return FAcLicenseInfo
        End Get
        Set(ByVal Value As DataTable)
            Me.FAcLicenseInfo = Value
        End Set
    End Property

    Private FAcLicenseInfoModuleH As DataTable
    Public Property AcLicenseInfoModuleH() As DataTable
        Get
            Return FAcLicenseInfoModuleH
        End Get
        Set(ByVal Value As DataTable)
            Me.FAcLicenseInfoModuleH = Value
        End Set
    End Property

    Private FAcLicenseInfoModuleD As DataTable
    Public Property AcLicenseInfoModuleD() As DataTable
        Get
            Return FAcLicenseInfoModuleD
        End Get
        Set(ByVal Value As DataTable)
            Me.FAcLicenseInfoModuleD = Value
        End Set
    End Property


End Class


Public Class EldeNixFileCrypto

    Private FInputFile As String
    'Property Definitions 
    Public Property InputFile() As String
        'This procedure gets or sets the value of the InputFile property. 
        Get
            Return FInputFile
        End Get
        Set(ByVal Value As String)
            FInputFile = Value
        End Set
    End Property

    ''' <summary>
    ''' Requires InputFile to be set, as DecryptFile does, and to end in an 8-character suffix. For
    ''' example, "C:\Lic\lic_xml.encrypt" becomes "C:\Lic\lic.xml".
    ''' </summary>
    Public ReadOnly Property OutputFile() As String
        'This procedure returns the value of the exported property
        Get
            Dim n As Integer
            Dim inn As Integer = 0
            n = 0
            ' After the loop, inn holds the index of the last backslash, which splits the folder
            ' from the file name.
            Do While (FInputFile.IndexOf("\"c, n) <> -1)
                inn = FInputFile.IndexOf("\"c, n)
                n = inn + 1
            Loop

            'Create the output file
            Dim FIN As String = FInputFile.Substring(0, FInputFile.Length - 8)
            Dim FOUT As String = FInputFile.Substring(0, inn + 1)
            FIN = FIN.Substring(inn + 1)
            FOUT = FOUT + FIN.Replace("_"c, "."c)
            Return FOUT
        End Get
    End Property
    'Create the Private function to build the Key we use to encrypt and decrypt the file 
    Private Function CreateKey(ByVal strPassword As String) As Byte()
        'Purpose: Creates a 256 bit key from the password 
        'Comments: We simply use the UTF8 encoded Password string to create 
        'a byte array. 
        'We then pass this byte array to the SHA512 Managed class to create 
        'the Hash value of the Password String. It will create a 512 bit value 
        'We create a 256 bit array from this hash value which we will use 
        'for our Key value. 
        'Returns: Byte Array 
        Dim aPassword() As Char = strPassword.ToCharArray
        Dim mByte(aPassword.GetUpperBound(0)) As Byte
        Dim mKey() As Byte

        Dim i As Integer
        For i = 0 To aPassword.GetUpperBound(0)
            ' A character whose Asc code is above 255 makes CByte throw. DecryptFile then returns
            ' Nothing.
            mByte(i) = CByte(Asc(aPassword(i)))
        Next

        Dim oSha As New SHA512Managed
        ' Key and IV come from separate slices of this same 64-byte digest: bytes 0-31 for the key
        ' and 32-47 for the IV. The encrypting side must derive them the same way.
        Dim oHashClass() As Byte = oSha.ComputeHash(mByte)

        Dim x As Integer
        ReDim mKey(31)
        For x = 0 To 31
            mKey(x) = oHashClass(x)
        Next

        Return mKey
    End Function


    Private Function CreateIV(ByVal strPassword As String) As Byte()
        'This function is here just like the CreateKey function except that we are only after 
        'an array of 16 bytes to use as IV values of our RijndaelManaged Class
        'We will create this array by using bytes 32-47 of our HashClass Array.
        Dim aPassword() As Char = strPassword.ToCharArray
        Dim mByte(aPassword.GetUpperBound(0)) As Byte
        Dim mIV(15) As Byte
        Dim i As Integer
        ' An empty password gives an empty mByte array, so the hash is taken over zero bytes.
        For i = 0 To aPassword.GetUpperBound(0)
            mByte(i) = CByte(Asc(aPassword(i)))
        Next

        Dim oSha As New SHA512Managed
        Dim oHashClass() As Byte = oSha.ComputeHash(mByte)
        Dim x As Integer
        For x = 32 To 47
            mIV(x - 32) = oHashClass(x)
        Next

        Return mIV
    End Function

    Private Function DecryptFileToByteArray(ByVal strInputFile As String, _
                    ByVal bytKey() As Byte, ByVal bytIV() As Byte) As Byte()
        'local variable declarations
        Dim bytReturn() As Byte = Nothing
        Dim bytIn() As Byte
        Dim oRMAlg As RijndaelManaged
        Try
            bytIn = File.ReadAllBytes(strInputFile)
            oRMAlg = New System.Security.Cryptography.RijndaelManaged
            Using MS As New MemoryStream()
                Using CS As New CryptoStream(MS, oRMAlg.CreateDecryptor(bytKey, bytIV), _
                                    CryptoStreamMode.Write)
                    CS.Write(bytIn, 0, bytIn.Length)
                    ' FlushFinalBlock removes the padding. A wrong password usually fails here
                    ' with a CryptographicException, which shows the "Failed to Decrypt" message.
                    CS.FlushFinalBlock()
                    CS.Close()
                End Using
                ' Closing the CryptoStream also closes MS. ToArray still works on a closed
                ' MemoryStream.
                bytReturn = MS.ToArray
            End Using
        Catch ex As Exception When Err.Number = 53
            'file handle was invalid, file most likely doesn't exist 
            MsgBox("Please check to make sure the path and filename are correct " & _
                   "and if the file exists.", MsgBoxStyle.Exclamation, "Invalid Path or Filename")
        Catch ex As Exception
            MsgBox("Please check to make sure that you owned a valid license file.", MsgBoxStyle.Exclamation, "Failed to Decrypt")
        End Try
        ' On any failure the user has already seen a message box, and the result is Nothing.
        Return bytReturn
    End Function


    Public Function DecryptFile(ByVal strInputFile As String, _
      ByVal strPassword As String) As Byte()

        Dim bytFinal As Byte() = Nothing
        Try
            FInputFile = strInputFile
            bytFinal = DecryptFileToByteArray(strInputFile, CreateKey(strPassword), CreateIV(strPassword))
        Catch ex As Exception
            bytFinal = Nothing
        End Try
        Return bytFinal
    End Function

End Class

Public Class SmartLib


    Public Shared Function Compress(ByVal data As Byte()) As Byte()
        Using stream As New MemoryStream()
            Using zip As New GZipStream(stream, CompressionMode.Compress)
                zip.Write(data, 0, data.Length)
                ' The GZip footer is written only when the stream closes, so Close must come
                ' before ToArray or the output is truncated.
                zip.Close()
                Return stream.ToArray()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The decompressed bytes are read as UTF-8 text, so this only reverses Compress when the
    ''' original bytes were UTF-8. Data that is not GZip throws InvalidDataException.
    ''' </summary>
    Public Shared Function Decompress(ByVal data As Byte()) As String
        Dim size As Integer
        Using compressedStream As New MemoryStream(data)
            Using decompressedStream As New MemoryStream()
                Using zip As New GZipStream(compressedStream, CompressionMode.Decompress)
                    ' A VB bound of 4096 gives a 4097-byte buffer.
                    Dim buffer As Byte() = New Byte(4096) {}
                    ' Read returns 0 only at the end of the stream. The helper stores the count
                    ' and tests it in one expression.
                    While InlineAssignHelper(size, zip.Read(buffer, 0, buffer.Length)) <> 0
                        decompressedStream.Write(buffer, 0, size)
                    End While
                    zip.Close()
                End Using
                Return System.Text.Encoding.UTF8.GetString(decompressedStream.ToArray())
            End Using
        End Using
    End Function

    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function

    ''' <summary>
    ''' Only TextBox and ComboBox controls tagged "-1" are painted. Controls inside a GroupBox are
    ''' checked one level deep. Other containers are searched only when their own Tag is "-1".
    ''' </summary>
    Sub SetTextBoxBackColor(ByVal Page As Control, ByVal clr As Color)
        For Each ctr As Control In Page.Controls
            If TypeOf (ctr) Is TextBox Or TypeOf (ctr) Is ComboBox Then
                If ctr.Tag IsNot Nothing AndAlso ctr.Tag.ToString = "-1" Then
                    ctr.BackColor = clr
                End If
            ElseIf TypeOf (ctr) Is GroupBox Then
                For Each child As Control In ctr.Controls
                    If TypeOf (child) Is TextBox Or TypeOf (child) Is ComboBox Then
                        If child.Tag <> Nothing Then
                            If child.Tag.ToString = "-1" Then
                                child.BackColor = clr
                            End If
                        End If
                    End If
                Next
            Else
                If ctr.Controls.Count > 0 Then
                    If ctr.Tag IsNot Nothing AndAlso ctr.Tag.ToString = "-1" Then SetTextBoxBackColor(ctr, clr)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Top-level TextBox and ComboBox controls are required whatever their Tag. Inside a GroupBox
    ''' only those tagged "-1" are required. Other containers are not checked. The first empty field
    ''' shows a message and stops the check.
    ''' </summary>
    Public Function IsAllFillUp(ByVal Page As Control) As Boolean
        For Each ctr As Control In Page.Controls
            If TypeOf (ctr) Is TextBox Or TypeOf (ctr) Is ComboBox Then
                If ctr.Text = "" Then
                    MsgBox("Please Fill Up All the Compulsory Field.", MsgBoxStyle.OkOnly, "Fill Up Data")
                    Return False
                End If
            ElseIf TypeOf (ctr) Is GroupBox Then
                For Each child As Control In ctr.Controls
                    If TypeOf (child) Is TextBox Or TypeOf (child) Is ComboBox Then
                        If child.Tag <> Nothing Then
                            If child.Text = "" And child.Tag.ToString = "-1" Then
                                MsgBox("Please Fill Up All the Compulsory Field.", MsgBoxStyle.OkOnly, "Fill Up Data")
                                Return False
                            End If
                        End If
                    End If
                Next
            End If
        Next
        Return True
    End Function

    Sub WriteToTextfile(ByVal FilePath As String, ByVal WriteValue As String, ByVal AppendFile As Boolean)
        Dim w As System.IO.StreamWriter
        Try
            ' This folder is fixed and does not depend on FilePath, so FilePath's own folder must
            ' already exist. Errors creating it are ignored.
            System.IO.Directory.CreateDirectory("C:\Documents and Settings\All Users\EldeNix\SmartLicense")
        Catch ex As Exception

        End Try

        If AppendFile = False Then
            w = File.CreateText(FilePath)
        Else
            ' AppendText creates the file when it does not exist.
            w = File.AppendText(FilePath)

        End If
        w.WriteLine(WriteValue)
        w.Close()
    End Sub

    Public Shared Function GetIP(ByVal sHost As String) As String
        Try
            Dim H As IPHostEntry = Dns.GetHostEntry(sHost)
            Dim A As IPAddress
            For Each A In H.AddressList
                ' Returns the first address DNS lists, which may be IPv4 or IPv6.
                Return A.ToString
            Next
            Return ""
        Catch
            ' Lookup failures and hosts with no addresses both give an empty string.
            Return ""
        End Try
    End Function

    Public Shared Function stQuotedStr(ByVal sStr As String) As String
        ' Doubles each single quote and wraps the text, so "it's" becomes 'it''s'.
        Return "'" & Replace(sStr, "'", "''") & "'"
    End Function

End Class
