' Edits one server configuration record in a dialog. The caller supplies a DataRow in r, and
' loading copies its columns into the controls. LoadCert then fills the certificate list from the
' current user's personal store and preselects the certificate whose serial number and issuer
' match the row. Clicking OK copies the controls back into the public string, boolean and integer
' fields and closes with an OK result, leaving the row itself unchanged. Cancel closes without
' touching those fields, and the three Ignore check boxes are enabled only while a client
' certificate is required.
Option Explicit On
Imports RalreTia

Public Class Config
    ''' <summary>
    ''' Must be assigned before the form loads, because Config_Load reads every column from it and a
    ''' Nothing row ends loading in its Catch.
    ''' </summary>
    Public r As DataRow
    ''' <summary>
    ''' serversn and serverissuedby start with the row's values so LoadCert can preselect the stored
    ''' certificate. OK replaces them only when the selected item parses.
    ''' </summary>
    Public serversn, serverissuedby, mode, root As String
    Public Restarts, RequireClient As Boolean
    Public ClientUs, ClientPass, welcome, auth As String
    Public DebugLvl As Integer
    Public log, quit, MaxIdle, stat, sys, portnum As String
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Dim b As String
        ' List items have the form "SN=serial - Issuer=issuer". For "SN=01AB - Issuer=TestCA",
        ' splitting on '=' gives {"SN", "01AB - Issuer", "TestCA"}, so the serial is the middle
        ' piece up to its first space and the issuer is the third piece. With no selection, or
        ' with "No Certificates in Store", there are fewer than three pieces, so the loaded values
        ' stay.
        b = ServerCert.SelectedItem
        Dim a As String() = If(b, "").Split("="c)
        If a.Length > 2 Then
            Dim c As String() = a(1).Split(" "c)
            serversn = c(0)
            serverissuedby = a(2)
        End If

        If Secured.Checked Then
            mode = "Secure"
        Else
            mode = "Unsecure"
        End If

        root = Rootdir.Text
        Restarts = Allowrestart.Checked
        RequireClient = RequireClientCert.Checked
        ClientUs = ClientuserCode.Text
        ClientPass = ClientPassword.Text
        welcome = Welcomemsg.Text
        ' Indices 0 to 5 are stored as their own number, so index 3 gives "3". The Select below
        ' replaces the last three, and no selection gives "-1".
        auth = Authentication.SelectedIndex.ToString()
        Select Case Authentication.SelectedIndex
            Case 6
                auth = "8"
            Case 7
                auth = "9"
            Case 8
                auth = "16"

        End Select
        log = LogDir.Text
        quit = QuitMsg.Text
        MaxIdle = MaxIdleTime.Text
        stat = StatusResponse.Text
        sys = SystemName.Text

        portnum = port.Text
        ' Any checked state maps to 1, so a loaded level above 1 comes back here as 1.
        If DebugLevel.Checked Then
            DebugLvl = 1
        Else
            DebugLvl = 0

        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub


    Private Sub Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure, such as a missing column, a DBNull value or an unknown authentication code,
        ' ends loading at that field. The fields after it keep their designer defaults, and LoadCert
        ' is then not reached, so the error is shown and OK is disabled to keep those defaults from
        ' being saved over the stored row.
        Try
            port.Text = CStr(r("Port"))

            If r("Mode") = "Secure" Then
                Secured.Checked = True
            Else
                Unsecured.Checked = True
            End If
            Rootdir.Text = CStr(r("Rootdir"))
            If r("AllowRestart") = "true" Then
                Allowrestart.Checked = True
            Else
                Allowrestart.Checked = False
            End If
            If r("RequireClientCert") = "true" Then
                RequireClientCert.Checked = True
            Else
                RequireClientCert.Checked = False
            End If
            ClientuserCode.Text = CStr(r("Clientusercode"))
            ClientPassword.Text = CStr(r("clientpassword"))
            serversn = CStr(r("ServerCertSerialNumber"))
            serverissuedby = CStr(r("ServerCertIssuedBy"))
            Welcomemsg.Text = CStr(r("welcomemsg"))
            ' OK_Button_Click stores indices 6, 7 and 8 as the codes 8, 9 and 16.
            Authentication.SelectedIndex = Array.IndexOf(New String() {"0", "1", "2", "3", "4", "5", "8", "9", "16"}, CStr(r("AuthenticationLevel")))
            If Authentication.SelectedIndex < 0 Then Throw New ArgumentOutOfRangeException("AuthenticationLevel")
            LogDir.Text = CStr(r("Logdir"))
            QuitMsg.Text = CStr(r("Quitmessage"))
            MaxIdleTime.Text = CStr(r("MaxIdleTime"))
            SystemName.Text = CStr(r("systemName"))
            StatusResponse.Text = CStr(r("Status"))
            ' This only ever checks the box. For a level of 0 or less, the box keeps its designer
            ' state.
            If r("DebugLevel") > 0 Then
                DebugLevel.Checked = True
            End If
            If r("IgnoreUntrustedRoot") = "true" Then
                iur.Checked = True
            Else
                iur.Checked = False
            End If
            If r("IgnoreInvalidsignature") = "true" Then
                iis.Checked = True
            Else
                iis.Checked = False
            End If
            If r("IgnoreInvaliddate") = "true" Then
                iid.Checked = True
            Else
                iid.Checked = False
            End If
            ' Runs last so that serversn and serverissuedby already hold the row's values when the
            ' list is matched against them.
            LoadCert()
        Catch ex As Exception
            OK_Button.Enabled = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Me.TopLevel = True


    End Sub


    ''' <summary>
    ''' Appends one item per certificate in the current user's MY store, in the format
    ''' OK_Button_Click parses. Matching ignores case on both serial and issuer, and if several
    ''' certificates match, the last one stays selected. Any store error is caught here, so the list
    ''' keeps whatever was added before the error.
    ''' </summary>
    Public Sub LoadCert()
        Try
            Dim cert As Certificate
            Dim i As Integer
            Dim store As New CertificateStoreClass
            store.Name = "MY"
            store.Location = StoreLocationConstants.locationCurrentUser
            store.Refresh()
            If store.Certificates.Count = 0 Then
                ServerCert.Items.Add("No Certificates in Store")
                Return
            End If
            ' i counts each added certificate, so it equals that item's index when the list starts
            ' empty.
            i = 0
            For Each cert In store.Certificates
                Dim s As String
                s = "SN=" & cert.SerialNumber & " - Issuer=" & cert.IssuedBy
                ServerCert.Items.Add(s)

                If UCase(cert.IssuedBy) = UCase(serverissuedby) AndAlso UCase(cert.SerialNumber) = UCase(serversn) Then
                    ServerCert.SelectedIndex = i
                End If
                i += 1
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RootButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RootButton.Click
        FolderBrowser.ShowNewFolderButton = True
        FolderBrowser.RootFolder = System.Environment.SpecialFolder.MyComputer
        ' Opens at the current path, and the text changes only when the user confirms with OK.
        FolderBrowser.SelectedPath = Rootdir.Text
        If FolderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            Rootdir.Text = FolderBrowser.SelectedPath
        End If
    End Sub

    Private Sub LogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogButton.Click
        FolderBrowser.ShowNewFolderButton = True
        FolderBrowser.RootFolder = System.Environment.SpecialFolder.MyComputer
        ' Same as the root directory browser, but for the log directory.
        FolderBrowser.SelectedPath = LogDir.Text
        If FolderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            LogDir.Text = FolderBrowser.SelectedPath
        End If
    End Sub


    Private Sub iis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iis.CheckedChanged

    End Sub

    ''' <summary>
    ''' Enabled follows the check box whether the user clicks it or Config_Load sets it, as long as
    ''' the new value changes its state.
    ''' </summary>
    Private Sub RequireClientCert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RequireClientCert.CheckedChanged
        If RequireClientCert.Checked = True Then
            iis.Enabled = True
            iur.Enabled = True
            iid.Enabled = True
        Else
            iis.Enabled = False
            iur.Enabled = False
            iid.Enabled = False

        End If
    End Sub
End Class
