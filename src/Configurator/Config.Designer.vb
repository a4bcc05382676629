<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Unsecured = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Secured = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RequireClientCert = New System.Windows.Forms.CheckBox
        Me.ServerCert = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Authentication = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.Rootdir = New System.Windows.Forms.TextBox
        Me.RootButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Welcomemsg = New System.Windows.Forms.TextBox
        Me.QuitMsg = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.MaxIdleTime = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SystemName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.StatusResponse = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.port = New System.Windows.Forms.TextBox
        Me.Allowrestart = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ClientPassword = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ClientuserCode = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.LogButton = New System.Windows.Forms.Button
        Me.LogDir = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.DebugLevel = New System.Windows.Forms.CheckBox
        Me.iur = New System.Windows.Forms.CheckBox
        Me.iid = New System.Windows.Forms.CheckBox
        Me.iis = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(413, 397)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Unsecured
        '
        Me.Unsecured.AutoSize = True
        Me.Unsecured.Location = New System.Drawing.Point(6, 19)
        Me.Unsecured.Name = "Unsecured"
        Me.Unsecured.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Unsecured.Size = New System.Drawing.Size(82, 17)
        Me.Unsecured.TabIndex = 0
        Me.Unsecured.TabStop = True
        Me.Unsecured.Text = "Un-Secured"
        Me.Unsecured.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Secured)
        Me.GroupBox1.Controls.Add(Me.Unsecured)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(186, 87)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mode"
        '
        'Secured
        '
        Me.Secured.AutoSize = True
        Me.Secured.Location = New System.Drawing.Point(6, 51)
        Me.Secured.Name = "Secured"
        Me.Secured.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Secured.Size = New System.Drawing.Size(94, 17)
        Me.Secured.TabIndex = 0
        Me.Secured.TabStop = True
        Me.Secured.Text = "Secured (SSL)"
        Me.Secured.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.iis)
        Me.GroupBox2.Controls.Add(Me.iid)
        Me.GroupBox2.Controls.Add(Me.iur)
        Me.GroupBox2.Controls.Add(Me.RequireClientCert)
        Me.GroupBox2.Controls.Add(Me.ServerCert)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Authentication)
        Me.GroupBox2.Location = New System.Drawing.Point(212, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(342, 160)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Secure Mode Options"
        '
        'RequireClientCert
        '
        Me.RequireClientCert.AutoSize = True
        Me.RequireClientCert.Location = New System.Drawing.Point(179, 42)
        Me.RequireClientCert.Name = "RequireClientCert"
        Me.RequireClientCert.Size = New System.Drawing.Size(142, 17)
        Me.RequireClientCert.TabIndex = 1
        Me.RequireClientCert.Text = "Require Client Certificate"
        Me.RequireClientCert.UseVisualStyleBackColor = True
        '
        'ServerCert
        '
        Me.ServerCert.FormattingEnabled = True
        Me.ServerCert.Location = New System.Drawing.Point(7, 84)
        Me.ServerCert.Name = "ServerCert"
        Me.ServerCert.Size = New System.Drawing.Size(290, 21)
        Me.ServerCert.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Server Certificate "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Authentication Level"
        '
        'Authentication
        '
        Me.Authentication.FormattingEnabled = True
        Me.Authentication.Items.AddRange(New Object() {"None", "Secure Data", "Implicit Control", "Implicit Normal", "Explicit Control", "Explicit Normal (Default)", "Hash Login", "FireWall Ready", "Explicit AutoControl"})
        Me.Authentication.Location = New System.Drawing.Point(6, 39)
        Me.Authentication.Name = "Authentication"
        Me.Authentication.Size = New System.Drawing.Size(145, 21)
        Me.Authentication.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 253)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Root Directory"
        '
        'Rootdir
        '
        Me.Rootdir.Location = New System.Drawing.Point(16, 266)
        Me.Rootdir.Name = "Rootdir"
        Me.Rootdir.Size = New System.Drawing.Size(151, 20)
        Me.Rootdir.TabIndex = 4
        '
        'RootButton
        '
        Me.RootButton.Location = New System.Drawing.Point(174, 267)
        Me.RootButton.Name = "RootButton"
        Me.RootButton.Size = New System.Drawing.Size(22, 23)
        Me.RootButton.TabIndex = 6
        Me.RootButton.Text = ">>"
        Me.RootButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 366)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Welcome Message"
        '
        'Welcomemsg
        '
        Me.Welcomemsg.Location = New System.Drawing.Point(128, 363)
        Me.Welcomemsg.Name = "Welcomemsg"
        Me.Welcomemsg.Size = New System.Drawing.Size(214, 20)
        Me.Welcomemsg.TabIndex = 6
        '
        'QuitMsg
        '
        Me.QuitMsg.Location = New System.Drawing.Point(128, 399)
        Me.QuitMsg.Name = "QuitMsg"
        Me.QuitMsg.Size = New System.Drawing.Size(214, 20)
        Me.QuitMsg.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 402)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Quit Message"
        '
        'MaxIdleTime
        '
        Me.MaxIdleTime.Location = New System.Drawing.Point(128, 134)
        Me.MaxIdleTime.Name = "MaxIdleTime"
        Me.MaxIdleTime.Size = New System.Drawing.Size(67, 20)
        Me.MaxIdleTime.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Max Idle Time(minutes)"
        '
        'SystemName
        '
        Me.SystemName.Location = New System.Drawing.Point(19, 190)
        Me.SystemName.Name = "SystemName"
        Me.SystemName.Size = New System.Drawing.Size(175, 20)
        Me.SystemName.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "System Name"
        '
        'StatusResponse
        '
        Me.StatusResponse.Location = New System.Drawing.Point(16, 229)
        Me.StatusResponse.Name = "StatusResponse"
        Me.StatusResponse.Size = New System.Drawing.Size(178, 20)
        Me.StatusResponse.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 213)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Status Response"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Port Number"
        '
        'port
        '
        Me.port.Location = New System.Drawing.Point(128, 108)
        Me.port.Name = "port"
        Me.port.Size = New System.Drawing.Size(68, 20)
        Me.port.TabIndex = 0
        '
        'Allowrestart
        '
        Me.Allowrestart.AutoSize = True
        Me.Allowrestart.Location = New System.Drawing.Point(301, 273)
        Me.Allowrestart.Name = "Allowrestart"
        Me.Allowrestart.Size = New System.Drawing.Size(93, 17)
        Me.Allowrestart.TabIndex = 19
        Me.Allowrestart.Text = "Allow Restarts"
        Me.Allowrestart.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ClientPassword)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.ClientuserCode)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(213, 189)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(340, 69)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Client Signon"
        '
        'ClientPassword
        '
        Me.ClientPassword.Location = New System.Drawing.Point(88, 43)
        Me.ClientPassword.Name = "ClientPassword"
        Me.ClientPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ClientPassword.Size = New System.Drawing.Size(126, 20)
        Me.ClientPassword.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Password"
        '
        'ClientuserCode
        '
        Me.ClientuserCode.Location = New System.Drawing.Point(88, 17)
        Me.ClientuserCode.Name = "ClientuserCode"
        Me.ClientuserCode.Size = New System.Drawing.Size(126, 20)
        Me.ClientuserCode.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "User Code"
        '
        'LogButton
        '
        Me.LogButton.Location = New System.Drawing.Point(174, 302)
        Me.LogButton.Name = "LogButton"
        Me.LogButton.Size = New System.Drawing.Size(22, 23)
        Me.LogButton.TabIndex = 23
        Me.LogButton.Text = ">>"
        Me.LogButton.UseVisualStyleBackColor = True
        '
        'LogDir
        '
        Me.LogDir.Location = New System.Drawing.Point(16, 305)
        Me.LogDir.Name = "LogDir"
        Me.LogDir.Size = New System.Drawing.Size(151, 20)
        Me.LogDir.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 289)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Log Directory"
        '
        'DebugLevel
        '
        Me.DebugLevel.AutoSize = True
        Me.DebugLevel.Location = New System.Drawing.Point(301, 305)
        Me.DebugLevel.Name = "DebugLevel"
        Me.DebugLevel.Size = New System.Drawing.Size(220, 17)
        Me.DebugLevel.TabIndex = 24
        Me.DebugLevel.Text = "Only Run Service When I am Logged On"
        Me.DebugLevel.UseVisualStyleBackColor = True
        '
        'iur
        '
        Me.iur.AutoSize = True
        Me.iur.Location = New System.Drawing.Point(10, 116)
        Me.iur.Name = "iur"
        Me.iur.Size = New System.Drawing.Size(131, 17)
        Me.iur.TabIndex = 5
        Me.iur.Text = "Ignore Untrusted Root"
        Me.iur.UseVisualStyleBackColor = True
        '
        'iid
        '
        Me.iid.AutoSize = True
        Me.iid.Location = New System.Drawing.Point(147, 113)
        Me.iid.Name = "iid"
        Me.iid.Size = New System.Drawing.Size(116, 17)
        Me.iid.TabIndex = 6
        Me.iid.Text = "Ignore Invalid Date"
        Me.iid.UseVisualStyleBackColor = True
        '
        'iis
        '
        Me.iis.AutoSize = True
        Me.iis.Location = New System.Drawing.Point(10, 137)
        Me.iis.Name = "iis"
        Me.iis.Size = New System.Drawing.Size(138, 17)
        Me.iis.TabIndex = 7
        Me.iis.Text = "Ignore Invalid Signature"
        Me.iis.UseVisualStyleBackColor = True
        '
        'Config
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(571, 438)
        Me.Controls.Add(Me.DebugLevel)
        Me.Controls.Add(Me.LogButton)
        Me.Controls.Add(Me.LogDir)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Allowrestart)
        Me.Controls.Add(Me.port)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.StatusResponse)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.SystemName)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MaxIdleTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.QuitMsg)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Welcomemsg)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.RootButton)
        Me.Controls.Add(Me.Rootdir)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Config"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Server Configuration"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Unsecured As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Secured As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Authentication As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RequireClientCert As System.Windows.Forms.CheckBox
    Friend WithEvents ServerCert As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Rootdir As System.Windows.Forms.TextBox
    Friend WithEvents RootButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Welcomemsg As System.Windows.Forms.TextBox
    Friend WithEvents QuitMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MaxIdleTime As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SystemName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents StatusResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents port As System.Windows.Forms.TextBox
    Friend WithEvents Allowrestart As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ClientPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ClientuserCode As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LogButton As System.Windows.Forms.Button
    Friend WithEvents LogDir As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DebugLevel As System.Windows.Forms.CheckBox
    Friend WithEvents iid As System.Windows.Forms.CheckBox
    Friend WithEvents iur As System.Windows.Forms.CheckBox
    Friend WithEvents iis As System.Windows.Forms.CheckBox

End Class
