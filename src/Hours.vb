''' <summary>The employees' hours: imported from a time-clock file, or cleared.</summary>
Public Module Hours
    ''' <summary>
    ''' Cancelling the file dialog returns before anything is read. When ShowSummary is False the
    ''' import still runs, but no totals are shown.
    ''' </summary>
    Public Sub ImportHours(ByVal ShowSummary As Boolean)
        Using Dialog As New OpenFileDialog With {.Title = "Import Hours", .Filter = "Time-clock files (*.csv;*.txt)|*.csv;*.txt|All files (*.*)|*.*"}
            If Dialog.ShowDialog() <> DialogResult.OK Then Return
            ' ImportFile returns its two counts in a fixed order. Index 0 holds the lines imported
            ' and index 1 the lines refused, and the message reads them in that order.
            Dim Counts() As Integer = ImportFile(Dialog.FileName)
            If ShowSummary Then MsgBox(String.Format("{0} lines were imported, {1} refused.", Counts(0), Counts(1)), MsgBoxStyle.Information, "Import Hours")
        End Using
    End Sub

    ''' <summary>Adds the hours of each "employee id,date,hours" line; returns the numbers of lines imported and refused.</summary>
    Friend Function ImportFile(ByVal FileName As String) As Integer()
        Dim Imported, Refused As Integer
        For Each Line As String In File.ReadAllLines(FileName)
            ' Lines that are empty or hold only spaces are skipped, so they are counted neither as
            ' imported nor as refused.
            If Line.Trim = "" Then Continue For
            ' The split does not handle quotes. A value such as 7,5 for the hours adds a fourth
            ' field, so the whole line is refused.
            Dim Fields() As String = Line.Split(","c)
            Dim Employee As Integer, Day As Date, Worked As Decimal
            ' The insert adds no row where the employee is unknown.
            If Fields.Length = 3 AndAlso Integer.TryParse(Fields(0).Trim, Employee) AndAlso
               Date.TryParse(Fields(1).Trim, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Day) AndAlso
               Decimal.TryParse(Fields(2).Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, Worked) AndAlso
               Connection.Database.Session.Execute("INSERT INTO galemp.emphrs SELECT empno, @p1, @p2 FROM galemp.empmst WHERE empno = @p0", Employee, Day, Worked) = 1 Then
                ' AndAlso stops at the first field that fails to parse, so the insert runs only
                ' for a well-formed line. Any row count other than 1 sends the line to the Else
                ' branch.
                Imported += 1
            Else
                ' Lines are refused for any of these reasons: a field count other than three, an
                ' id, date or hours that fails to parse, or an employee id that is not in the
                ' employee master.
                Refused += 1
            End If
        Next
        Return {Imported, Refused}
    End Function

    ''' <summary>
    ''' With Confirm False the delete runs at once without asking. The count of removed rows is
    ''' shown in both cases.
    ''' </summary>
    Public Sub ClearAllEmployees(ByVal Confirm As Boolean)
        If Confirm AndAlso MsgBox("Remove the hours of every employee?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Clear Hours") <> MsgBoxResult.Yes Then Return
        ' The statement has no WHERE clause, so it removes every hours row for every employee.
        Dim Removed As Integer = Connection.Database.Session.Execute("DELETE FROM galemp.emphrs")
        MsgBox(Removed & " hours entries were removed.", MsgBoxStyle.Information, "Clear Hours")
    End Sub
End Module
