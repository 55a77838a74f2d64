' Stand-in for the maker's OBVOTIX connection to the AS/400: the AS/400 can't be had, so it signs
' on to the PostgreSQL server that stubs/as400.sh sets up, through Npgsql.
Imports Npgsql

Namespace Connection
    Public Class Database
        Public Enum CAEValidationResult
            Pass
            Fail
        End Enum

        ''' <summary>The open connection of the session: Open sets it, Close clears it.</summary>
        Public Shared Property Session As Database

        Friend Connection As NpgsqlConnection
        Private ReadOnly TellErrors As Boolean
        Private Password As String

        Public Property UserID As String

        Public Sub New(ByVal TellErrors As Boolean)
            Me.TellErrors = TellErrors
        End Sub

        ''' <summary>Signs on to SystemName as the user; returns whether it could, telling why not unless Quiet.</summary>
        Public Function Open(ByVal UserID As String, ByVal Password As String, ByVal Quiet As Boolean) As Boolean
            Try
                Connection = Connect(UserID, Password)
            Catch ex As Exception
                If TellErrors AndAlso Not Quiet Then MsgBox("Sign-on to " & SystemName & " failed: " & ex.Message, MsgBoxStyle.Exclamation, "Sign On")
                Return False
            End Try
            Me.UserID = UserID
            Me.Password = Password
            Session = Me
            Return True
        End Function

        Private Function Connect(ByVal UserID As String, ByVal Password As String) As NpgsqlConnection
            Dim Settings As New NpgsqlConnectionStringBuilder With {.Host = SystemName, .Database = "as400", .Username = UserID, .Password = Password, .Timeout = 5, .Pooling = False}
            Dim Result As New NpgsqlConnection(Settings.ConnectionString)
            Result.Open()
            Return Result
        End Function

        Public Sub Close()
            If Connection IsNot Nothing Then Connection.Close()
            Connection = Nothing
            If Session Is Me Then Session = Nothing
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Connection IsNot Nothing AndAlso Connection.State = ConnectionState.Open
            End Get
        End Property

        ''' <summary>The server setting, this machine when unset.</summary>
        Public ReadOnly Property SystemName As String
            Get
                Return Registry.Read("Server", "SystemName", "localhost")
            End Get
        End Property

        Public ReadOnly Property WorkstationID As String
            Get
                Return Environment.MachineName
            End Get
        End Property

        Public ReadOnly Property UserSecurityLevel As Integer
            Get
                Dim Levels As DataTable = Query("SELECT seclvl FROM galsys.usrsec WHERE userid = @p0", UserID)
                Return If(Levels.Rows.Count = 0, 0, Levels.Rows(0)(0))
            End Get
        End Property

        ''' <summary>Pass when a connection made from the settings reaches the server and it answers.</summary>
        Public Function IsApprovedConfiguration() As CAEValidationResult
            Try
                Using Probe As NpgsqlConnection = Connect(UserID, Password), Command As New NpgsqlCommand("SELECT 1", Probe)
                    Command.ExecuteScalar()
                End Using
                Return CAEValidationResult.Pass
            Catch
                Return CAEValidationResult.Fail
            End Try
        End Function

        ''' <summary>Asks for the server and keeps it; True only when it changed.</summary>
        Public Function ChangeConnection() As Boolean
            Dim NewName As String = InputBox("AS/400 server:", "Server Settings", SystemName).Trim
            If NewName = "" OrElse NewName = SystemName Then Return False
            Registry.Write("Server", "SystemName", NewName)
            Return True
        End Function

        ''' <summary>Runs the SQL with the values as parameters @p0, @p1, ...</summary>
        Public Function Query(ByVal SQL As String, ByVal ParamArray Values() As Object) As DataTable
            Dim Result As New DataTable
            Using Adapter As New NpgsqlDataAdapter(Command(SQL, Values))
                Adapter.Fill(Result)
            End Using
            Return Result
        End Function

        ''' <summary>Runs the SQL with the values as parameters @p0, @p1, ...; returns the number of rows changed.</summary>
        Public Function Execute(ByVal SQL As String, ByVal ParamArray Values() As Object) As Integer
            Using Cmd As NpgsqlCommand = Command(SQL, Values)
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Function Command(ByVal SQL As String, ByVal Values() As Object) As NpgsqlCommand
            Dim Result As New NpgsqlCommand(SQL, Connection)
            For i As Integer = 0 To Values.Length - 1
                Result.Parameters.AddWithValue("p" & i, Values(i))
            Next
            Return Result
        End Function
    End Class
End Namespace
