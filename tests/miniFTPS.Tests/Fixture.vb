Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' What the tests share. The test's own folder is the install folder, as the README lays it out:
''' Configurator.exe, miniftpservs.exe, runtime.xml and the icons side by side. Mono's registry and
''' certificate store are kept in a folder of the test run's own.
''' </summary>
Module Fixture
    Public ReadOnly Folder As String = IO.Path.GetDirectoryName(GetType(Fixture).Assembly.Location) & "/"
    Private ready As Boolean

    Sub Init()
        If ready Then Return
        Dim temp As String = IO.Path.Combine(IO.Path.GetTempPath(), "miniFTPS.Tests." & Process.GetCurrentProcess().Id)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", temp & "/registry")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", temp & "/config")
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ZenraNix Software\MFS", "InstallDir", Folder.Replace("/", "\"))
        ready = True
    End Sub

    ' Sets the row's root folder, port and DebugLevel in the install folder's runtime.xml.
    Sub WriteRunTime(ByVal root As String, ByVal port As Integer, ByVal debugLevel As Integer)
        Dim dt As New DataTable
        dt.ReadXmlSchema(Folder & "runtime.xls")
        dt.ReadXml(Folder & "runtime.xml")
        dt.Rows(0)("Rootdir") = root
        dt.Rows(0)("Port") = port
        dt.Rows(0)("DebugLevel") = debugLevel
        dt.WriteXml(Folder & "runtime.xml")
    End Sub

    ' A new root folder holding hello.txt with the given text.
    Function NewRoot(ByVal text As String) As String
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(root)
        IO.File.WriteAllText(IO.Path.Combine(root, "hello.txt"), text)
        Return root
    End Function

    Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    ' Fetches hello.txt from the FTP server on this machine's port, waiting up to 10 s for a
    ' service that is still starting to listen.
    Function Fetch(ByVal port As Integer, Optional ByVal wait As Boolean = True) As String
        For tries As Integer = 1 To 50
            Dim request As Net.FtpWebRequest = Net.WebRequest.Create("ftp://127.0.0.1:" & port & "/hello.txt")
            request.Method = Net.WebRequestMethods.Ftp.DownloadFile
            request.KeepAlive = False
            request.Timeout = 10000
            Try
                Using response As Net.WebResponse = request.GetResponse(), reader As New IO.StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            Catch ex As Net.WebException When wait AndAlso tries < 50 AndAlso ex.Status = Net.WebExceptionStatus.ConnectFailure
                Threading.Thread.Sleep(200)
            End Try
        Next
        Return Nothing
    End Function

    ' Installs the service as the Configurator's Install does, for tests that start installed.
    Function InstallService() As SCMAnagerClass.SCClass
        Dim sc As New SCMAnagerClass.SCClass("miniFTPServS")
        sc.FilePath = Folder.Replace("/", "\") & "miniftpservs.exe"
        sc.DisplayName = "miniFTPS"
        sc.Description = "Secure FTP(SSL) "
        sc.Install()
        sc.Retrieve()
        Return sc
    End Function

    ' Stops and removes the service a test left behind.
    Sub RemoveService()
        Dim sc As New SCMAnagerClass.SCClass("miniFTPServS")
        If sc.Status <> SCMAnagerClass.ServiceStatus.Stopped Then
            sc.Stop()
            Do Until sc.Status = SCMAnagerClass.ServiceStatus.Stopped
                Threading.Thread.Sleep(200)
                sc.Retrieve()
            Loop
        End If
        If sc.IsInstalled Then sc.Uninstall()
    End Sub

    ''' <summary>
    ''' Runs click; each message box it shows is closed and its text returned, and a Config dialog
    ''' it shows is handed to answer once no message box is open over it.
    ''' </summary>
    Function Answer(ByVal click As Action, Optional ByVal answerConfig As Action(Of Configurator.Config) = Nothing) As List(Of String)
        Dim said As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).OrderBy(Function(x) x.GetType().Name <> "MessageBoxForm").ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           said.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                           f.Close()
                                           Return
                                       ElseIf TypeOf f Is Configurator.Config AndAlso f.Visible AndAlso answerConfig IsNot Nothing Then
                                           Dim handler As Action(Of Configurator.Config) = answerConfig
                                           answerConfig = Nothing
                                           handler(f)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    ' Calls one of Form1's handlers that only Windows itself raises (timer ticks, tray clicks).
    Sub Raise(ByVal form As Configurator.Form1, ByVal handler As String)
        GetType(Configurator.Form1).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {form, Nothing})
    End Sub
End Module
