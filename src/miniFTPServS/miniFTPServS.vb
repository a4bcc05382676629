''' <summary>
''' The service the Configurator installs: it serves the configured root folder through the secure
''' FTP server component, with the settings of My.Settings as overridden by runtime.xml.
''' </summary>
Public Class miniFTPServS
    Inherits System.ServiceProcess.ServiceBase

    Private ftps As RalreTia.SecureFtpServer

    Public Sub New()
        Me.ServiceName = "miniFTPServS"
        Me.CanPauseAndContinue = True
    End Sub

    Shared Sub Main()
        System.ServiceProcess.ServiceBase.Run(New miniFTPServS)
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        ftps = CreateObject("RalreTia.SecureFtpServer")
        StartServer()
    End Sub

    Protected Overrides Sub OnStop()
        ftps.Stop()
    End Sub

    Protected Overrides Sub OnPause()
        ftps.Pause()
    End Sub

    ' The Configurator pauses and continues the service after a save, so the new row takes effect.
    Protected Overrides Sub OnContinue()
        StartServer()
    End Sub

    Private Sub StartServer()
        LoadRunTime()
        ftps.Start(My.Settings.RootDir, My.Settings.Port)
    End Sub

    ''' <summary>
    ''' Overrides each setting with the column of the same name (case aside) in the row the
    ''' Configurator writes to runtime.xml, with its schema in runtime.xls, in the service's folder.
    ''' </summary>
    Private Sub LoadRunTime()
        Dim folder As String = IO.Path.GetDirectoryName(GetType(miniFTPServS).Assembly.Location)
        If Not IO.File.Exists(IO.Path.Combine(folder, "runtime.xml")) Then Return
        Dim dt As New DataTable
        dt.ReadXmlSchema(IO.Path.Combine(folder, "runtime.xls"))
        dt.ReadXml(IO.Path.Combine(folder, "runtime.xml"))
        For Each setting As System.Configuration.SettingsProperty In My.Settings.Properties
            If dt.Columns.Contains(setting.Name) Then
                My.Settings(setting.Name) = Convert.ChangeType(dt.Rows(0)(setting.Name), setting.PropertyType)
            End If
        Next
    End Sub
End Class
