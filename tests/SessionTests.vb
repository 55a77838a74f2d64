''' <summary>
''' Covers sign-on refusals, the licence check, server settings, menu security, sign-off, exit,
''' table propagation and the inactivity timeout. Tests use Start when the login control itself must
''' be driven, and SignOn when a working session is needed. A Nothing Connection.Database.Session is
''' how each test recognises a signed-off program. Settings written to the current user's registry
''' are removed again, so they do not carry into later tests.
''' </summary>
Public Class SessionTests
    Inherits ProgramTests

    <Fact>
    Public Sub RefusedSignOnsKeepTheLoginAndSayWhy()
        Dim Main As frmEvraTor = Start()
        Using Answer As New Dialogs
            ' The blank user ID is refused before any password is checked. The other two refusals
            ' carry the server's authentication message, which names the user.
            SignOnAs(Main, " ", "secret")
            SignOnAs(Main, "TESTER", "wrong")
            SignOnAs(Main, "NOBODY", "secret")
            Assert.Contains("Enter your user ID", Answer.Said(0))
            Assert.Contains("password authentication failed for user ""TESTER""", Answer.Said(1))
            Assert.Contains("password authentication failed for user ""NOBODY""", Answer.Said(2))
        End Using
        Assert.True(Main.log.Visible AndAlso Main.log.Enabled)
        ' After a refusal the login keeps the last typed user ID.
        Assert.Equal("NOBODY", Main.log.Controls("txtUserID").Text)
        Assert.Null(Connection.Database.Session)
    End Sub

    <Fact>
    Public Sub AcceptedSignOnMeetsTheLicenceCheckThatRefuses()
        Dim Main As frmEvraTor = Start()
        Using Answer As New Dialogs
            ' The right password passes authentication, but the licence check then refuses. Unlike
            ' a refused sign-on, this leaves no session and clears the user ID box.
            SignOnAs(Main, "TESTER", "secret")
            Assert.Contains("No licence for EvraTor.exe", Answer.Said.Single())
        End Using
        Assert.Null(Connection.Database.Session)
        Assert.True(Main.log.Visible AndAlso Main.log.Enabled)
        Assert.Equal("", Main.log.Controls("txtUserID").Text)
        Assert.False(Main.mnuAppEmployees.Visible)
    End Sub

    <Fact>
    Public Sub OnlyAChangedServerForcesPropagation()
        Dim Main As frmEvraTor = Start()
        Dim Forced As Reflection.FieldInfo = GetType(frmEvraTor).GetField("ForcePropagate", Hidden)
        ' The first settings dialog is cancelled and the second is given "localhost", neither of
        ' which sets ForcePropagate. The third gives a different host, which sets the flag and is
        ' saved where a new Database reads it.
        Using Answer As New Dialogs(DialogResult.Cancel, "localhost", "as400.example")
            Main.mnuAppTechnicalOtherServerSettings.PerformClick()
            Main.mnuAppTechnicalOtherServerSettings.PerformClick()
            Assert.False(Forced.GetValue(Main))
            Main.mnuAppTechnicalOtherServerSettings.PerformClick()
        End Using
        Assert.True(Forced.GetValue(Main))
        Assert.Equal("as400.example", New Connection.Database(True).SystemName)
        Setting("Server", "SystemName", Nothing)
    End Sub

    ''' <summary>
    ''' Only the import-hours utility differs between the two users; everything else asserted holds
    ''' for both.
    ''' </summary>
    <Theory, InlineData("TESTER", True), InlineData("CLERK", False)>
    Public Sub MenusFollowTheSecurityLevel(ByVal UserID As String, ByVal Utilities As Boolean)
        Dim Main As frmEvraTor = SignOn(UserID)
        Assert.True(Main.mnuAppEmployees.Visible AndAlso Main.mnuAppPrint.Enabled AndAlso Main.tsbHub.Enabled AndAlso Main.mnuAppTechnicalOtherCAESettings.Enabled)
        ' Both items are enabled while signed off, as StartTests shows, and disabled once signed
        ' on.
        Assert.False(Main.mnuAppTechnicalOtherServerSettings.Enabled OrElse Main.mnuAppHelpUpdate.Enabled)
        Assert.Equal(Utilities, Main.mnuAppTechnicalUtilitiesImportHours.Enabled)
    End Sub

    <Fact>
    Public Sub SignOffWaitsForTheOtherWindows()
        Dim Main As frmEvraTor = SignOn()
        ' With the Hub open, sign-off is refused and the session stays. After the Hub closes, the
        ' same click ends the session and returns to the login.
        Main.mnuAppEmployeesHub.PerformClick()
        Using Answer As New Dialogs
            Main.mnuAppFileSignOff.PerformClick()
            Assert.Contains("before signoff", Answer.Said.Single())
        End Using
        Assert.NotNull(Connection.Database.Session)
        Other(Of Hub).Close()
        Main.mnuAppFileSignOff.PerformClick()
        Assert.Null(Connection.Database.Session)
        Assert.True(Main.log.Visible AndAlso Not Main.SessionTool.Visible AndAlso Not Main.mnuAppEmployees.Visible)
    End Sub

    <Fact>
    Public Sub ExitWaitsForTheOtherWindowsThenSignsOff()
        Dim Main As frmEvraTor = SignOn()
        Main.mnuAppEmployeesHub.PerformClick()
        Using Answer As New Dialogs
            ' Exit is refused while another window is open and leaves the main form alive. Once
            ' the Hub closes, exit disposes the form and also ends the session.
            Main.mnuAppFileExit.PerformClick()
            Assert.Contains("before exit", Answer.Said.Single())
        End Using
        Assert.False(Main.IsDisposed)
        Other(Of Hub).Close()
        Main.mnuAppFileExit.PerformClick()
        Assert.True(Main.IsDisposed)
        Assert.Null(Connection.Database.Session)
    End Sub

    <Fact>
    Public Sub PropagateTablesCopiesTheSystemTablesHere()
        Seed()
        Dim Main As frmEvraTor = SignOn()
        Dim Store As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "OBVOTIX", Environment.MachineName)
        ' SignOn has already propagated the tables. Deleting the local store and seeing an empty
        ' county name shows that the menu item's own propagation rewrites both.
        Directory.Delete(Store, True)
        Assert.Equal("", ARYSFT.CountyName)
        Using Answer As New Dialogs
            Main.mnuAppTechnicalPropagateTables.PerformClick()
            Assert.Contains("System tables propagated.", Answer.Said.Single())
        End Using
        Assert.Equal("Stand-in County", ARYSFT.CountyName)
        Assert.Contains("<dptdsc>Accounting</dptdsc>", File.ReadAllText(Path.Combine(Store, "GALEMP.EMPDPT.xml")))
    End Sub

    <Fact>
    Public Sub CAESettingsSignOffOnlyWhenTheServerCannotBeReached()
        Dim Main As frmEvraTor = SignOn()
        ' While the server is reachable, the settings item leaves the session alone.
        Main.mnuAppTechnicalOtherCAESettings.PerformClick()
        Assert.NotNull(Connection.Database.Session)
        Setting("Server", "SystemName", "nohost.invalid")
        Using Answer As New Dialogs
            Main.mnuAppTechnicalOtherCAESettings.PerformClick()
            ' The server setting is cleared right after the click, inside the Using block, so a
            ' failing assertion cannot leave the unreachable host saved.
            Setting("Server", "SystemName", Nothing)
            Assert.Contains("will now log you off", Answer.Said.Single())
        End Using
        Assert.Null(Connection.Database.Session)
        Assert.True(Main.log.Visible)
    End Sub

    <Fact>
    Public Sub InactivityClosesTheWindowsAndSignsOff()
        ' A timeout of 0 makes the program inactive at once. Pump(2500) lets its timers close the
        ' Hub and the main form, and Finally removes the setting even if an assertion fails.
        Setting("Session", "TimeOut", 0)
        Try
            Dim Main As frmEvraTor = SignOn()
            Main.mnuAppEmployeesHub.PerformClick()
            Pump(2500)
            Assert.True(Main.IsDisposed)
            Assert.Null(Other(Of Hub))
            Assert.Null(Connection.Database.Session)
        Finally
            Setting("Session", "TimeOut", Nothing)
        End Try
    End Sub
End Class
