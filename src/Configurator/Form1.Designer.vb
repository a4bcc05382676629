<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button
        Me.NotifyIcon2 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StartServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigureServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InstallServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnInstallServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(65, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'NotifyIcon2
        '
        Me.NotifyIcon2.ContextMenuStrip = Me.NotifyMenu
        Me.NotifyIcon2.Icon = CType(resources.GetObject("NotifyIcon2.Icon"), System.Drawing.Icon)
        Me.NotifyIcon2.Text = "MiniFTPS"
        Me.NotifyIcon2.Visible = True
        '
        'NotifyMenu
        '
        Me.NotifyMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartServiceToolStripMenuItem, Me.ConfigureServiceToolStripMenuItem, Me.ExitToolStripMenuItem, Me.InstallServiceToolStripMenuItem, Me.UnInstallServiceToolStripMenuItem})
        Me.NotifyMenu.Name = "NotifyMenu"
        Me.NotifyMenu.Size = New System.Drawing.Size(171, 114)
        '
        'StartServiceToolStripMenuItem
        '
        Me.StartServiceToolStripMenuItem.Name = "StartServiceToolStripMenuItem"
        Me.StartServiceToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.StartServiceToolStripMenuItem.Text = "Start Service"
        '
        'ConfigureServiceToolStripMenuItem
        '
        Me.ConfigureServiceToolStripMenuItem.Name = "ConfigureServiceToolStripMenuItem"
        Me.ConfigureServiceToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ConfigureServiceToolStripMenuItem.Text = "Configure Service"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'InstallServiceToolStripMenuItem
        '
        Me.InstallServiceToolStripMenuItem.Name = "InstallServiceToolStripMenuItem"
        Me.InstallServiceToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.InstallServiceToolStripMenuItem.Text = "Install Service"
        '
        'UnInstallServiceToolStripMenuItem
        '
        Me.UnInstallServiceToolStripMenuItem.Name = "UnInstallServiceToolStripMenuItem"
        Me.UnInstallServiceToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.UnInstallServiceToolStripMenuItem.Text = "UnInstall Service"
        '
        'Timer1
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 70)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.Text = "miniFTPS Service Controller"
        Me.NotifyMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon2 As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StartServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigureServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstallServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnInstallServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
