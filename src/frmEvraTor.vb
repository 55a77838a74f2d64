''' <summary>
''' A main window that enables its menus and toolbar according to whether a database connection is
''' open, with sign-on handled by the log control and sign-off by mnuAppFileSignOff_Click. log_Login
''' opens the connection, checks the license, hands the connection to SessionTool, calls SecureMenus
''' and propagates system tables before hiding the login control. Sign-off and closing are refused
''' while GetProcessCount reports more than one for this window's handle, except in the IDE or after
''' an inactivity timeout. Most menu handlers wrap one call between StartMenuOption and
''' EndMenuOption. ForcePropagate carries a server-settings change into the next sign-on.
''' </summary>
Public Class frmEvraTor
    ''' <summary>
    ''' Set by a successful login and Nothing once signed off; SecureMenus treats Nothing or a
    ''' closed connection as disconnected.
    ''' </summary>
    Private AS400 As Connection.Database
    ''' <summary>
    ''' Set when ChangeConnection succeeds in the server settings handler; the next successful login
    ''' reads it, runs a full PropagateTables instead of the county-name check, and resets it.
    ''' </summary>
    Private ForcePropagate As Boolean
    ''' <summary>
    ''' Set only by SessionTool_TimeOut, so that the sign-off and closing guards let the shutdown go
    ''' through; nothing resets it.
    ''' </summary>
    Private InactivityShutdown As Boolean

    ''' <summary>
    ''' Refresh repaints the label at once, because log_Login runs its long steps on the UI thread
    ''' and the label would otherwise not repaint until that handler returns.
    ''' </summary>
    Private Sub UpdateStatus(ByVal NewStatus As String)
        Me.lblSts.Text = NewStatus
        Me.lblSts.Refresh()
    End Sub

    ''' <summary>
    ''' Shows a wait cursor and records the time of last action; EndMenuOption only restores the
    ''' cursor.
    ''' </summary>
    Private Sub StartMenuOption()
        Cursor = Cursors.WaitCursor
        OBVOTIX.LastAction.SaveTimeOfLastAction()
    End Sub

    Private Sub EndMenuOption()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SecureMenus()
        ' AndAlso keeps IsOpen from being read when AS400 is Nothing.
        Dim Connected As Boolean = AS400 IsNot Nothing AndAlso AS400.IsOpen

        mnuAppFileSignOff.Enabled = Connected
        mnuAppEmployees.Visible = Connected
        mnuAppEmployeesHub.Enabled = Connected
        mnuAppPrint.Enabled = Connected

        mnuAppTechnicalSystemTables.Enabled = Connected
        ' The edit sub-items copy their parent's Enabled, so they follow Connected too.
        mnuAppTechnicalSystemTablesEditDepartments.Enabled = mnuAppTechnicalSystemTables.Enabled
        mnuAppTechnicalSystemTablesEditJobTitles.Enabled = mnuAppTechnicalSystemTables.Enabled
        mnuAppTechnicalSystemTablesEditUnions.Enabled = mnuAppTechnicalSystemTables.Enabled

        ' Server settings, like Help Update below, is enabled only while disconnected, the reverse
        ' of the other items.
        mnuAppTechnicalOtherServerSettings.Enabled = Not Connected
        mnuAppTechnicalOtherCAESettings.Enabled = Connected

        ' The security level is read only when Connected is true, so AS400 cannot be Nothing here;
        ' a user at level 4 gets both utility items disabled.
        mnuAppTechnicalUtilities.Enabled = Connected AndAlso AS400.UserSecurityLevel >= 5
        mnuAppTechnicalUtilitiesClearHours.Enabled = mnuAppTechnicalUtilities.Enabled
        mnuAppTechnicalUtilitiesImportHours.Enabled = mnuAppTechnicalUtilities.Enabled

        mnuAppTechnicalPropagateTables.Enabled = Connected

        mnuAppHelpUpdate.Enabled = Not Connected

        ' Each toolbar item is also disabled on its own, not just the strip.
        Me.tbr.Enabled = Connected
        For Each btn As ToolStripItem In Me.tbr.Items
            btn.Enabled = Connected
        Next
    End Sub

#Region "File"
    Private Sub mnuAppFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAppFile.DropDownOpening
        ' The login control is disabled only after a successful login, so this overrides
        ' SecureMenus each time the File menu opens and lets sign-off be chosen only while signed
        ' in.
        mnuAppFileSignOff.Enabled = Not Me.log.Enabled
    End Sub

    Private Sub mnuAppFileSignOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAppFileSignOff.Click
        ' Both the IDE and an inactivity timeout skip this open-window check; otherwise sign-off
        ' stops here with the connection still open.
        If Not InIDE() AndAlso Not InactivityShutdown AndAlso GetProcessCount(Me.Handle) > 1 Then
            MsgBox("You must close active transaction or report windows before signoff.", vbOKOnly, "PC/JIMS")
            Return
        End If

        ' SessionTool is detached from the connection before it is closed, and AS400 is cleared so
        ' that SecureMenus below sees the form as disconnected.
        SessionTool.Database = Nothing
        AS400.Close()
        AS400 = Nothing

        Me.SessionTool.Visible = False
        ' Re-enabling the login control also marks the form as signed off for the File menu and
        ' for FormClosed.
        Me.log.Clear()
        Me.log.Visible = True
        Me.log.Enabled = True

        SecureMenus()

        Me.lblSts.Visible = True
        UpdateStatus("")

        Me.log.Focus()
    End Sub

    Private Sub mnuAppFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAppFileExit.Click
        Me.Close()
    End Sub
#End Region

    Private Sub mnuAppEmployeesHub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppEmployeesHub.Click
        StartMenuOption()

        Hub.Search()

        EndMenuOption()
    End Sub

    Private Sub mnuAppPrintReportsEmployee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAppPrintReportsEmployee.Click, mnuPopupPrintReportsEmployee.Click
        StartMenuOption()

        Reports.PrintEmployeeReport()

        EndMenuOption()
    End Sub

    Private Sub mnuAppPrintReportsEmployeeHours_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAppPrintReportsEmployeeHours.Click, mnuPopupPrintReportsEmployeeHours.Click
        StartMenuOption()

        Reports.PrintEmployeeHoursReport()

        EndMenuOption()
    End Sub

    Private Sub mnuAppPrintReportsTimeClock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAppPrintReportsTimeClock.Click, mnuPopupPrintReportsTimeClock.Click
        StartMenuOption()

        Reports.PrintTimeClockReport()

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalSystemTablesEditDepartments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalSystemTablesEditDepartments.Click
        StartMenuOption()

        OBVOTIX.Technical.SystemTable.Edit("GALEMP", "EMPDPT", AS400.SystemName, AS400.UserID)

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalSystemTablesEditJobTitles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalSystemTablesEditJobTitles.Click
        StartMenuOption()

        OBVOTIX.Technical.SystemTable.Edit("GALEMP", "EMPJOB", AS400.SystemName, AS400.UserID)

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalSystemTablesEditUnions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalSystemTablesEditUnions.Click
        StartMenuOption()

        OBVOTIX.Technical.SystemTable.Edit("GALEMP", "EMPUNS", AS400.SystemName, AS400.UserID)

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalRegistryPurge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalRegistryPurge.Click
        Registry.DeleteAllGALFormSettings()
    End Sub

    Private Sub mnuAppTechnicalOtherServerSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalOtherServerSettings.Click
        ' A throwaway Database is made only to run ChangeConnection; this item is enabled only
        ' while disconnected, so AS400 is Nothing both before and after.
        AS400 = New Connection.Database(True)
        If AS400.ChangeConnection() Then
            ForcePropagate = True
        End If
        AS400 = Nothing
    End Sub

    Private Sub mnuAppTechnicalOtherCAESettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalOtherCAESettings.Click
        Cursor = Cursors.WaitCursor
        ' Only Fail is acted on; any other result leaves the session as it is.
        Dim Result As Connection.Database.CAEValidationResult = AS400.IsApprovedConfiguration()
        Cursor = Cursors.Default
        Select Case Result
            Case Connection.Database.CAEValidationResult.Fail
                MsgBox("The system will now log you off.  Please contact Contoso Software for assistance with CAE configuration.", MsgBoxStyle.Exclamation, "Error")
                ' Signing off through PerformClick runs the same open-window check as a manual
                ' sign-off.
                Me.mnuAppFileSignOff.PerformClick()
        End Select
    End Sub

    Private Sub mnuAppTechnicalOtherUpdaterSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalOtherUpdaterSettings.Click
        Updater.ChangeSettings()
    End Sub

    Private Sub mnuAppTechnicalOtherHTMLPrefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalOtherHTMLPrefs.Click
        StartMenuOption()

        OBVOTIX.Technical.HTMLReportPref.Edit()

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalOtherGridSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalOtherGridSettings.Click
        StartMenuOption()

        OBVOTIX.Technical.GridColors.Edit()

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalUtilitiesImportHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalUtilitiesImportHours.Click
        StartMenuOption()

        Hours.ImportHours(True)

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalUtilitiesClearHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalUtilitiesClearHours.Click
        StartMenuOption()

        Hours.ClearAllEmployees(True)

        EndMenuOption()
    End Sub

    Private Sub mnuAppTechnicalPropagateTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppTechnicalPropagateTables.Click
        StartMenuOption()

        Technical.Tables.PropagateTables(AS400.WorkstationID)

        EndMenuOption()

        ' The message appears only after propagation returns and the cursor is reset.
        MsgBox("System tables propagated.", vbInformation)
    End Sub

    Private Sub mnuAppHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppHelpAbout.Click
        frmAbout.ShowDialog()
    End Sub

#Region "Help | Update"
    Private Sub mnuAppHelpUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppHelpUpdate.Click
        Updater.Update(Nothing, Nothing, Nothing, True, False, False, False)
    End Sub
#End Region

#Region "Toolbar buttons"
    Private Sub tsbHub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHub.Click
        ' The toolbar button reuses the menu item's handler, so both run the same code.
        Me.mnuAppEmployeesHub.PerformClick()
    End Sub
#End Region

#Region "Login"
    Private Sub log_Login(ByVal sender As Object, ByVal e As OBVOTIX.LoginEventArgs) Handles log.Login
        ' The cursor is reset at the end on every path through this handler.
        Cursor = Cursors.WaitCursor

        UpdateStatus("Connecting to server...")

        AS400 = New Connection.Database(True)
        ' If Open fails, AS400 is cleared and focus returns to the login control for another try.
        If AS400.Open(e.UserID, e.Password, False) Then
            log.Database = AS400

            ' A failed license check signs straight off again through the sign-off handler, which
            ' closes the connection and restores the login control.
            If log.CheckLicenseStatus() Then
                SessionTool.Database = AS400

                OBVOTIX.LastAction.SaveTimeOfLastAction()

                UpdateStatus("Instantiating files...")

                ' SecureMenus runs here because AS400 is now assigned and open, so the menus
                ' unlock for the signed-in user.
                SecureMenus()

                ' this sub has successfully captured user signon
                UpdateStatus("Retrieving system information...")
                ' Table choice: a pending ForcePropagate gives a full propagation. Otherwise a
                ' county name that is empty after Trim, such as "   ", also gives a full one, and
                ' any other name propagates only the special tables.
                If ForcePropagate Then
                    UpdateStatus("Propagating system tables (active)...")

                    Technical.Tables.PropagateTables(AS400.WorkstationID)
                    ForcePropagate = False
                Else
                    UpdateStatus("Verifying table propagation status...")

                    If String.IsNullOrEmpty(ARYSFT.CountyName.Trim) Then
                        UpdateStatus("Propagating system tables (passive)...")

                        Technical.Tables.PropagateTables(AS400.WorkstationID)
                    Else
                        UpdateStatus("Propagating system table (passive)...")

                        Technical.Tables.PropagateSpecialTables(AS400.WorkstationID)
                    End If
                End If

                SessionTool.Visible = True

                ' Disabling the login control is the flag that the File menu and FormClosed read
                ' as "signed in".
                log.Enabled = False
                log.Visible = False

                UpdateStatus(String.Empty)
            Else
                mnuAppFileSignOff_Click(Me, EventArgs.Empty)
            End If
        Else
            AS400 = Nothing
            log.Focus()
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub SessionTool_TimeOut(ByVal sender As Object, ByVal e As System.EventArgs) Handles SessionTool.TimeOut
        ' The flag is set before Close so that the FormClosing guard and the sign-off run from
        ' FormClosed both skip the open-window check; child processes are killed first.
        Me.InactivityShutdown = True
        Me.SessionTool.KillChildProcesses(Me)
        Close()
    End Sub
#End Region

#Region "Form events"
    Private Sub frmEvraTor_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        CheckScreenPos(Me, False, False, True, True)
    End Sub

    Private Sub frmEvraTor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = String.Format("{0} {1} - {2}", OBVOTIX.App.App.Title, OBVOTIX.App.App.InstalledVersionString, Me.Text)

        ' The print report items are copied into the toolbar's reports drop-down before
        ' SecureMenus disables the toolbar.
        ContextMenuFunctions.CloneDropDownItems(Me.mnuAppPrintReports, Me.tsbReports)

        SecureMenus()
    End Sub

    Private Sub frmEvraTor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not InIDE() AndAlso Not InactivityShutdown AndAlso GetProcessCount(Me.Handle) > 1 Then
            ' Cancelling keeps the form and the session open until the other windows are closed.
            e.Cancel = True
            MsgBox("You must close active transaction or report windows before exit.", vbOKOnly, "PC/JIMS")
        End If
    End Sub

    Private Sub frmEvraTor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveScreenPos(Me)

        ' A still-disabled login control means a session is open, so the connection is closed
        ' through the same sign-off path used from the menu.
        If Not log.Enabled Then
            mnuAppFileSignOff_Click(mnuAppFileSignOff, EventArgs.Empty)
        End If
    End Sub
#End Region
End Class
