' Stand-in for the outside library that wraps the Windows service control manager, a host this
' machine lacks. An installed service is kept where Windows keeps it, under
' HKLM\SYSTEM\CurrentControlSet\Services\<name> in Mono's registry, and runs under Mono's
' mono-service, whose lock file holds the service's pid; pause, continue and stop are the signals
' mono-service turns into OnPause, OnContinue and OnStop. mono-service takes only one of the signals
' pending when it wakes, so, as the service control manager hands a service one control at a time,
' each signal is given time to be taken before the next is sent.
Imports Microsoft.Win32

Public Enum ServiceStatus
    Stopped = 1
    StartPending = 2
    StopPending = 3
    Running = 4
    Paused = 7
End Enum

Public Enum ServiceStartMode
    Automatic = 2
End Enum

Public Class SCClass
    Public FilePath As String
    Public StartMode As ServiceStartMode
    Public DisplayName As String
    Public Description As String
    Public IsInstalled As Boolean
    Public Status As ServiceStatus

    Private ReadOnly name As String
    Private paused As Boolean

    Public Sub New(ByVal name As String)
        Me.name = name
        Retrieve()
    End Sub

    Private ReadOnly Property KeyPath() As String
        Get
            Return "SYSTEM\CurrentControlSet\Services\" & name
        End Get
    End Property

    ' FilePath is a Windows path; Mono needs forward slashes.
    Private ReadOnly Property ExePath() As String
        Get
            Return FilePath.Replace("\", "/")
        End Get
    End Property

    ' mono-service's default lock file for the exe.
    Private ReadOnly Property LockFile() As String
        Get
            Return "/tmp/" & IO.Path.GetFileName(ExePath) & ".lock"
        End Get
    End Property

    ' The pid in the lock file while that process lives, else 0.
    Private Function Pid() As Integer
        Try
            Dim id As Integer = CInt(IO.File.ReadAllText(LockFile).Trim())
            Return If(Process.GetProcessById(id).HasExited, 0, id)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ' Reads the installed service's settings and state again.
    Public Sub Retrieve()
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath)
            IsInstalled = key IsNot Nothing
            If IsInstalled Then
                FilePath = key.GetValue("ImagePath")
                StartMode = key.GetValue("Start")
                DisplayName = key.GetValue("DisplayName")
                Description = key.GetValue("Description")
            End If
        End Using
        If IsInstalled AndAlso Pid() > 0 Then
            Status = If(paused, ServiceStatus.Paused, ServiceStatus.Running)
        Else
            paused = False
            Status = ServiceStatus.Stopped
        End If
    End Sub

    Public Sub Install()
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(KeyPath)
            key.SetValue("ImagePath", FilePath)
            key.SetValue("Start", CInt(StartMode))
            key.SetValue("DisplayName", DisplayName)
            key.SetValue("Description", Description)
        End Using
    End Sub

    Public Sub Uninstall()
        Registry.LocalMachine.DeleteSubKeyTree(KeyPath)
    End Sub

    ' Starts the exe under mono-service in its own folder and waits up to 10 s for its lock file.
    ' mono-service refuses to start while a lock file is left from a process that was killed.
    Public Sub Start()
        If Pid() = 0 Then IO.File.Delete(LockFile)
        Run("mono-service", "-d:" & IO.Path.GetDirectoryName(ExePath) & " " & ExePath)
        For i As Integer = 1 To 100
            If Pid() > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Public Sub [Stop]()
        Signal("TERM")
    End Sub

    Public Sub Pause()
        Signal("USR1")
        paused = True
    End Sub

    Public Sub [Continue]()
        Signal("USR2")
        paused = False
    End Sub

    Private Sub Signal(ByVal sig As String)
        Dim id As Integer = Pid()
        If id = 0 Then Throw New InvalidOperationException(name & " is not running.")
        Run("kill", "-" & sig & " " & id)
        Threading.Thread.Sleep(500)
    End Sub

    Private Shared Sub Run(ByVal file As String, ByVal args As String)
        Dim psi As New ProcessStartInfo(file, args)
        psi.UseShellExecute = False
        Process.Start(psi).WaitForExit()
    End Sub
End Class
