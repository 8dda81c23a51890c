Imports System.IO
Imports System.Security.Cryptography
Imports BELDEMEX

''' <summary>Test helper: writes licence files the way EldeNixFileCrypto and SmartLicenseManager read them:
''' XML of SerializeLicenseInfo, GZip, then AES with key and IV from SHA-512 of the serial key.</summary>
Public Module LicenceFiles
    ''' <summary>The licence folder the code falls back to under Mono (a literal folder name under the working folder).</summary>
    Public Const Folder As String = "C:\EldeNix\SmartLicense"

    ''' <summary>A licence for serial with one active header per "ModuleID:users" entry, dealer and company filled in.</summary>
    Public Function NewLicence(serial As String, ParamArray headers() As String) As SerializeLicenseInfo
        Dim lic As New SerializeLicenseInfo With {.FileExpiryDate = Today.AddDays(30),
            .AcLicenseInfo = Table("AcLicenseInfo", "SerialKey,RegKey,LicenseKey,CompanyName,CompanyRoc,IsActivate,ActivateDate:d,IsBlock,BlockFromDate:d,BlockMessage,IsVoid,CountryID,DealerCompany,DealerContact,DealerTelephone,DealerFax,DealerEmail,DealerWebsite,CoverForSerialKey,CoverExpiryDate:d,CoverVersion"),
            .AcLicenseInfoModuleH = Table("AcLicenseInfoModuleH", "AcLicenseModuleHID,LicenseType,NumberOfUser,Active"),
            .AcLicenseInfoModuleD = Table("AcLicenseInfoModuleD", "AcLicenseModuleHID,AcLicenseObjectID,IsAllow")}
        lic.AcLicenseInfo.Rows.Add(serial, "REG-" & serial, "LIC-" & serial, "Kedai Maju Sdn Bhd", "123456-A", "Y", Today.AddDays(-10), "N", DBNull.Value, DBNull.Value, "N", "60",
                                   "Dealer Co", "Ali", "03-1111", "03-2222", "ali@dealer.example", "www.dealer.example", "", DBNull.Value, DBNull.Value)
        For Each h In headers
            lic.AcLicenseInfoModuleH.Rows.Add(h.Split(":"c)(0), "Full", h.Split(":"c)(1), "Y")
        Next
        Return lic
    End Function

    ''' <summary>Encrypts lic into folder\serial_lic.encrypt and returns that path.</summary>
    Public Function Save(lic As SerializeLicenseInfo, Optional dir As String = Folder) As String
        Dim serial As String = lic.AcLicenseInfo.Rows(0)("SerialKey").ToString()
        Dim data As Byte() = BELDEMEX.SmartLib.Compress(Text.Encoding.UTF8.GetBytes(GenericXmlSerializer.SerializeObject(lic)))
        Dim hash As Byte() = SHA512.Create().ComputeHash(Text.Encoding.ASCII.GetBytes(serial))
        Dim path As String = IO.Path.Combine(dir, serial & SmartLicenseManager.LICENSE_FILE_SUFFIX)
        Directory.CreateDirectory(dir)
        Using aes As New RijndaelManaged, out As FileStream = File.Create(path),
              cs As New CryptoStream(out, aes.CreateEncryptor(hash.Take(32).ToArray(), hash.Skip(32).Take(16).ToArray()), CryptoStreamMode.Write)
            cs.Write(data, 0, data.Length)
        End Using
        Return path
    End Function

    Private Function Table(name As String, columns As String) As DataTable
        Dim t As New DataTable(name)
        For Each c In columns.Split(","c)
            t.Columns.Add(c.Split(":"c)(0), If(c.EndsWith(":d"), GetType(Date), GetType(String)))
        Next
        Return t
    End Function
End Module
