''' <summary>
''' Describes this program to an external updater and launches it. Instance lazily builds one object
''' that records the running executable path. getProgramCommand combines the fixed name, version and
''' build constants with that path into an argument string. OpenSmartUpdater kills any running
''' SmartUpdater processes, then starts the updater at SmartUpdaterPath with that string.
''' </summary>
Public Class SmartUpdaterInfo
    Private Shared FInstance As SmartUpdaterInfo
    Public Const ParamProgramName As String = "ProgramName"
    Public Const ParamProgramVersion As String = "ProgramVersion"
    Public Const ParamProgramBuildNo As String = "ProgramBuild"
    Public Const ParamProgramPath As String = "ProgramPath"
    Public Const SmartUpdaterPath As String = "C:\EldeNix\SmartUpdater\SmartUpdater.exe"
    Public Const DEBUG_SmartUpdaterPath As String = "E:\Working Directory\SmartUpdater\SmartUpdater\bin\Debug\SmartUpdater.exe"

    ' Product Details, Please update accordingly before every release
    Public Const ProductName As String = "SmartSchedule"
    Public Const ProductVersion As String = "2015.1"
    Public Const ProductBuild As String = "0000"

    Public ReadOnly Property ProgramName() As String
        Get
            Return ProductName
        End Get
    End Property

    Public ReadOnly Property ProgramVersion() As String
        Get
            Return ProductVersion
        End Get
    End Property

    Public ReadOnly Property ProgramBuildNo() As String
        Get
            Return ProductBuild
        End Get
    End Property

    Private FProgramPath As String
    Public Property ProgramPath() As String
        Get
            Return FProgramPath
        End Get
        Set(ByVal Value As String)
            FProgramPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Protected, so outside code gets the object through Instance. The path is captured once when
    ''' that first call creates it, though the ProgramPath setter can replace it.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
        ' Get Program Information First
        ProgramPath = Application.ExecutablePath
    End Sub

    Public Shared Function Instance() As SmartUpdaterInfo
        If FInstance Is Nothing Then
            FInstance = New SmartUpdaterInfo()
        End If
        Return FInstance
    End Function

    Public Function getProgramCommand() As String
        ' Produces ProgramName=SmartSchedule;ProgramVersion=2015.1;ProgramBuild=0000;ProgramPath=
        ' followed by the path. Values are inserted unescaped, and the build number goes under the
        ' key ProgramBuild.
        Return String.Format("{0}={1};{2}={3};{4}={5};{6}={7}", ParamProgramName, ProgramName, ParamProgramVersion, ProgramVersion, ParamProgramBuildNo, ProgramBuildNo, ParamProgramPath, ProgramPath)
    End Function

    Public Shared Sub KillSmartUpdater()
        Dim LProcessList() As Process
        Dim LProcess As Process
        Dim I As Integer

        LProcessList = Process.GetProcessesByName("SmartUpdater")
        LProcess = New Process

        ' Each match is killed, waited on and disposed; with none running, the array is empty and
        ' nothing happens.
        For I = 0 To LProcessList.Length - 1
            LProcess = LProcessList(I)
            LProcess.Kill()
            LProcess.WaitForExit()
            LProcess.Dispose()
        Next

    End Sub


    Public Shared Sub OpenSmartUpdater()
        KillSmartUpdater()
        Try
            ' Runs after the kill, so only the new updater remains. A failed start is shown in a
            ' message box and not rethrown.
            Process.Start(SmartUpdaterPath, Instance.getProgramCommand())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SmartUpdater.exe Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
