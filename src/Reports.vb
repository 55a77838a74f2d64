''' <summary>The program's reports, written as HTML and opened through the system's default handler.</summary>
Public Module Reports
    ''' <summary>Every employee with the descriptions of the department, job title and union.</summary>
    Friend Const EmployeeSQL As String = "SELECT e.empno AS ""Employee"", e.emplnm AS ""Last Name"", e.empfnm AS ""First Name"", d.dptdsc AS ""Department"", " &
        "j.jobdsc AS ""Job Title"", u.unsdsc AS ""Union"" FROM galemp.empmst e LEFT JOIN galemp.empdpt d ON d.dptcod = e.dptcod " &
        "LEFT JOIN galemp.empjob j ON j.jobcod = e.jobcod LEFT JOIN galemp.empuns u ON u.unscod = e.unscod"

    Public Sub PrintEmployeeReport()
        ' ORDER BY 2, 3 sorts by last name and then first name.
        Print("Employee Report", EmployeeSQL & " ORDER BY 2, 3")
    End Sub

    Public Sub PrintEmployeeHoursReport()
        ' The LEFT JOIN keeps employees who have no hours rows, and COALESCE turns their null sum
        ' into 0. For example, entries of 7.5 and 8 give 15.5, and no entries give 0.
        Print("Employee Hours", "SELECT e.empno AS ""Employee"", e.emplnm AS ""Last Name"", e.empfnm AS ""First Name"", COALESCE(SUM(h.hours), 0) AS ""Total Hours"" " &
              "FROM galemp.empmst e LEFT JOIN galemp.emphrs h ON h.empno = e.empno GROUP BY e.empno ORDER BY 2, 3")
    End Sub

    Public Sub PrintTimeClockReport()
        ' The inner join leaves out hours rows whose employee number is not in the employee
        ' master. to_char prints the date in the same form whatever the workstation's locale.
        Print("Time Clock", "SELECT to_char(h.hrsdat, 'YYYY-MM-DD') AS ""Date"", h.empno AS ""Employee"", e.emplnm AS ""Last Name"", e.empfnm AS ""First Name"", " &
              "h.hours AS ""Hours"" FROM galemp.emphrs h JOIN galemp.empmst e ON e.empno = h.empno ORDER BY h.hrsdat, h.empno")
    End Sub

    ''' <summary>Writes the rows as a report headed with the county name, in the report font, and opens it.</summary>
    Private Sub Print(ByVal Title As String, ByVal SQL As String)
        ' Session is Nothing until a sign-on succeeds, and again after Close, so querying here
        ' would fail.
        If Connection.Database.Session Is Nothing Then
            MsgBox("Sign on to print reports.", MsgBoxStyle.Exclamation, Title)
            Return
        End If
        Dim Rows As DataTable = Connection.Database.Session.Query(SQL)
        Dim ReportFont As Font = OBVOTIX.Technical.HTMLReportPref.ReportFont
        Dim Html As New Text.StringBuilder
        ' Str always writes a period as the decimal point and puts a leading space before a
        ' positive number, which is why Trim is needed. For example, 10.5 becomes " 10.5" and then
        ' "10.5". The final <tr> is left open for the header cells.
        Html.AppendFormat("<html><head><title>{0}</title></head><body style=""font-family: '{1}'; font-size: {2}pt""><h1>{3}</h1><h2>{0}</h2><table border=""1""><tr>",
                          Net.WebUtility.HtmlEncode(Title), Net.WebUtility.HtmlEncode(ReportFont.Name), Str(ReportFont.SizeInPoints).Trim, Net.WebUtility.HtmlEncode(ARYSFT.CountyName))
        For Each Column As DataColumn In Rows.Columns
            Html.Append("<th>" & Net.WebUtility.HtmlEncode(Column.ColumnName) & "</th>")
        Next
        For Each Row As DataRow In Rows.Rows
            ' Each data row first closes the row before it, so the first pass closes the header
            ' row. The Append after the loop closes the last row.
            Html.Append("</tr>" & vbCrLf & "<tr>")
            For Each Value As Object In Row.ItemArray
                ' A null column value is a DBNull, whose ToString gives an empty string, so it
                ' prints as an empty cell.
                Html.Append("<td>" & Net.WebUtility.HtmlEncode(Value.ToString) & "</td>")
            Next
        Next
        Html.Append("</tr></table></body></html>")
        ' The file name is the title without spaces, so "Employee Hours" becomes
        ' EmployeeHours.html in the temp folder. Printing the same report again overwrites the
        ' earlier file.
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Title.Replace(" ", "") & ".html")
        File.WriteAllText(FileName, Html.ToString)
        Contact.GotoWeb(FileName)
    End Sub
End Module
