''' <summary>The employee hub: the employees whose last name starts with what was typed.</summary>
Public Class Hub
    Inherits Form

    Private ReadOnly txtLastName As New TextBox With {.Name = "txtLastName", .Location = New Point(80, 10), .Width = 200}
    Private WithEvents btnSearch As New Button With {.Name = "btnSearch", .Text = "&Search", .Location = New Point(290, 8)}
    Private ReadOnly grdEmployees As New DataGridView With {.Name = "grdEmployees", .Location = New Point(10, 40), .Size = New Size(660, 310), .ReadOnly = True,
        .AllowUserToAddRows = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}

    Public Sub New()
        Text = "Employee Hub"
        ClientSize = New Size(680, 360)
        ' With the search button as AcceptButton, pressing Enter in the last-name box runs the
        ' search.
        AcceptButton = btnSearch
        Controls.AddRange({New Label With {.Text = "Last name", .Location = New Point(10, 13), .Width = 70}, txtLastName, btnSearch, grdEmployees})
    End Sub

    ''' <summary>
    ''' Search can be called again on a hub that is already open. It shows the form, brings it to
    ''' the front and puts the cursor back in the last-name box.
    ''' </summary>
    Public Sub Search()
        Show()
        Activate()
        txtLastName.Focus()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Dim LastName As String = txtLastName.Text.Trim
        ' An empty entry is rejected because the pattern would be just "%", which matches every
        ' employee.
        If LastName = "" Then
            MsgBox("Enter the start of a last name.", MsgBoxStyle.Exclamation, Text)
            Return
        End If
        ' ILIKE with a trailing % matches names that start with the typed text, ignoring case. For
        ' example, "smi" finds "Smith". ORDER BY 2, 3 sorts by the Last Name and First Name
        ' columns of EmployeeSQL. EmployeeSQL therefore has to end after its joins, with no WHERE
        ' or ORDER BY of its own.
        Dim Employees As DataTable = Connection.Database.Session.Query(Reports.EmployeeSQL & " WHERE e.emplnm ILIKE @p0 ORDER BY 2, 3", LastName & "%")
        grdEmployees.AlternatingRowsDefaultCellStyle.BackColor = OBVOTIX.Technical.GridColors.AlternateRowColor
        grdEmployees.DataSource = Employees
        ' An empty table is still bound to the grid, so the previous results are cleared before
        ' the message appears.
        If Employees.Rows.Count = 0 Then MsgBox("No employee's last name starts with " & LastName & ".", MsgBoxStyle.Information, Text)
    End Sub
End Class
