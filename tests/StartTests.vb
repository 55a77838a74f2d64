''' <summary>
''' Checks the signed-off state the main form starts in, that its position survives exit and
''' restart, and what the About box shows. Start clears the saved server name and builds the main
''' form the way the application does, so each test gets a new form.
''' </summary>
Public Class StartTests
    Inherits ProgramTests

    <Fact>
    Public Sub StartsSignedOffWithTheToolbarReportsAndThePopup()
        Dim Main As frmEvraTor = Start()
        Assert.Equal("EvraTor 1.0.0.0 - Employee Management", Main.Text)
        Assert.True(Main.log.Visible AndAlso Main.log.Enabled)
        Assert.False(Main.mnuAppEmployees.Visible OrElse Main.mnuAppPrint.Enabled OrElse Main.tbr.Enabled OrElse Main.mnuAppTechnicalUtilities.Enabled)
        Assert.True(Main.mnuAppTechnicalOtherServerSettings.Enabled AndAlso Main.mnuAppHelpUpdate.Enabled)
        ' "&" marks access keys. This order is what the report indexes 0, 1 and 2 in EmployeeTests
        ' depend on.
        Assert.Equal({"&Employee Report", "Employee &Hours", "&Time Clock"}, Main.tsbReports.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Assert.Same(Main.mnuPopup, Main.ContextMenuStrip)
    End Sub

    <Fact>
    Public Sub ExitKeepsTheWindowsPlace()
        Dim Main As frmEvraTor = Start()
        Main.Location = New Point(40, 30)
        Main.mnuAppFileExit.PerformClick()
        Assert.True(Main.IsDisposed)
        ' The second Start builds a new form, which takes the position saved on exit.
        Assert.Equal(New Point(40, 30), Start().Location)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramAndClosesFromItsFileMenu()
        Dim Shown As String = Nothing
        ' About opens modally, so it is read inside the answer: title, info label, then the two
        ' Enabled flags, which end the string as "FalseFalse". Its own File Exit closes it.
        Dim Answering As Action(Of Form) = Sub(f)
            Dim About As frmAbout = f
            Shown = About.Text & About.sysAbout.Controls("lblInfo").Text & About.mnuAppHelpEMail.Enabled & About.mnuAppHelpOnlineSupport.Enabled
            About.mnuAppFileExit.PerformClick()
        End Sub
        Using Answer As New Dialogs(Answering)
            Start().mnuAppHelpAbout.PerformClick()
        End Using
        Assert.StartsWith("About PC/JIMS-Employee Management", Shown)
        Assert.Contains("Version 0.1 Beta", Shown)
        Assert.Contains("System: Unix", Shown)
        Assert.EndsWith("FalseFalse", Shown)
    End Sub
End Class
