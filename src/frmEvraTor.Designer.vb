<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvraTor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvraTor))
        Me.mnuApp = New System.Windows.Forms.MenuStrip
        Me.mnuAppFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppFileSignOff = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppEmployees = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppEmployeesHub = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppPrintReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppPrintReportsEmployee = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppPrintReportsEmployeeHours = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppPrintReportsTimeClock = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalSystemTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalSystemTablesEditDepartments = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalSystemTablesEditJobTitles = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalSystemTablesEditUnions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalRegistry = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalRegistryPurge = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalRegistryMigrate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalOther = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalOtherServerSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalOtherCAESettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalOtherUpdaterSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalOtherHTMLPrefs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalOtherGridSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalUtilities = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalUtilitiesImportHours = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalUtilitiesClearHours = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppTechnicalPropagateTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppHelpUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppHelpRegister = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.fraMenu = New System.Windows.Forms.GroupBox
        Me.log = New OBVOTIX.OBVOTIXLogin
        Me.SessionTool = New OBVOTIX.OBVOTIXSessionTools
        Me.img = New System.Windows.Forms.PictureBox
        Me.lblSts = New System.Windows.Forms.Label
        Me.mnuPopupPrintReportsEmployee = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPopupPrintReportsEmployeeHours = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPopupPrintReportsTimeClock = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tbr = New System.Windows.Forms.ToolStrip
        Me.tsbHub = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbReports = New System.Windows.Forms.ToolStripDropDownButton
        Me.ObvotixMenuManagement1 = New OBVOTIX.OBVOTIXMenuManagement(Me.components)
        Me.mnuApp.SuspendLayout()
        Me.fraMenu.SuspendLayout()
        CType(Me.img, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopup.SuspendLayout()
        Me.tbr.SuspendLayout()
        CType(Me.ObvotixMenuManagement1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuApp
        '
        Me.mnuApp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppFile, Me.mnuAppEmployees, Me.mnuAppPrint, Me.mnuAppTechnical, Me.mnuAppHelp})
        Me.mnuApp.Location = New System.Drawing.Point(0, 0)
        Me.mnuApp.Name = "mnuApp"
        Me.mnuApp.Size = New System.Drawing.Size(546, 24)
        Me.mnuApp.TabIndex = 0
        Me.mnuApp.Text = "mnuApp"
        '
        'mnuAppFile
        '
        Me.mnuAppFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppFileSignOff, Me.mnuAppFileExit})
        Me.mnuAppFile.Name = "mnuAppFile"
        Me.mnuAppFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuAppFile.Text = "&File"
        '
        'mnuAppFileSignOff
        '
        Me.mnuAppFileSignOff.Enabled = False
        Me.mnuAppFileSignOff.Name = "mnuAppFileSignOff"
        Me.mnuAppFileSignOff.Size = New System.Drawing.Size(117, 22)
        Me.mnuAppFileSignOff.Text = "Sign &Off"
        '
        'mnuAppFileExit
        '
        Me.mnuAppFileExit.Name = "mnuAppFileExit"
        Me.mnuAppFileExit.Size = New System.Drawing.Size(117, 22)
        Me.mnuAppFileExit.Text = "E&xit"
        '
        'mnuAppEmployees
        '
        Me.mnuAppEmployees.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppEmployeesHub})
        Me.mnuAppEmployees.Name = "mnuAppEmployees"
        Me.mnuAppEmployees.Size = New System.Drawing.Size(76, 20)
        Me.mnuAppEmployees.Text = "&Employees"
        '
        'mnuAppEmployeesHub
        '
        Me.mnuAppEmployeesHub.Name = "mnuAppEmployeesHub"
        Me.mnuAppEmployeesHub.Size = New System.Drawing.Size(97, 22)
        Me.mnuAppEmployeesHub.Text = "&Hub"
        '
        'mnuAppPrint
        '
        Me.mnuAppPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppPrintReports})
        Me.mnuAppPrint.Enabled = False
        Me.mnuAppPrint.Name = "mnuAppPrint"
        Me.mnuAppPrint.Size = New System.Drawing.Size(44, 20)
        Me.mnuAppPrint.Text = "&Print"
        '
        'mnuAppPrintReports
        '
        Me.mnuAppPrintReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppPrintReportsEmployee, Me.mnuAppPrintReportsEmployeeHours, Me.mnuAppPrintReportsTimeClock})
        Me.mnuAppPrintReports.Name = "mnuAppPrintReports"
        Me.mnuAppPrintReports.Size = New System.Drawing.Size(114, 22)
        Me.mnuAppPrintReports.Text = "&Reports"
        '
        'mnuAppPrintReportsEmployee
        '
        Me.mnuAppPrintReportsEmployee.Name = "mnuAppPrintReportsEmployee"
        Me.mnuAppPrintReportsEmployee.Size = New System.Drawing.Size(164, 22)
        Me.mnuAppPrintReportsEmployee.Text = "&Employee Report"
        '
        'mnuAppPrintReportsEmployeeHours
        '
        Me.mnuAppPrintReportsEmployeeHours.Name = "mnuAppPrintReportsEmployeeHours"
        Me.mnuAppPrintReportsEmployeeHours.Size = New System.Drawing.Size(164, 22)
        Me.mnuAppPrintReportsEmployeeHours.Text = "Employee &Hours"
        '
        'mnuAppPrintReportsTimeClock
        '
        Me.mnuAppPrintReportsTimeClock.Name = "mnuAppPrintReportsTimeClock"
        Me.mnuAppPrintReportsTimeClock.Size = New System.Drawing.Size(164, 22)
        Me.mnuAppPrintReportsTimeClock.Text = "&Time Clock"
        '
        'mnuAppTechnical
        '
        Me.mnuAppTechnical.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppTechnicalSystemTables, Me.mnuAppTechnicalRegistry, Me.mnuAppTechnicalOther, Me.mnuAppTechnicalUtilities, Me.mnuAppTechnicalPropagateTables})
        Me.mnuAppTechnical.Name = "mnuAppTechnical"
        Me.mnuAppTechnical.Size = New System.Drawing.Size(70, 20)
        Me.mnuAppTechnical.Text = "&Technical"
        '
        'mnuAppTechnicalSystemTables
        '
        Me.mnuAppTechnicalSystemTables.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppTechnicalSystemTablesEditDepartments, Me.mnuAppTechnicalSystemTablesEditJobTitles, Me.mnuAppTechnicalSystemTablesEditUnions})
        Me.mnuAppTechnicalSystemTables.Name = "mnuAppTechnicalSystemTables"
        Me.mnuAppTechnicalSystemTables.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalSystemTables.Text = "&System Tables"
        '
        'mnuAppTechnicalSystemTablesEditDepartments
        '
        Me.mnuAppTechnicalSystemTablesEditDepartments.Name = "mnuAppTechnicalSystemTablesEditDepartments"
        Me.mnuAppTechnicalSystemTablesEditDepartments.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalSystemTablesEditDepartments.Text = "Edit &Departments"
        '
        'mnuAppTechnicalSystemTablesEditJobTitles
        '
        Me.mnuAppTechnicalSystemTablesEditJobTitles.Name = "mnuAppTechnicalSystemTablesEditJobTitles"
        Me.mnuAppTechnicalSystemTablesEditJobTitles.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalSystemTablesEditJobTitles.Text = "Edit &Job Titles"
        '
        'mnuAppTechnicalSystemTablesEditUnions
        '
        Me.mnuAppTechnicalSystemTablesEditUnions.Name = "mnuAppTechnicalSystemTablesEditUnions"
        Me.mnuAppTechnicalSystemTablesEditUnions.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalSystemTablesEditUnions.Text = "Edit &Unions"
        '
        'mnuAppTechnicalRegistry
        '
        Me.mnuAppTechnicalRegistry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppTechnicalRegistryPurge, Me.mnuAppTechnicalRegistryMigrate})
        Me.mnuAppTechnicalRegistry.Name = "mnuAppTechnicalRegistry"
        Me.mnuAppTechnicalRegistry.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalRegistry.Text = "&Registry"
        '
        'mnuAppTechnicalRegistryPurge
        '
        Me.mnuAppTechnicalRegistryPurge.Name = "mnuAppTechnicalRegistryPurge"
        Me.mnuAppTechnicalRegistryPurge.Size = New System.Drawing.Size(197, 22)
        Me.mnuAppTechnicalRegistryPurge.Text = "&Purge Window Settings"
        '
        'mnuAppTechnicalRegistryMigrate
        '
        Me.mnuAppTechnicalRegistryMigrate.Name = "mnuAppTechnicalRegistryMigrate"
        Me.mnuAppTechnicalRegistryMigrate.Size = New System.Drawing.Size(197, 22)
        Me.mnuAppTechnicalRegistryMigrate.Text = "&Migrate Settings"
        Me.mnuAppTechnicalRegistryMigrate.Visible = False
        '
        'mnuAppTechnicalOther
        '
        Me.mnuAppTechnicalOther.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppTechnicalOtherServerSettings, Me.mnuAppTechnicalOtherCAESettings, Me.mnuAppTechnicalOtherUpdaterSettings, Me.mnuAppTechnicalOtherHTMLPrefs, Me.mnuAppTechnicalOtherGridSettings})
        Me.mnuAppTechnicalOther.Name = "mnuAppTechnicalOther"
        Me.mnuAppTechnicalOther.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalOther.Text = "&Other"
        '
        'mnuAppTechnicalOtherServerSettings
        '
        Me.mnuAppTechnicalOtherServerSettings.Name = "mnuAppTechnicalOtherServerSettings"
        Me.mnuAppTechnicalOtherServerSettings.Size = New System.Drawing.Size(209, 22)
        Me.mnuAppTechnicalOtherServerSettings.Text = "Server Settings"
        '
        'mnuAppTechnicalOtherCAESettings
        '
        Me.mnuAppTechnicalOtherCAESettings.Enabled = False
        Me.mnuAppTechnicalOtherCAESettings.Name = "mnuAppTechnicalOtherCAESettings"
        Me.mnuAppTechnicalOtherCAESettings.Size = New System.Drawing.Size(209, 22)
        Me.mnuAppTechnicalOtherCAESettings.Text = "CAE Settings"
        '
        'mnuAppTechnicalOtherUpdaterSettings
        '
        Me.mnuAppTechnicalOtherUpdaterSettings.Name = "mnuAppTechnicalOtherUpdaterSettings"
        Me.mnuAppTechnicalOtherUpdaterSettings.Size = New System.Drawing.Size(209, 22)
        Me.mnuAppTechnicalOtherUpdaterSettings.Text = "Updater Settings"
        '
        'mnuAppTechnicalOtherHTMLPrefs
        '
        Me.mnuAppTechnicalOtherHTMLPrefs.Name = "mnuAppTechnicalOtherHTMLPrefs"
        Me.mnuAppTechnicalOtherHTMLPrefs.Size = New System.Drawing.Size(209, 22)
        Me.mnuAppTechnicalOtherHTMLPrefs.Text = "HTML Report Preferences"
        '
        'mnuAppTechnicalOtherGridSettings
        '
        Me.mnuAppTechnicalOtherGridSettings.Name = "mnuAppTechnicalOtherGridSettings"
        Me.mnuAppTechnicalOtherGridSettings.Size = New System.Drawing.Size(209, 22)
        Me.mnuAppTechnicalOtherGridSettings.Text = "Grid Display Settings"
        '
        'mnuAppTechnicalUtilities
        '
        Me.mnuAppTechnicalUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppTechnicalUtilitiesImportHours, Me.mnuAppTechnicalUtilitiesClearHours})
        Me.mnuAppTechnicalUtilities.Name = "mnuAppTechnicalUtilities"
        Me.mnuAppTechnicalUtilities.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalUtilities.Text = "&Utilities"
        '
        'mnuAppTechnicalUtilitiesImportHours
        '
        Me.mnuAppTechnicalUtilitiesImportHours.Name = "mnuAppTechnicalUtilitiesImportHours"
        Me.mnuAppTechnicalUtilitiesImportHours.Size = New System.Drawing.Size(145, 22)
        Me.mnuAppTechnicalUtilitiesImportHours.Text = "Import Hours"
        '
        'mnuAppTechnicalUtilitiesClearHours
        '
        Me.mnuAppTechnicalUtilitiesClearHours.Name = "mnuAppTechnicalUtilitiesClearHours"
        Me.mnuAppTechnicalUtilitiesClearHours.Size = New System.Drawing.Size(145, 22)
        Me.mnuAppTechnicalUtilitiesClearHours.Text = "Clear Hours"
        '
        'mnuAppTechnicalPropagateTables
        '
        Me.mnuAppTechnicalPropagateTables.Enabled = False
        Me.mnuAppTechnicalPropagateTables.Name = "mnuAppTechnicalPropagateTables"
        Me.mnuAppTechnicalPropagateTables.Size = New System.Drawing.Size(165, 22)
        Me.mnuAppTechnicalPropagateTables.Text = "Propagate Tables"
        '
        'mnuAppHelp
        '
        Me.mnuAppHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppHelpUpdate, Me.mnuAppHelpRegister, Me.mnuAppHelpAbout})
        Me.mnuAppHelp.Name = "mnuAppHelp"
        Me.mnuAppHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuAppHelp.Text = "&Help"
        '
        'mnuAppHelpUpdate
        '
        Me.mnuAppHelpUpdate.Name = "mnuAppHelpUpdate"
        Me.mnuAppHelpUpdate.Size = New System.Drawing.Size(290, 22)
        Me.mnuAppHelpUpdate.Text = "PC/JIMS-Employee Management &Update"
        '
        'mnuAppHelpRegister
        '
        Me.mnuAppHelpRegister.Enabled = False
        Me.mnuAppHelpRegister.Name = "mnuAppHelpRegister"
        Me.mnuAppHelpRegister.Size = New System.Drawing.Size(290, 22)
        Me.mnuAppHelpRegister.Text = "&Register"
        Me.mnuAppHelpRegister.Visible = False
        '
        'mnuAppHelpAbout
        '
        Me.mnuAppHelpAbout.Name = "mnuAppHelpAbout"
        Me.mnuAppHelpAbout.Size = New System.Drawing.Size(290, 22)
        Me.mnuAppHelpAbout.Text = "&About PC/JIMS-Employee Management"
        '
        'fraMenu
        '
        Me.fraMenu.Controls.Add(Me.log)
        Me.fraMenu.Controls.Add(Me.SessionTool)
        Me.fraMenu.Controls.Add(Me.img)
        Me.fraMenu.Controls.Add(Me.lblSts)
        Me.fraMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fraMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMenu.Location = New System.Drawing.Point(0, 63)
        Me.fraMenu.Name = "fraMenu"
        Me.fraMenu.Size = New System.Drawing.Size(546, 561)
        Me.fraMenu.TabIndex = 2
        Me.fraMenu.TabStop = False
        Me.fraMenu.Text = "Contoso Software: Judicial Information Management Systems for Windows"
        '
        'log
        '
        Me.log.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.log.CheckLicenseForAppID = "EvraTor.exe"
        Me.log.Database = Nothing
        Me.log.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.log.Location = New System.Drawing.Point(268, 19)
        Me.log.MaxLength = 32767
        Me.log.MinimumSize = New System.Drawing.Size(225, 116)
        Me.log.Name = "log"
        Me.log.Size = New System.Drawing.Size(266, 259)
        Me.log.TabIndex = 0
        '
        'SessionTool
        '
        Me.SessionTool.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SessionTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessionTool.Location = New System.Drawing.Point(12, 284)
        Me.SessionTool.MinimumSize = New System.Drawing.Size(485, 241)
        Me.SessionTool.Name = "SessionTool"
        Me.SessionTool.PrintersEnabled = False
        Me.SessionTool.Size = New System.Drawing.Size(522, 244)
        Me.SessionTool.TabIndex = 1
        Me.SessionTool.Visible = False
        '
        'img
        '
        Me.img.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.img.Image = CType(resources.GetObject("img.Image"), System.Drawing.Image)
        Me.img.Location = New System.Drawing.Point(8, 24)
        Me.img.Name = "img"
        Me.img.Size = New System.Drawing.Size(254, 254)
        Me.img.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.img.TabIndex = 2
        Me.img.TabStop = False
        '
        'lblSts
        '
        Me.lblSts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSts.Location = New System.Drawing.Point(12, 531)
        Me.lblSts.Name = "lblSts"
        Me.lblSts.Size = New System.Drawing.Size(522, 21)
        Me.lblSts.TabIndex = 3
        '
        'mnuPopupPrintReportsEmployee
        '
        Me.mnuPopupPrintReportsEmployee.Name = "mnuPopupPrintReportsEmployee"
        Me.mnuPopupPrintReportsEmployee.Size = New System.Drawing.Size(164, 22)
        Me.mnuPopupPrintReportsEmployee.Text = "&Employee Report"
        '
        'mnuPopupPrintReportsEmployeeHours
        '
        Me.mnuPopupPrintReportsEmployeeHours.Name = "mnuPopupPrintReportsEmployeeHours"
        Me.mnuPopupPrintReportsEmployeeHours.Size = New System.Drawing.Size(164, 22)
        Me.mnuPopupPrintReportsEmployeeHours.Text = "Employee &Hours"
        '
        'mnuPopupPrintReportsTimeClock
        '
        Me.mnuPopupPrintReportsTimeClock.Name = "mnuPopupPrintReportsTimeClock"
        Me.mnuPopupPrintReportsTimeClock.Size = New System.Drawing.Size(164, 22)
        Me.mnuPopupPrintReportsTimeClock.Text = "&Time Clock"
        '
        'mnuPopup
        '
        Me.mnuPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPopupPrintReportsEmployee, Me.mnuPopupPrintReportsEmployeeHours, Me.mnuPopupPrintReportsTimeClock})
        Me.mnuPopup.Name = "mnuPopup"
        Me.mnuPopup.Size = New System.Drawing.Size(165, 70)
        Me.mnuPopup.Text = "mnuPopup"
        '
        'tbr
        '
        Me.tbr.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHub, Me.ToolStripSeparator1, Me.tsbReports})
        Me.tbr.Location = New System.Drawing.Point(0, 24)
        Me.tbr.Name = "tbr"
        Me.tbr.Size = New System.Drawing.Size(546, 39)
        Me.tbr.TabIndex = 5
        '
        'tsbHub
        '
        Me.tsbHub.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHub.Image = CType(resources.GetObject("tsbHub.Image"), System.Drawing.Image)
        Me.tsbHub.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbHub.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHub.Name = "tsbHub"
        Me.tsbHub.Size = New System.Drawing.Size(36, 36)
        Me.tsbHub.Text = "Hub"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tsbReports
        '
        Me.tsbReports.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReports.Image = CType(resources.GetObject("tsbReports.Image"), System.Drawing.Image)
        Me.tsbReports.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReports.Name = "tsbReports"
        Me.tsbReports.Size = New System.Drawing.Size(45, 36)
        Me.tsbReports.Text = "Reports"
        '
        'ObvotixMenuManagement1
        '
        Me.ObvotixMenuManagement1.ParentForm = Me
        '
        'frmEvraTor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 624)
        Me.Controls.Add(Me.fraMenu)
        Me.Controls.Add(Me.tbr)
        Me.Controls.Add(Me.mnuApp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuApp
        Me.MinimumSize = New System.Drawing.Size(562, 648)
        Me.Name = "frmEvraTor"
        Me.Text = "Employee Management"
        Me.mnuApp.ResumeLayout(False)
        Me.mnuApp.PerformLayout()
        Me.fraMenu.ResumeLayout(False)
        Me.fraMenu.PerformLayout()
        CType(Me.img, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPopup.ResumeLayout(False)
        Me.tbr.ResumeLayout(False)
        Me.tbr.PerformLayout()
        CType(Me.ObvotixMenuManagement1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuApp As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuAppFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppFileSignOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppEmployees As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppEmployeesHub As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppPrintReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppPrintReportsEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppPrintReportsEmployeeHours As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppPrintReportsTimeClock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalSystemTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalSystemTablesEditDepartments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalSystemTablesEditJobTitles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalSystemTablesEditUnions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalRegistry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalRegistryPurge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalRegistryMigrate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalOtherServerSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalOtherCAESettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalOtherUpdaterSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalOtherHTMLPrefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalOtherGridSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalUtilities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalUtilitiesImportHours As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalUtilitiesClearHours As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppHelpUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppHelpRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fraMenu As System.Windows.Forms.GroupBox
    Friend WithEvents log As OBVOTIX.OBVOTIXLogin
    Friend WithEvents SessionTool As OBVOTIX.OBVOTIXSessionTools
    Friend WithEvents img As System.Windows.Forms.PictureBox
    Friend WithEvents lblSts As System.Windows.Forms.Label
    Friend WithEvents mnuPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPopupPrintReportsEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopupPrintReportsEmployeeHours As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopupPrintReportsTimeClock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppTechnicalPropagateTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbr As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbHub As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbReports As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ObvotixMenuManagement1 As OBVOTIX.OBVOTIXMenuManagement

End Class
