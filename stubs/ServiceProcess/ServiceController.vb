' Stand-in for the two types of System.ServiceProcess that the Configurator uses, which Mono doesn't
' implement here. Their host, the Windows service control manager, is the stand-in in
' stubs/SCMAnagerClass: as on Windows, a service is found by its name or its display name among
' the installed services under HKLM\SYSTEM\CurrentControlSet\Services, and handed on to SCClass.
' As on Windows, Status is read once and kept until Refresh, and Start throws unless the service is
' stopped.
Imports Microsoft.Win32

Public Enum ServiceControllerStatus
    Stopped = 1
    StartPending = 2
    StopPending = 3
    Running = 4
    Paused = 7
End Enum

Public Class ServiceController
    Private ReadOnly name As String
    Private known As ServiceControllerStatus

    Public Sub New(ByVal name As String)
        Me.name = name
    End Sub

    Public ReadOnly Property Status() As ServiceControllerStatus
        Get
            If known = 0 Then known = CType(Find().Status, ServiceControllerStatus)
            Return known
        End Get
    End Property

    Public Sub Refresh()
        known = 0
    End Sub

    Public Sub Start()
        Dim service As SCMAnagerClass.SCClass = Find()
        If service.Status <> SCMAnagerClass.ServiceStatus.Stopped Then Throw New InvalidOperationException("Cannot start service " & name & " on computer '.'.")
        service.Start()
    End Sub

    ' The installed service whose key or DisplayName is name; none throws, as on Windows.
    Private Function Find() As SCMAnagerClass.SCClass
        Using services As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services")
            If services IsNot Nothing Then
                For Each key As String In services.GetSubKeyNames()
                    Using service As RegistryKey = services.OpenSubKey(key)
                        If String.Equals(key, name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(CStr(service.GetValue("DisplayName")), name, StringComparison.OrdinalIgnoreCase) Then
                            Return New SCMAnagerClass.SCClass(key)
                        End If
                    End Using
                Next
            End If
        End Using
        Throw New InvalidOperationException("Service " & name & " was not found on computer '.'.")
    End Function
End Class
