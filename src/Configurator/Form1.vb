' Runs as a tray-resident controller for a Windows service. On load it reads a runtime settings
' table from XML in the folder above the install folder, then opens the service through SCClass
' and sets the tray icon, tooltip and menu to match the service state. Menu handlers install,
' uninstall, start, stop and reconfigure the service. After each command they poll SCClass with
' Retrieve until the state settles. A 5-second timer keeps the tray in step with outside changes,
' and DebugLevel decides whether the service is started on load and stopped when the form closes.
' BuildConfig and LoadConfig share one folder rule and one file pair, so what the dialog saves is
' what the next load reads.
Imports SCMAnagerClass
Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class Form1
    ''' <summary>
    ''' Status last drawn by Timer1_Tick. It starts at the enum's default value, so the first tick
    ''' redraws unless the service reports that same value.
    ''' </summary>
    Public laststatus As ServiceStatus
    Public scman As SCClass 'SC Manager object
    Public sc As New System.ServiceProcess.ServiceController("miniFTPS")
    Public configpath As String = "C:\Documents and Settings\Administrator\My Documents\Visual Studio 2005\Projects\miniFTPServS\miniFTPServS\bin\Release\"
    Public defpath As String = "c:\program files\zenranix software\miniftps"
    ''' <summary>
    ''' Parent folder of the registry InstallDir, with a trailing backslash, set by LoadConfig and
    ''' BuildConfig. Icon paths under config\ are built from it, so it is empty until one of them
    ''' has run.
    ''' </summary>
    Public installpath As String
    Public config1 As Config
    ''' <summary>
    ''' Runtime settings table. LoadConfig and BuildConfig each replace it, and row 0 is the only
    ''' row read.
    ''' </summary>
    Public dt As DataTable
    ''' <summary>
    ''' Set from DebugLevel on load and on each save, where a value above zero means True. It is
    ''' read only in Form1_FormClosing.
    ''' </summary>
    Public CloseServiceOnExit As Boolean

    

    ''' <summary>
    ''' sc is opened by the name "miniFTPS", which is the DisplayName given at install, while scman
    ''' uses "miniFTPServS". The button only ever starts the service and does nothing in any other
    ''' state. sc keeps the status it last read until Refresh.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        sc.Refresh()
        If sc.Status.Equals(ServiceProcess.ServiceControllerStatus.Stopped) Then
            sc.Start()

        End If


    End Sub
   
    ''' <summary>
    ''' When CloseServiceOnExit is set, a running service is stopped and the closing form blocks
    ''' until Stopped is reported. It polls once a second with no upper bound. The tray icon is
    ''' hidden before any waiting starts.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        NotifyIcon2.Visible = False
        If CloseServiceOnExit Then
            If scman.Status = ServiceStatus.Running Then

                scman.Stop()

                Threading.Thread.Sleep(1000)
                Me.Cursor = Cursors.WaitCursor

                scman.Retrieve()

                Do Until scman.Status = ServiceStatus.Stopped
                    Threading.Thread.Sleep(1000)
                    scman.Retrieve()

                Loop


            End If


        End If
    End Sub

    ''' <summary>
    ''' Any exception lands in the Catch, such as a missing runtime.xml or an empty table at
    ''' Rows(0). The hide steps at the end are then skipped and the form stays on screen.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
       
        Try
          
            ' LoadConfig fills the dt field and installpath. The icon paths and the DebugLevel
            ' read below depend on both.
            LoadConfig()

            scman = New SCClass("miniFTPServS")

            ' When the service is not installed, the timer stays off and only the error icon is
            ' shown. InstallServiceToolStripMenuItem_Click starts the timer later.
            If scman.IsInstalled = False Then
                NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\error.ico")
                NotifyMenu.Items.Item(0).Enabled = False
                NotifyMenu.Items.Item(4).Enabled = False
                NotifyIcon2.Text = "miniFTPS Not Installed"



            Else
                Dim dr As DataRow
                dr = dt.Rows(0)
                ' Columns hold text, so this late-bound comparison converts the stored string to a
                ' number. For example, "2" gives True and "0" gives False.
                If dr.Item("DebugLevel") > 0 Then
                    CloseServiceOnExit = True
                    scman.Retrieve()

                    If scman.Status = ServiceStatus.Running Then
                        'already running dont do anything
                    Else
                        ' Start is followed by a 1-second wait, then polling once a second while
                        ' StartPending, with no upper bound.
                        scman.Start()
                        'pause until started
                        Threading.Thread.Sleep(1000)
                        scman.Retrieve()
                        Do While scman.Status = ServiceStatus.StartPending
                            Threading.Thread.Sleep(1000)
                            scman.Retrieve()

                        Loop


                    End If
                Else
                    CloseServiceOnExit = False
                End If


                Timer1.Interval = 5000
                Timer1.Enabled = True


                'get status of service
                scman.Retrieve()

                ' StopPending is drawn as stopped. Every other state, including paused or
                ' start-pending, is drawn as running.
                If scman.Status = ServiceStatus.Stopped Or scman.Status = ServiceStatus.StopPending Then
                    Button1.Text = "Start miniFTPS"
                    NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\servicestopped.ico")
                    NotifyMenu.Items.Item(0).Text = "Start FTPS Service"
                    NotifyMenu.Items.Item(0).Enabled = True
                    NotifyIcon2.Text = "miniFTPS Stopped"
                    NotifyMenu.Items.Item(3).Enabled = False
                    NotifyMenu.Items.Item(4).Enabled = True
                Else
                    Button1.Text = "Stop miniFTPS"
                    NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\servicerunning.ico")
                    NotifyMenu.Items.Item(0).Text = "Stop FTPS Service"
                    NotifyMenu.Items.Item(0).Enabled = True
                    NotifyIcon2.Text = "miniFTPS Running"
                    NotifyMenu.Items.Item(3).Enabled = False
                    NotifyMenu.Items.Item(4).Enabled = False

                End If
            End If

            Me.components = New System.ComponentModel.Container
            Me.ShowInTaskbar = False
            Me.Hide()
            Me.NotifyIcon2.Visible = True


           

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try


    End Sub

    
    
  
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Reloads the settings from disk so the dialog starts from the saved values, and hands it row
    ''' 0 through r.
    ''' </summary>
    Private Sub ConfigureServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigureServiceToolStripMenuItem.Click
        NotifyIcon2.Visible = False

        Me.ShowInTaskbar = True

        dt = LoadConfig()
        Dim dr As DataRow
        dr = dt.Rows(0)
        config1 = New Config
        config1.r = dr
        ' On OK, BuildConfig rewrites the settings files. A running service is then paused and
        ' continued, and a service in any other state is left alone.
        If config1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            BuildConfig(config1)
            Me.ShowInTaskbar = False
            Me.Hide()
            Me.NotifyIcon2.Visible = True
            Me.Cursor = Cursors.WaitCursor

            If scman.Status = ServiceStatus.Running Then
                scman.Pause()
                scman.Retrieve()
                ' Waits for Paused in 100 ms steps with no upper bound.
                Do Until scman.Status = ServiceStatus.Paused
                    Threading.Thread.Sleep(100)
                    scman.Retrieve()
                Loop
                scman.Continue()

                Threading.Thread.Sleep(10)
                scman.Retrieve()
                Dim z As Integer = 0
                ' z counts 100 ms waits, so at most 50 × 100 ms = 5 seconds pass before giving up.
                ' z reaching 50 is also the only condition for the failure message below.
                Do Until scman.Status = ServiceStatus.Running
                    '5 second timeout
                    If z = 50 Then Exit Do
                    Threading.Thread.Sleep(100)
                    scman.Retrieve()
                    z = z + 1

                Loop
                If z = 50 Then
                    MsgBox("miniFTPS failed to start..See Application Eventlog for possible error condition")
                End If

            End If
            Me.Cursor = Cursors.Default

        Else
            ' Cancel brings the tray icon back as it was.
            Me.NotifyIcon2.Visible = True
        End If

        End Sub

    ''' <summary>
    ''' Rebuilds the settings table from the dialog's fields and overwrites both the schema file and
    ''' the data file, so any column not set here is lost from disk. Every column is added as
    ''' String, and booleans are written as the text "true" or "false".
    ''' </summary>
    Public Sub BuildConfig(ByVal con As Config)

        Dim strinidir As String = GetSetting("MFS", "InstallDir", defpath)
        installpath = strinidir

        ' Drops the last path segment. For InstallDir "C:\Apps\Srv", index is 7 and folder becomes
        ' "C:\Apps\". With a trailing backslash, as in "C:\Apps\Srv\", that backslash is the last
        ' one, so folder becomes "C:\Apps\Srv\". With no backslash at all, index is -1 and
        ' Substring throws.
        Dim index As Integer = strinidir.LastIndexOf("\")

        Dim folder As String = strinidir.Substring(0, index)
        If Not folder.EndsWith("\") Then folder = folder & "\"
        installpath = folder


        dt = New DataTable("RunTime")
        dt.Columns.Add("Mode")
        dt.Columns.Add("Rootdir")
        dt.Columns.Add("AllowRestart")
        dt.Columns.Add("RequireClientCert")
        dt.Columns.Add("ClientUsercode")
        dt.Columns.Add("ClientPassword")
        dt.Columns.Add("ServerCertSerialNumber")
        dt.Columns.Add("ServerCertIssuedBy")
        dt.Columns.Add("WelcomeMsg")
        dt.Columns.Add("AuthenticationLevel")
        dt.Columns.Add("DebugLevel")
        dt.Columns.Add("Logdir")
        dt.Columns.Add("QuitMessage")
        dt.Columns.Add("MaxIdleTime")
        dt.Columns.Add("RequestAccountInfo")
        dt.Columns.Add("Status")
        dt.Columns.Add("SystemName")
        dt.Columns.Add("AccountInfo")
        dt.Columns.Add("Port")
        dt.Columns.Add("IgnoreUntrustedRoot")
        dt.Columns.Add("IgnoreInvalidsignature")
        dt.Columns.Add("IgnoreInvaliddate")

        Dim dr As DataRow
        dr = dt.NewRow

        ' Columns are filled by position, so this order must match the Columns.Add order above.
        ' For example, index 10 is DebugLevel and index 18 is Port.
        dr.Item(0) = con.mode
        dr.Item(1) = con.root
        dr.Item(2) = LCase(con.Restarts)
        If con.RequireClient Then
            dr.Item(3) = "true"
        Else
            dr.Item(3) = "false"
        End If

        dr.Item(4) = con.ClientUs
        dr.Item(5) = con.ClientPass
        dr.Item(6) = con.serversn
        dr.Item(7) = con.serverissuedby
        dr.Item(8) = con.welcome
        dr.Item(9) = con.auth
        dr.Item(10) = con.DebugLvl
        ' Keeps CloseServiceOnExit in step with the saved DebugLevel, using the same above-zero
        ' rule as on load.
        If con.DebugLvl > 0 Then
            Me.CloseServiceOnExit = True
        Else
            Me.CloseServiceOnExit = False
        End If

        dr.Item(11) = con.log
        dr.Item(12) = con.quit
        dr.Item(13) = con.MaxIdle
        ' RequestAccountInfo and AccountInfo (index 17) get fixed values whatever the dialog
        ' holds.
        dr.Item(14) = "false"
        dr.Item(15) = con.stat
        dr.Item(16) = con.sys
        dr.Item(17) = "12345"
        dr.Item(18) = con.portnum
        dt.Rows.Add(dr)
        dt.AcceptChanges()

        If strinidir.EndsWith("\") = False Then
            strinidir = strinidir & "\"
        End If


        ' The three Ignore columns are set after AcceptChanges, on a row already in the table.
        ' WriteXml writes current values, so they still reach the file.
        If con.iid.Checked Then
            dr.Item("IgnoreInvaliddate") = "true"
        Else
            dr.Item("IgnoreInvaliddate") = "false"
        End If
        If con.iis.Checked Then
            dr.Item("IgnoreInvalidsignature") = "true"
        Else
            dr.Item("IgnoreInvalidsignature") = "false"
        End If

        If con.iur.Checked Then
            dr.Item("IgnoreUntrustedRoot") = "true"
        Else
            dr.Item("IgnoreUntrustedRoot") = "false"
        End If

        ' Schema and data go to separate files in the parent folder, and LoadConfig reads them
        ' back from the same place.
        dt.WriteXmlSchema(folder & "runtime.xls")
        dt.WriteXml(folder & "runtime.xml")

    End Sub

    ''' <summary>
    ''' Uses the same folder rule as BuildConfig, stores the table in dt as well as returning it,
    ''' and throws if either file is missing.
    ''' </summary>
    Public Function LoadConfig() As DataTable
       

        dt = New DataTable
        Dim strinidir As String = GetSetting("MFS", "InstallDir", defpath)
        installpath = strinidir
        Dim index As Integer = strinidir.LastIndexOf("\")

        Dim folder As String = strinidir.Substring(0, index)
        If Not folder.EndsWith("\") Then folder = folder & "\"
        installpath = folder


        ' The schema is read first so the columns exist before ReadXml loads rows into them.
        dt.ReadXmlSchema(folder & "runtime.xls")
        dt.ReadXml(folder & "runtime.xml")

        Return dt
    End Function
    ''' <summary>
    ''' Reads a value under HKEY_LOCAL_MACHINE\SOFTWARE, then a fixed vendor key, then APP_NAME. A
    ''' missing key makes OpenSubKey return Nothing and the next call throw, and the Catch turns
    ''' that or any other failure into DefVal. A missing value also yields DefVal through GetValue.
    ''' </summary>
    Public Function GetSetting(ByVal APP_NAME As String, ByVal Keyname As String, Optional ByVal DefVal As String = "") As String


        Try
            Dim appkey As RegistryKey


            appkey = Registry.LocalMachine.OpenSubKey("SOFTWARE").OpenSubKey("ZenraNix Software").OpenSubKey(APP_NAME)
            Return appkey.GetValue(Keyname, DefVal)
        Catch ex As Exception
            Return DefVal
        End Try

    End Function

    Private Sub InstallServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallServiceToolStripMenuItem.Click
        Try

            
            If scman.IsInstalled = False Then
                Dim inidir As String = GetSetting("MFS", "InstallDir", defpath)
                ' The executable is taken from InstallDir itself, while runtime.xml and the icons
                ' come from its parent folder.
                scman.FilePath = inidir & "\miniftpservs.exe"
                scman.StartMode = SCMAnagerClass.ServiceStartMode.Automatic
                scman.DisplayName = "miniFTPS"
                scman.Description = "Secure FTP(SSL) "
                scman.Install()
                ' Success is judged from a fresh Retrieve, not from Install returning.
                scman.Retrieve()
                If scman.IsInstalled Then
                    MsgBox("miniFTPS successfully Installed as a Service.")
                    NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\servicestopped.ico")
                    NotifyMenu.Items.Item(0).Text = "Start FTPS Service"
                    NotifyMenu.Items.Item(0).Enabled = True
                    NotifyIcon2.Text = "miniFTPS Stopped"
                    NotifyMenu.Items.Item(3).Enabled = False
                    NotifyMenu.Items.Item(4).Enabled = True

                    ' Load leaves the timer off when the service is missing, so it is started here
                    ' once the install succeeds.
                    Timer1.Interval = 5000
                    Timer1.Enabled = True

                End If


            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub

    Private Sub UnInstallServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnInstallServiceToolStripMenuItem.Click
        Try


            If scman.IsInstalled Then
                ' The timer is stopped before Uninstall so later ticks do not poll a removed
                ' service.
                Timer1.Enabled = False

                scman.Uninstall()
                scman.Retrieve()
                If scman.IsInstalled = False Then
                    MsgBox("miniFTPS successfully Uninstalled as a Service.")


                    NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\error.ico")
                    NotifyMenu.Items.Item(0).Text = "Start FTPS Service"
                    NotifyMenu.Items.Item(0).Enabled = False
                    NotifyIcon2.Text = "miniFTPS Not Installed"
                    NotifyMenu.Items.Item(3).Enabled = True
                    NotifyMenu.Items.Item(4).Enabled = False

                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' The Retrieve before Try is outside this handler's Catch. The text of menu item 0 acts as the
    ''' mode switch: exactly "Start FTPS Service" means start, and any other text means stop. Every
    ''' place that sets that text must therefore use the same strings.
    ''' </summary>
    Private Sub StartServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartServiceToolStripMenuItem.Click
        scman.Retrieve()
        Try


            If NotifyMenu.Items.Item(0).Text = "Start FTPS Service" Then
                ' Starts only from Stopped and stops only from Running. In any other state the
                ' click does nothing.
                If scman.Status = ServiceStatus.Stopped Then

                    scman.Start()

                    'pause until started
                    Threading.Thread.Sleep(1000)
                    Me.Cursor = Cursors.WaitCursor

                    scman.Retrieve()
                    ' Polls once a second while StartPending, then judges success by whether the
                    ' state reached Running.
                    Do While scman.Status = ServiceStatus.StartPending
                        Threading.Thread.Sleep(1000)
                        scman.Retrieve()

                    Loop
                    Me.Cursor = Cursors.Default
                    If scman.Status = ServiceStatus.Running Then
                        MsgBox("miniFTPS Successfully Started.", MsgBoxStyle.OkOnly)

                        'notify icon
                        NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\servicerunning.ico")
                        NotifyMenu.Items.Item(0).Text = "Stop FTPS Service"
                        NotifyMenu.Items.Item(0).Enabled = True
                        NotifyIcon2.Text = "miniFTPS Running"
                        NotifyMenu.Items.Item(3).Enabled = False
                        NotifyMenu.Items.Item(4).Enabled = False

                    Else
                        MsgBox("miniFTPS Failed to Start... See Application Event Log.")

                    End If
                End If
            Else
                If scman.Status = ServiceStatus.Running Then

                    scman.Stop()

                    Threading.Thread.Sleep(1000)
                    Me.Cursor = Cursors.WaitCursor

                    scman.Retrieve()

                    ' Polls once a second with no upper bound until Stopped.
                    Do Until scman.Status = ServiceStatus.Stopped
                        Threading.Thread.Sleep(1000)
                        scman.Retrieve()

                    Loop
                    Me.Cursor = Cursors.Default
                    If scman.Status = ServiceStatus.Stopped Then
                        MsgBox("miniFTPS Successfully Stopped.", MsgBoxStyle.OkOnly)

                        'notify icon
                        NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\servicestopped.ico")
                        NotifyMenu.Items.Item(0).Text = "Start FTPS Service"
                        NotifyMenu.Items.Item(0).Enabled = True
                        NotifyIcon2.Text = "miniFTPS Stopped"
                        NotifyMenu.Items.Item(3).Enabled = False
                        NotifyMenu.Items.Item(4).Enabled = True

                    Else
                        MsgBox("miniFTPS Failed to Stop.", MsgBoxStyle.OkOnly)
                    End If

                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub NotifyIcon2_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon2.MouseDoubleClick
         
        ' A fresh Retrieve makes the message show the current state, not the one the timer last
        ' saw.
        scman.Retrieve()
        MsgBox("service Status=" & scman.Status.ToString)

    End Sub


    ''' <summary>
    ''' Runs every 5 seconds and redraws only when the status differs from laststatus. Any state
    ''' other than Running gets the stopped icon, with the status name in the tooltip.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        scman.Retrieve()

        If laststatus <> scman.Status Then
            Dim oldIcon As System.Drawing.Icon = NotifyIcon2.Icon
            Select Case scman.Status
                Case ServiceStatus.Running
                    'notify icon
                    NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\servicerunning.ico")
                    NotifyMenu.Items.Item(0).Text = "Stop FTPS Service"
                    NotifyMenu.Items.Item(0).Enabled = True
                    NotifyIcon2.Text = "miniFTPS Running"
                    NotifyMenu.Items.Item(3).Enabled = False
                    NotifyMenu.Items.Item(4).Enabled = False

                Case Else
                    NotifyIcon2.Icon = New System.Drawing.Icon(installpath & "config\servicestopped.ico")
                    NotifyMenu.Items.Item(0).Text = "Start FTPS Service"
                    NotifyMenu.Items.Item(0).Enabled = True
                    NotifyIcon2.Text = "miniFTPS status =" & scman.Status.ToString
                    NotifyMenu.Items.Item(3).Enabled = False
                    NotifyMenu.Items.Item(4).Enabled = True

            End Select
            ' The replaced icon is disposed only after the new one is assigned. Its handle is
            ' released without leaving the tray pointing at a disposed icon.
            oldIcon.Dispose()
            laststatus = scman.Status
        End If

    End Sub

End Class
