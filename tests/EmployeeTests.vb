''' <summary>
''' Drives the signed-on main form through the employee search, the three reports and the time-clock
''' hours utilities, then checks what the dialogs said and what ended up in files or tables. Most
''' tests start with Seed, which leaves three employees and three hours rows; the counts below rely
''' on that. Each Dialogs block answers modal boxes while it is open and records their text in
''' order, so the indexes into Said follow the order of the clicks.
''' </summary>
Public Class EmployeeTests
    Inherits ProgramTests

    ''' <summary>
    ''' Any message box the search raises is answered and recorded by whichever Dialogs instance is
    ''' active when this is called.
    ''' </summary>
    Private Shared Sub Search(ByVal Found As Hub, ByVal LastName As String)
        Found.Controls("txtLastName").Text = LastName
        CType(Found.Controls("btnSearch"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub HubFindsEmployeesByTheStartOfTheirLastName()
        Seed()
        SignOn().tsbHub.PerformClick()
        Dim Found As Hub = Other(Of Hub)()
        Using Answer As New Dialogs
            ' A blank-only name and an unmatched name each produce one message, Said(0) and
            ' Said(1). The lowercase "test" must then find both Testa and Tester, which the grid
            ' assertions below expect.
            Search(Found, " ")
            Search(Found, "Nobody")
            Search(Found, "test")
            Assert.Contains("Enter the start of a last name", Answer.Said(0))
            Assert.Contains("No employee's last name starts with Nobody", Answer.Said(1))
        End Using
        Dim Rows As DataTable = CType(Found.Controls("grdEmployees"), DataGridView).DataSource
        ' Codes come back as descriptions: ACC becomes Accounting, CLK becomes Clerk and L12
        ' becomes Local 12. Testa sorts ahead of Tester.
        Assert.Equal({101, "Testa", "Ann", "Accounting", "Clerk", "Local 12"}, Rows.Rows(0).ItemArray)
        Assert.Equal("Tester", Rows.Rows(1)("Last Name"))
        ' Employee 103, Zed, does not start with "test", so the grid holds exactly two rows.
        Assert.Equal(2, Rows.Rows.Count)
    End Sub

    ''' <summary>
    ''' Each case reaches one report through a different entry point, and Index selects the item in
    ''' that collection. The file is deleted first, so finding it afterwards proves this run wrote
    ''' it.
    ''' </summary>
    <Theory>
    <InlineData("menu", 0, "EmployeeReport.html", "<tr><td>101</td><td>Testa</td><td>Ann</td><td>Accounting</td><td>Clerk</td><td>Local 12</td></tr>")>
    <InlineData("toolbar", 1, "EmployeeHours.html", "<tr><td>101</td><td>Testa</td><td>Ann</td><td>15.50</td></tr>")>
    <InlineData("popup", 2, "TimeClock.html", "<tr><td>2026-11-30</td><td>102</td><td>Tester</td><td>Bob</td><td>4.00</td></tr>" & vbCrLf & "<tr><td>2026-12-01</td><td>101</td>")>
    Public Sub ReportsAreWrittenHeadedWithTheCounty(ByVal Entry As String, ByVal Index As Integer, ByVal FileName As String, ByVal Expected As String)
        Seed()
        Dim Main As frmEvraTor = SignOn()
        Dim Report As String = Path.Combine(Path.GetTempPath(), FileName)
        File.Delete(Report)
        Using Answer As New Dialogs
            ' Any Entry other than "toolbar" or "popup" falls through to the print-reports menu.
            Dim Items As ToolStripItemCollection = If(Entry = "toolbar", Main.tsbReports.DropDownItems, If(Entry = "popup", Main.mnuPopup.Items, Main.mnuAppPrintReports.DropDownItems))
            Items(Index).PerformClick()
            ' The only dialog says no program opens the report, so the test reads the written file
            ' itself.
            Assert.Contains("No program on this system opens " & Report, Answer.Said.Single())
        End Using
        Assert.Contains("<h1>Stand-in County</h1>", File.ReadAllText(Report))
        Assert.Contains(Expected, File.ReadAllText(Report))
    End Sub

    ''' <summary>
    ''' Neither Start nor SignOn is called, so no session exists and the report routine has to
    ''' refuse on its own.
    ''' </summary>
    <Fact>
    Public Sub ReportsSayWhenNotSignedOn()
        Using Answer As New Dialogs
            Reports.PrintTimeClockReport()
            Assert.Contains("Sign on to print reports", Answer.Said.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ReportsUseTheChosenFont()
        Dim Main As frmEvraTor = SignOn()
        Dim Chosen As String = Nothing
        ' Moves the last list box one step forward and wraps with Mod. With 5 fonts at index 4, it
        ' picks index 0. The chosen font therefore differs from the current one whenever the list
        ' has more than one entry.
        Dim Answering As Action(Of Form) = Sub(f)
            Dim Fonts As ListBox = f.Controls.OfType(Of ListBox)().Last()
            Fonts.SelectedIndex = (Fonts.SelectedIndex + 1) Mod Fonts.Items.Count
            Chosen = Fonts.Text
            Press(f, "OK")
        End Sub
        Using Answer As New Dialogs(Answering)
            ' Preferences are set first so that the employee report written next uses the chosen
            ' font.
            Main.mnuAppTechnicalOtherHTMLPrefs.PerformClick()
            Main.mnuAppPrintReportsEmployee.PerformClick()
        End Using
        Assert.Contains("font-family: '" & Chosen & "'", File.ReadAllText(Path.Combine(Path.GetTempPath(), "EmployeeReport.html")))
    End Sub

    <Fact>
    Public Sub ImportHoursAddsTheTimeClockFilesHours()
        Seed()
        Dim TimeClock As String = Path.Combine(Path.GetTempPath(), "timeclock.csv")
        ' One line for a seeded employee and one for 999, who is not seeded, gives "1 imported, 1
        ' refused".
        File.WriteAllLines(TimeClock, {"103,2026-12-03,6.25", "999,2026-12-03,6"})
        Dim Main As frmEvraTor = SignOn()
        Dim Answering As Action(Of Form) = Sub(f)
            ' Only controls whose exact type is ComboBox count here, not derived types. The file
            ' name goes into the last of them before Open is pressed.
            f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = TimeClock
            Press(f, "Open")
        End Sub
        Using Answer As New Dialogs(Answering)
            Main.mnuAppTechnicalUtilitiesImportHours.PerformClick()
            Assert.Contains("1 lines were imported, 1 refused", Answer.Said.Last())
        End Using
        Assert.Equal(6.25D, Run("SELECT hours FROM galemp.emphrs WHERE empno = 103 AND hrsdat = '2026-12-03'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ImportRefusesUnknownEmployeesAndLinesThatDoNotParse()
        Seed()
        SignOn()
        Dim TimeClock As String = Path.Combine(Path.GetTempPath(), "timeclock.csv")
        ' Seven lines: one valid, then an unknown employee, a non-numeric number, month 13,
        ' non-numeric hours, a missing field, and an empty line. ImportFile returns {1, 5}, so the
        ' empty line is counted neither way, and the table grows from 3 rows to 4.
        File.WriteAllLines(TimeClock, {"101,2026-12-05,8", "999,2026-12-05,8", "A1,2026-12-05,8", "101,2026-13-05,8", "101,2026-12-05,eight", "101,2026-12-05", ""})
        Assert.Equal({1, 5}, Hours.ImportFile(TimeClock))
        Assert.Equal(4, Count("emphrs"))
    End Sub

    <Fact>
    Public Sub ClearHoursRemovesEveryEntryOnlyWhenConfirmed()
        Seed()
        Dim Main As frmEvraTor = SignOn()
        ' The first confirmation is answered No, so nothing is removed; the second is answered
        ' Yes.
        Using Answer As New Dialogs(DialogResult.No, DialogResult.Yes)
            Main.mnuAppTechnicalUtilitiesClearHours.PerformClick()
            Assert.Equal(3, Count("emphrs"))
            Main.mnuAppTechnicalUtilitiesClearHours.PerformClick()
            ' After the Yes, the message counts all three seeded entries.
            Assert.Contains("3 hours entries were removed", Answer.Said.Last())
        End Using
        Assert.Equal(0, Count("emphrs"))
    End Sub
End Class
