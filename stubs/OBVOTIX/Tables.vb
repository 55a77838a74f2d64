' Stand-in for the maker's OBVOTIX framework: the system tables, copied from the AS/400 into this
' workstation's local store, and the editor of a system table on the AS/400.
Imports Npgsql

Namespace Technical
    Public Class Tables
        Private Const SystemFile As String = "GALSYS.ARYSFT"

        Public Shared Sub PropagateTables(ByVal WorkstationID As String)
            For Each File As String In {SystemFile, "GALEMP.EMPDPT", "GALEMP.EMPJOB", "GALEMP.EMPUNS"}
                Propagate(WorkstationID, File)
            Next
        End Sub

        Public Shared Sub PropagateSpecialTables(ByVal WorkstationID As String)
            Propagate(WorkstationID, SystemFile)
        End Sub

        Private Shared Sub Propagate(ByVal WorkstationID As String, ByVal File As String)
            Dim Rows As DataTable = Connection.Database.Session.Query("SELECT * FROM " & File)
            Rows.TableName = File
            Directory.CreateDirectory(Path.GetDirectoryName(StorePath(WorkstationID, File)))
            Rows.WriteXml(StorePath(WorkstationID, File), XmlWriteMode.WriteSchema)
        End Sub

        Friend Shared Function StorePath(ByVal WorkstationID As String, ByVal File As String) As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "OBVOTIX", WorkstationID, File & ".xml")
        End Function

        ''' <summary>The propagated copy of the system file, empty where it was never propagated.</summary>
        Friend Shared Function LocalSystemFile() As DataTable
            Dim Rows As New DataTable
            Dim Store As String = StorePath(Environment.MachineName, SystemFile)
            If System.IO.File.Exists(Store) Then Rows.ReadXml(Store)
            Return Rows
        End Function
    End Class

    ''' <summary>An editor of a file's rows, written back to the server when saved.</summary>
    Public Class SystemTable
        Inherits Form

        Private ReadOnly Adapter As NpgsqlDataAdapter
        Private ReadOnly Rows As New DataTable
        Private ReadOnly grdRows As New DataGridView With {.Name = "grdRows", .Dock = DockStyle.Fill}
        Private WithEvents btnSave As New Button With {.Name = "btnSave", .Text = "&Save", .Dock = DockStyle.Bottom}

        Public Shared Sub Edit(ByVal Library As String, ByVal File As String, ByVal SystemName As String, ByVal UserID As String)
            Dim Editor As New SystemTable(Library & "." & File)
            Editor.Text = String.Format("{0}/{1} on {2} - {3}", Library, File, SystemName, UserID)
            Editor.Show()
        End Sub

        Private Sub New(ByVal File As String)
            Adapter = New NpgsqlDataAdapter("SELECT * FROM " & File, Connection.Database.Session.Connection)
            Dim Commands As New NpgsqlCommandBuilder(Adapter)
            Adapter.Fill(Rows)
            grdRows.DataSource = Rows
            grdRows.AlternatingRowsDefaultCellStyle.BackColor = GridColors.AlternateRowColor
            Controls.Add(grdRows)
            Controls.Add(btnSave)
            Size = New Size(500, 400)
        End Sub

        Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
            Try
                grdRows.EndEdit()
                ' Mono's grid leaves the row typed into its new row pending in the view, and adds a
                ' blank row of its own when its new row is clicked.
                For Each Row As DataRowView In Rows.DefaultView.Cast(Of DataRowView).ToList()
                    Row.EndEdit()
                Next
                For Each Blank As DataRow In Rows.Select("", "", DataViewRowState.Added).Where(Function(r) r.ItemArray.All(Function(v) IsDBNull(v))).ToList()
                    Rows.Rows.Remove(Blank)
                Next
                Adapter.Update(Rows)
                Close()
            Catch ex As Exception
                MsgBox("The server refused the changes: " & ex.Message, MsgBoxStyle.Exclamation, Text)
            End Try
        End Sub
    End Class
End Namespace

''' <summary>The system file, as propagated to this workstation.</summary>
Public Class ARYSFT
    Public Shared ReadOnly Property CountyName As String
        Get
            Dim Rows As DataTable = Technical.Tables.LocalSystemFile()
            Return If(Rows.Rows.Count = 0, "", Rows.Rows(0)("cntynm").ToString())
        End Get
    End Property
End Class
