Imports Configurator
Imports SCMAnagerClass

' What the tray program does, through Form1 and Config as the program joins them.
Public Class ConfiguratorTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test drives its own Form1.
    ''' </summary>
    Private ReadOnly form As New Form1

    Public Sub New()
        ' Init points Mono's registry and config at this run's temp folder before anything reads
        ' the registry. RemoveService then clears a service an earlier test left installed or
        ' running, so each test starts with none.
        Init()
        RemoveService()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing goes through Answer so any message box the close shows is dismissed instead of
        ' waiting for a user.
        Answer(Sub() form.Close())
        form.Dispose()
        RemoveService()
    End Sub

    ''' <summary>
    ''' By the tests' use: item 0 starts or stops, item 1 opens Config, item 3 installs and item 4
    ''' uninstalls.
    ''' </summary>
    Private Function Items(ByVal i As Integer) As ToolStripItem
        Return form.NotifyMenu.Items(i)
    End Function

    Private Sub AssertMenu(ByVal tip As String, ByVal startStop As String, ByVal startStopEnabled As Boolean, ByVal install As Boolean, ByVal uninstall As Boolean)
        Assert.Equal(tip, form.NotifyIcon2.Text)
        Assert.NotNull(form.NotifyIcon2.Icon)
        Assert.Equal(startStop, Items(0).Text)
        Assert.Equal(startStopEnabled, Items(0).Enabled)
        Assert.Equal(install, Items(3).Enabled)
        Assert.Equal(uninstall, Items(4).Enabled)
    End Sub

    <Fact>
    Public Sub StartUpNotInstalledOffersOnlyInstall()
        Assert.Empty(Answer(Sub() form.Show()))

        ' Before any install the start item reads "Start Service"; after an install and uninstall
        ' it reads "Start FTPS Service", so both texts are checked.
        AssertMenu("miniFTPS Not Installed", "Start Service", False, True, False)
        Assert.False(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub InstallAndUninstallFromTheMenu()
        ' DebugLevel 0 keeps showing the form from starting the service, unlike the row with
        ' DebugLevel 1 further down.
        WriteRunTime(NewRoot("A"), FreePort(), 0)
        Answer(Sub() form.Show())

        Assert.Equal({"miniFTPS successfully Installed as a Service."}, Answer(Sub() Items(3).PerformClick()))
        AssertMenu("miniFTPS Stopped", "Start FTPS Service", True, False, True)
        Assert.True(form.Timer1.Enabled)
        ' SCClass reads ImagePath back from the registry, where it is kept as a Windows path with
        ' backslashes.
        Assert.EndsWith("\miniftpservs.exe", New SCClass("miniFTPServS").FilePath)

        Assert.Equal({"miniFTPS successfully Uninstalled as a Service."}, Answer(Sub() Items(4).PerformClick()))
        AssertMenu("miniFTPS Not Installed", "Start FTPS Service", False, True, False)
        ' Uninstall deletes the service's key, so a new SCClass reads IsInstalled as False.
        Assert.False(New SCClass("miniFTPServS").IsInstalled)
    End Sub

    <Fact>
    Public Sub StartFromTheMenuServesTheRootAndASaveServesTheNewOne()
        ' FreePort binds port 0 and releases it, so the port is free at that moment but not held
        ' for the service.
        Dim port As Integer = FreePort()
        WriteRunTime(NewRoot("A"), port, 0)
        ' Installed directly rather than from the menu, so the form starts up seeing a stopped
        ' service.
        InstallService()
        Answer(Sub() form.Show())

        Assert.Equal({"miniFTPS Successfully Started."}, Answer(Sub() Items(0).PerformClick()))
        AssertMenu("miniFTPS Running", "Stop FTPS Service", True, False, False)
        ' Getting "A" shows the service took its root folder and port from runtime.xml.
        Assert.Equal("A", Fetch(port))
        ' Raise calls the private double-click handler with the form as sender and no event args.
        Assert.Equal({"service Status=Running"}, Answer(Sub() Raise(form, "NotifyIcon2_MouseDoubleClick")))

        ' Cancel leaves the saved row as it was.
        Dim saved As String = IO.File.ReadAllText(Folder & "runtime.xml")
        ' Answer hands the dialog over only once it is visible with no message box above it;
        ' Cancel must raise no message box.
        Assert.Empty(Answer(Sub() Items(1).PerformClick(), Sub(c) c.Cancel_Button.PerformClick()))
        Assert.Equal(saved, IO.File.ReadAllText(Folder & "runtime.xml"))
        Assert.True(form.NotifyIcon2.Visible)

        ' OK saves, then the running service is paused and continued on the new row.
        Dim newRootDir As String = NewRoot("B")
        ' Both root and port change, so a reply on newPort with "B" can only come from the new
        ' row.
        Dim newPort As Integer = FreePort()
        Assert.Empty(Answer(Sub() Items(1).PerformClick(), Sub(c)
                                                               c.Rootdir.Text = newRootDir
                                                               c.port.Text = newPort
                                                               c.OK_Button.PerformClick()
                                                           End Sub))
        ' Continue runs StartServer, which rereads runtime.xml; Start stops the old server before
        ' serving the new root and port.
        Assert.Equal("B", Fetch(newPort))
        ' A new SCClass reads Running while the pid in mono-service's lock file belongs to a live
        ' process.
        Assert.Equal(ServiceStatus.Running, New SCClass("miniFTPServS").Status)
    End Sub

    <Fact>
    Public Sub Button1StartsTheServiceFoundByItsDisplayName()
        Dim port As Integer = FreePort()
        WriteRunTime(NewRoot("A"), port, 0)
        ' InstallService sets the display name "miniFTPS", which ServiceController.Find matches
        ' without regard to case.
        InstallService()
        Answer(Sub() form.Show())

        ' Not wrapped in Answer, so this click must show no message box, which would otherwise
        ' wait for a user.
        form.Button1.PerformClick()
        Assert.Equal("A", Fetch(port))

        ' A second click sees the service running and leaves it be.
        form.Button1.PerformClick()
        ' The same port still answering "A" shows the second click neither stopped nor replaced
        ' the running server.
        Assert.Equal("A", Fetch(port))
    End Sub

    <Fact>
    Public Sub StartUpStoppedThenTheTimerSeesAStartAndStopFromTheMenu()
        WriteRunTime(NewRoot("A"), FreePort(), 0)
        ' The SCClass is kept so the service can be started outside the Configurator, as another
        ' program would.
        Dim sc As SCClass = InstallService()
        Answer(Sub() form.Show())
        AssertMenu("miniFTPS Stopped", "Start FTPS Service", True, False, True)

        ' Start waits up to 10 s for mono-service's lock file, so the service is running before
        ' the tick.
        sc.Start()
        ' The tick handler is called at once instead of waiting out the timer's interval.
        Raise(form, "Timer1_Tick")
        AssertMenu("miniFTPS Running", "Stop FTPS Service", True, False, False)

        Assert.Equal({"miniFTPS Successfully Stopped."}, Answer(Sub() Items(0).PerformClick()))
        AssertMenu("miniFTPS Stopped", "Start FTPS Service", True, False, True)
        ' Status holds what the last Retrieve read, so it is read again after the stop.
        sc.Retrieve()
        Assert.Equal(ServiceStatus.Stopped, sc.Status)
    End Sub

    <Fact>
    Public Sub LoggedOnOnlyStartsTheServiceAtStartUpAndExitStopsIt()
        Dim port As Integer = FreePort()
        ' DebugLevel 1 is the row value under which showing the form starts the installed service.
        WriteRunTime(NewRoot("A"), port, 1)
        InstallService()

        Assert.Empty(Answer(Sub() form.Show()))
        AssertMenu("miniFTPS Running", "Stop FTPS Service", True, False, False)
        Assert.Equal("A", Fetch(port))

        Answer(Sub() form.ExitToolStripMenuItem.PerformClick())
        ' Stopped once no live process holds the pid in the lock file.
        Assert.Equal(ServiceStatus.Stopped, New SCClass("miniFTPServS").Status)
        ' Takes the quit message that Exit posts, which would end the next test's dialogs at once.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ASavedConfigurationLoadsBackEveryField()
        ' These paths are never served; this test only round-trips the row.
        WriteRunTime("/srv/a", 990, 0)
        Dim c As New Config
        ' Config reads its fields from r, so r is set before Show.
        c.r = form.LoadConfig().Rows(0)
        c.Show()
        Assert.Equal("/srv/a", c.Rootdir.Text)
        Assert.False(c.DebugLevel.Checked)

        c.Unsecured.Checked = True
        c.port.Text = "2121"
        c.Rootdir.Text = "/srv/b"
        c.Allowrestart.Checked = True
        c.RequireClientCert.Checked = True
        c.ClientuserCode.Text = "user"
        c.ClientPassword.Text = "pass"
        c.Welcomemsg.Text = "hi"
        c.Authentication.SelectedIndex = 7
        c.LogDir.Text = "/var/log/b"
        c.QuitMsg.Text = "bye"
        c.MaxIdleTime.Text = "20"
        c.SystemName.Text = "sys"
        c.StatusResponse.Text = "ok"
        c.DebugLevel.Checked = True
        c.iur.Checked = True
        c.iis.Checked = True
        c.iid.Checked = True
        ' OK writes the fields back into c.r; BuildConfig then saves that row to runtime.xml.
        c.OK_Button.PerformClick()
        form.BuildConfig(c)
        ' With DebugLevel checked in the saved row, the form reports that exit closes the service.
        Assert.True(form.CloseServiceOnExit)

        Dim back As New Config
        ' A second Config on a freshly loaded row, so every value below comes back from the file
        ' and not from c.
        back.r = form.LoadConfig().Rows(0)
        back.Show()
        Assert.True(back.Unsecured.Checked)
        Assert.Equal("2121", back.port.Text)
        Assert.Equal("/srv/b", back.Rootdir.Text)
        Assert.True(back.Allowrestart.Checked)
        Assert.True(back.RequireClientCert.Checked)
        Assert.Equal("user", back.ClientuserCode.Text)
        Assert.Equal("pass", back.ClientPassword.Text)
        Assert.Equal("hi", back.Welcomemsg.Text)
        Assert.Equal(7, back.Authentication.SelectedIndex)
        Assert.Equal("/var/log/b", back.LogDir.Text)
        Assert.Equal("bye", back.QuitMsg.Text)
        Assert.Equal("20", back.MaxIdleTime.Text)
        Assert.Equal("sys", back.SystemName.Text)
        Assert.Equal("ok", back.StatusResponse.Text)
        Assert.True(back.DebugLevel.Checked)
        Assert.True(back.iur.Checked)
        Assert.True(back.iis.Checked)
        Assert.True(back.iid.Checked)
        ' With no certificate chosen the saved one stays.
        Assert.Equal(c.r("ServerCertSerialNumber"), back.r("ServerCertSerialNumber"))
        Assert.Equal(c.r("ServerCertIssuedBy"), back.r("ServerCertIssuedBy"))
        ' Shown with Show, not ShowDialog, so each Config is disposed here.
        c.Dispose()
        back.Dispose()
    End Sub

    <Fact>
    Public Sub ARowThatFailsToLoadIsShownAndNotSavedOver()
        ' The finally writes this back, so later tests get the original row even when an assertion
        ' fails.
        Dim original As String = IO.File.ReadAllText(Folder & "runtime.xml")
        Answer(Sub() form.Show())
        Try
            For Each broken As Action(Of DataRow) In {Sub(row) row("Logdir") = DBNull.Value, Sub(row) row("AuthenticationLevel") = "7"}
                ' Each case starts from the original file, so the two breaks never combine.
                IO.File.WriteAllText(Folder & "runtime.xml", original)
                Dim dt As DataTable = form.LoadConfig()
                broken(dt.Rows(0))
                dt.WriteXml(Folder & "runtime.xml")
                Dim saved As String = IO.File.ReadAllText(Folder & "runtime.xml")

                ' Loading the broken row shows exactly one message box; pressing OK and then
                ' Cancel must still leave the file as it was saved.
                Assert.Single(Answer(Sub() Items(1).PerformClick(), Sub(c)
                                                                        c.OK_Button.PerformClick()
                                                                        c.Cancel_Button.PerformClick()
                                                                    End Sub))
                Assert.Equal(saved, IO.File.ReadAllText(Folder & "runtime.xml"))
            Next
        Finally
            IO.File.WriteAllText(Folder & "runtime.xml", original)
        End Try
    End Sub

    <Fact>
    Public Sub BrowseReachesFoldersOutsideTheDesktop()
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim c As New Config
        c.r = form.LoadConfig().Rows(0)
        c.Show()
        For Each browse As Button In {c.RootButton, c.LogButton}
            ' PerformClick blocks while the folder dialog is open, so a timer finds the dialog and
            ' answers it, stopping itself first so it answers only once.
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Browse For Folder")
                                       If dialog Is Nothing Then Return
                                       timer.Stop()
                                       Dim tree As TreeView = dialog.Controls.OfType(Of TreeView).First()
                                       tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = "Personal")
                                       dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                   End Sub
            timer.Start()
            browse.PerformClick()
            ' Each button gets its own timer, disposed once its dialog has closed.
            timer.Dispose()
        Next
        Assert.Equal(home, c.Rootdir.Text)
        Assert.Equal(home, c.LogDir.Text)
        c.Dispose()
    End Sub

    <Fact>
    Public Sub TheStoreCertificatesAreListedWithTheSavedOneSelected()
        ' Added to the current user's My store, which CertificateStoreClass reads through
        ' X509Store; the finally removes it again.
        Dim cert As New Security.Cryptography.X509Certificates.X509Certificate2(Convert.FromBase64String(TestCertificate))
        Dim store As New Security.Cryptography.X509Certificates.X509Store(Security.Cryptography.X509Certificates.StoreName.My, Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(Security.Cryptography.X509Certificates.OpenFlags.ReadWrite)
        store.Add(cert)
        Try
            Dim c As New Config
            c.r = form.LoadConfig().Rows(0)
            ' The serial is lower case and the issuer upper case, so the selection must match the
            ' store's entry without regard to case.
            c.r("ServerCertSerialNumber") = "0a1b2c3d"
            c.r("ServerCertIssuedBy") = "MINIFTPS TEST"
            c.Show()
            Assert.Equal("SN=0A1B2C3D - Issuer=miniFTPS Test", c.ServerCert.SelectedItem)

            c.OK_Button.PerformClick()
            ' OK takes serial and issuer from the selected store entry, in the store's casing
            ' rather than the row's.
            Assert.Equal("0A1B2C3D", c.serversn)
            Assert.Equal("miniFTPS Test", c.serverissuedby)
        Finally
            store.Remove(cert)
            store.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RequireClientCertificateEnablesTheIgnoreBoxes()
        Dim c As New Config
        c.r = form.LoadConfig().Rows(0)
        c.Show()
        c.RequireClientCert.Checked = True
        ' Checking and unchecking RequireClientCert enables and disables all three ignore boxes
        ' together.
        Assert.True(c.iur.Enabled AndAlso c.iis.Enabled AndAlso c.iid.Enabled)
        c.RequireClientCert.Checked = False
        Assert.False(c.iur.Enabled OrElse c.iis.Enabled OrElse c.iid.Enabled)
        c.Dispose()
    End Sub

    ' Self-signed, serial 0A1B2C3D, issued by and to "miniFTPS Test".
    Private Const TestCertificate As String = "MIIB/jCCAWegAwIBAgIEChssPTANBgkqhkiG9w0BAQsFADAYMRYwFAYDVQQDDA1taW5pRlRQUyBUZXN0MCAXDTI2MTIxNjAyMDEwNFoYDzIxMjYxMTIyMDIwMTA0WjAYMRYwFAYDVQQDDA1taW5pRlRQUyBUZXN0MIGfMA0GCSqGSIb3DQEBAQUAA4GNADCBiQKBgQDx0fq8hI8fxdvHOqRA9jsmraR3wWG4T0Gz3bN+HrkzlZ760Ka6dqJaQR16CjN7MIR7SraIbkoMRdhn8WMzmMDzASViMkPxc6vQhD4cZuL/AenBKH2dZ5WwDuoFwgDqI4d1IJXMR1xpHCJnXTK2v43CPdYJTFYYJQAsvkaUb1VfZwIDAQABo1MwUTAdBgNVHQ4EFgQUqpEiOBciN3TlLKpJJJ3PTv3s2rgwHwYDVR0jBBgwFoAUqpEiOBciN3TlLKpJJJ3PTv3s2rgwDwYDVR0TAQH/BAUwAwEB/zANBgkqhkiG9w0BAQsFAAOBgQBBKTub4I07pratTbigLu2rPLpA5eInnskwJ3OB2wKnkaaYc8sjHGOlMKtU2eV2mjUHB+exFqfwga09cuiqk5ylZ0jTv6Tt6bn8LZXsRWRZ+IPgegRyEOgogP40d2YpSR8lb8XzvEbsd4+gskhvl59K+E6tEcXAtv22W1MAd8zKKw=="
End Class
