' Example host for BELDEMEX: reads the licence of a module from the licence folder and prints what it
' holds, then opens the registration screen. Usage: mono BELDEMEX.Example.exe [module name, e.g. SmartPOS]
Module Program
    <STAThread>
    Sub Main(args As String())
        Dim reader As New SmartLicenseReader()
        Dim moduleName As String = If(args.Length > 0, args(0), "SmartPOS")
        reader.FindLicenseByName(moduleName)
        Console.WriteLine("Licence of " & moduleName & ":")
        Console.WriteLine("Serial key: " & reader.ProductSerialKey())
        Console.WriteLine("Licence key: " & reader.ProductLicenseKey())
        Console.WriteLine("Company: " & reader.ProductRegisteredToCompanyName() & " (" & reader.ProductRegisteredToCompanyROC() & ")")
        Console.WriteLine("Activated: " & reader.ProductActivationDate() & ", users: " & reader.ProductLicenseUserCount())
        Console.WriteLine("Activated on this machine: " & reader.ProductIsActivate())
        reader.AgentRegisterLicense()
    End Sub
End Module
