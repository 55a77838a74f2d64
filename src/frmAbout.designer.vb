<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.sysAbout = New OBVOTIX.OBVOTIXSysInfo()
        Me.mnuApp = New System.Windows.Forms.MenuStrip()
        Me.mnuAppFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAppFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAppHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAppHelpEMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAppHelpOnlineSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApp.SuspendLayout()
        Me.SuspendLayout()
        '
        'sysAbout
        '
        Me.sysAbout.ApplicationID = "OBVOTIX Employee Management"
        Me.sysAbout.Description = "PC/JIMS-Employee Management is a Microsoft Windows interface to the Talrazo Assoc" & _
            "iates, Limited OBVOTIX/Employee Management AS400 application."
        Me.sysAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sysAbout.Location = New System.Drawing.Point(0, 24)
        Me.sysAbout.MinimumSize = New System.Drawing.Size(445, 311)
        Me.sysAbout.Name = "sysAbout"
        Me.sysAbout.Picture = CType(resources.GetObject("sysAbout.Picture"), System.Drawing.Image)
        Me.sysAbout.Size = New System.Drawing.Size(489, 387)
        Me.sysAbout.TabIndex = 0
        Me.sysAbout.Title = "PC/JIMS-Employee Management"
        Me.sysAbout.Version = "0.1 Beta"
        '
        'mnuApp
        '
        Me.mnuApp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppFile, Me.mnuAppHelp})
        Me.mnuApp.Location = New System.Drawing.Point(0, 0)
        Me.mnuApp.Name = "mnuApp"
        Me.mnuApp.Size = New System.Drawing.Size(489, 24)
        Me.mnuApp.TabIndex = 1
        Me.mnuApp.Text = "App"
        '
        'mnuAppFile
        '
        Me.mnuAppFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppFileExit})
        Me.mnuAppFile.Name = "mnuAppFile"
        Me.mnuAppFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuAppFile.Text = "&File"
        '
        'mnuAppFileExit
        '
        Me.mnuAppFileExit.Name = "mnuAppFileExit"
        Me.mnuAppFileExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuAppFileExit.Text = "E&xit"
        '
        'mnuAppHelp
        '
        Me.mnuAppHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppHelpEMail, Me.mnuAppHelpOnlineSupport})
        Me.mnuAppHelp.Name = "mnuAppHelp"
        Me.mnuAppHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuAppHelp.Text = "&Help"
        '
        'mnuAppHelpEMail
        '
        Me.mnuAppHelpEMail.Name = "mnuAppHelpEMail"
        Me.mnuAppHelpEMail.Size = New System.Drawing.Size(154, 22)
        Me.mnuAppHelpEMail.Text = "&EMail Us"
        '
        'mnuAppHelpOnlineSupport
        '
        Me.mnuAppHelpOnlineSupport.Name = "mnuAppHelpOnlineSupport"
        Me.mnuAppHelpOnlineSupport.Size = New System.Drawing.Size(154, 22)
        Me.mnuAppHelpOnlineSupport.Text = "&Online Support"
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 411)
        Me.Controls.Add(Me.sysAbout)
        Me.Controls.Add(Me.mnuApp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuApp
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.Text = "About PC/JIMS Employee Management"
        Me.mnuApp.ResumeLayout(False)
        Me.mnuApp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sysAbout As OBVOTIX.OBVOTIXSysInfo
    Friend WithEvents mnuApp As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuAppFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppHelpEMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppHelpOnlineSupport As System.Windows.Forms.ToolStripMenuItem
End Class
