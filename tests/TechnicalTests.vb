''' <summary>
''' Exercises the technical menu: the system table editors, the grid colour preference, purging
''' window settings, and the update check against a folder. Registry settings a test writes are
''' removed before it ends, so later tests start from defaults.
''' </summary>
Public Class TechnicalTests
    Inherits ProgramTests

    <Theory>
    <InlineData(0, "EMPDPT")>
    <InlineData(1, "EMPJOB")>
    <InlineData(2, "EMPUNS")>
    Public Sub SystemTableEditorWritesRowsBackAndKeepsARefusedOne(ByVal Item As Integer, ByVal File As String)
        Seed()
        ' Item selects the table (0 departments, 1 jobs, 2 unions), and the editor's title names
        ' that file, the server and the user.
        SignOn().mnuAppTechnicalSystemTables.DropDownItems(Item).PerformClick()
        Dim Editor As Technical.SystemTable = Other(Of Technical.SystemTable)()
        Assert.Equal("GALEMP/" & File & " on localhost - TESTER", Editor.Text)
        Dim Rows As DataTable = CType(Editor.Controls("grdRows"), DataGridView).DataSource
        ' The seeded row is deleted and two rows are added with the same key "NEW". The first save
        ' is refused and the editor stays open with its edits. Renaming the last key to "NEW2"
        ' lets the second save succeed and close the editor, leaving only the two added rows.
        Rows.Rows(0).Delete()
        Rows.Rows.Add("NEW", "Added")
        Rows.Rows.Add("NEW", "Added twice")
        Using Answer As New Dialogs
            CType(Editor.Controls("btnSave"), Button).PerformClick()
            Assert.Contains("The server refused the changes", Answer.Said.Single())
        End Using
        Assert.False(Editor.IsDisposed)
        Rows.Rows(Rows.Rows.Count - 1)(0) = "NEW2"
        CType(Editor.Controls("btnSave"), Button).PerformClick()
        Assert.True(Editor.IsDisposed)
        Assert.Equal({"Added", "Added twice"}, Run("SELECT * FROM galemp." & File & " ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) r(1)))
    End Sub

    <Fact>
    Public Sub GridColorsPaintTheAlternateRows()
        Dim Main As frmEvraTor = SignOn()
        Dim Answering As Action(Of Form) = Sub(f)
            Dim Values As List(Of TextBox) = f.Controls.OfType(Of TextBox)().ToList()
            ' OnKeyPress is raised before each Text is set, so the dialog's key handling sees a
            ' typed digit. The expected colour keeps 240 where these two boxes were not changed.
            For Each Index As Integer In {4, 5}
                ' As a user typing into the box.
                GetType(Control).GetMethod("OnKeyPress", Hidden).Invoke(Values(Index), {New KeyPressEventArgs("0"c)})
                Values(Index).Text = "0"
            Next
            Press(f, "OK")
        End Sub
        Using Answer As New Dialogs(Answering)
            Main.mnuAppTechnicalOtherGridSettings.PerformClick()
        End Using
        Main.mnuAppTechnicalSystemTablesEditUnions.PerformClick()
        Dim Grid As DataGridView = Other(Of Technical.SystemTable)().Controls("grdRows")
        ' The preference is removed before the assertion so that a failure cannot leave it saved.
        Setting("Grid", "AlternateRowColor", Nothing)
        Assert.Equal(Color.FromArgb(240, 0, 0).ToArgb(), Grid.AlternatingRowsDefaultCellStyle.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub PurgeWindowSettingsForgetsWhereTheWindowWasLeft()
        Dim Main As frmEvraTor = Start()
        Main.Location = New Point(310, 210)
        ' Closing saves the position, and the purge forgets it. A form built directly, not through
        ' Start, then opens somewhere other than the saved point.
        Main.Close()
        Start().mnuAppTechnicalRegistryPurge.PerformClick()
        Dim Fresh As New frmEvraTor
        Fresh.Show()
        Assert.NotEqual(New Point(310, 210), Fresh.Location)
    End Sub

    <Fact>
    Public Sub UpdateComparesWithTheUpdateFolder()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "EvraTorUpdates")
        Directory.CreateDirectory(Folder)
        ' The update folder gets a copy of the program's own assembly, so the later comparison
        ' finds nothing newer.
        File.Copy(GetType(frmEvraTor).Assembly.Location, Path.Combine(Folder, "EvraTor.exe"), True)
        Setting("Updater", "Folder", Nothing)
        Dim Main As frmEvraTor = Start()
        ' The first update check reports that no folder is set (Said(0)). The settings input box
        ' receives the folder (Said(1)), and the second check then reports the program is up to
        ' date (Said(2)).
        Using Answer As New Dialogs(DialogResult.OK, Folder)
            Main.mnuAppHelpUpdate.PerformClick()
            Main.mnuAppTechnicalOtherUpdaterSettings.PerformClick()
            Main.mnuAppHelpUpdate.PerformClick()
            Assert.Contains("No update folder is set", Answer.Said(0))
            Assert.Contains("The program is up to date", Answer.Said(2))
        End Using
        Setting("Updater", "Folder", Nothing)
    End Sub
End Class
