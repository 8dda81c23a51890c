' Example host for LMS: asks the key check which module this machine is licensed for, then opens the
' activation dialog. Usage: mono LMS.Example.exe
Module Program
    <STAThread>
    Sub Main()
        Dim license As New CheckLicense()
        Console.WriteLine("Module number: " & license.GetModuleNumber())
        license.ShowActivationForm()
        Console.WriteLine("Module number after activation: " & license.GetModuleNumber())
    End Sub
End Module
