''' <summary>Starts the program as it starts itself, signs on behind the licence check, and answers its dialogs.</summary>
Public Module Program
    Public Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>The main form that My.Application makes, shown.</summary>
    Public Function Start() As frmEvraTor
        Setting("Server", "SystemName", Nothing)
        Dim App As New OBVOTIX.EmployeeManagement.My.MyApplication
        GetType(OBVOTIX.EmployeeManagement.My.MyApplication).GetMethod("OnCreateMainForm", Hidden).Invoke(App, Nothing)
        Dim Main As frmEvraTor = GetType(OBVOTIX.EmployeeManagement.My.MyApplication).GetProperty("MainForm", Hidden).GetValue(App)
        Main.Show()
        Pump()
        Return Main
    End Function

    ''' <summary>What log_Login does once the licence check has passed.</summary>
    Public Function SignOn(Optional ByVal UserID As String = "TESTER") As frmEvraTor
        Dim Main As frmEvraTor = Start()
        Dim AS400 As New Connection.Database(True)
        Assert.True(AS400.Open(UserID, "secret", False))
        Main.log.Database = AS400
        Main.SessionTool.Database = AS400
        GetType(frmEvraTor).GetField("AS400", Hidden).SetValue(Main, AS400)
        GetType(frmEvraTor).GetMethod("SecureMenus", Hidden).Invoke(Main, Nothing)
        Main.SessionTool.Visible = True
        Main.log.Enabled = False
        Main.log.Visible = False
        Technical.Tables.PropagateTables(AS400.WorkstationID)
        Return Main
    End Function

    Public Sub Pump(Optional ByVal Milliseconds As Integer = 200)
        Dim Until As DateTime = DateTime.Now.AddMilliseconds(Milliseconds)
        Do While DateTime.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Types into the login control and signs on.</summary>
    Public Sub SignOnAs(ByVal Main As frmEvraTor, ByVal UserID As String, ByVal Password As String)
        Main.log.Controls("txtUserID").Text = UserID
        Main.log.Controls("txtPassword").Text = Password
        CType(Main.log.Controls("btnSignOn"), Button).PerformClick()
    End Sub

    Public Sub Press(ByVal Dialog As Form, ByVal Text As String)
        Dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = Text).PerformClick()
    End Sub

    Public Function Other(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault()
    End Function

    Public Sub CloseAll()
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Dispose()
        Next
        If Connection.Database.Session IsNot Nothing Then Connection.Database.Session.Close()
    End Sub

    ''' <summary>Runs SQL on a connection of its own, leaving the program's session as it was.</summary>
    Public Function Run(ByVal SQL As String, ByVal ParamArray Values() As Object) As DataTable
        Setting("Server", "SystemName", Nothing)
        Dim Session As Connection.Database = Connection.Database.Session
        Dim Admin As New Connection.Database(True)
        Admin.Open("TESTER", "secret", False)
        Run = Admin.Query(SQL, Values)
        Admin.Close()
        Connection.Database.Session = Session
    End Function
End Module

''' <summary>Closes what each test left open.</summary>
Public MustInherit Class ProgramTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class

''' <summary>Answers each dialog that the program opens, in turn, and keeps what each said.</summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Said As New List(Of String)
    Private ReadOnly Answers As Queue(Of Object)
    Private WithEvents Clock As New Timer With {.Interval = 100, .Enabled = True}

    ''' <param name="Answers">each a DialogResult, the text typed into an InputBox, or an Action(Of Form); OK when none is left</param>
    Public Sub New(ByVal ParamArray Answers() As Object)
        Me.Answers = New Queue(Of Object)(Answers)
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
            Dim Message As Reflection.FieldInfo = Dialog.GetType().GetField("msgbox_text", Hidden)
            Said.Add(Dialog.Text & ": " & If(Message Is Nothing, String.Join(" ", Dialog.Controls.Cast(Of Control).Select(Function(c) c.Text)), Message.GetValue(Dialog)))
            Dim Answer As Object = If(Answers.Count = 0, DialogResult.OK, Answers.Dequeue())
            If TypeOf Answer Is String Then
                Dialog.Controls.OfType(Of TextBox).First().Text = Answer
                Dialog.DialogResult = DialogResult.OK
            ElseIf TypeOf Answer Is Action(Of Form) Then
                CType(Answer, Action(Of Form))(Dialog)
            Else
                Dialog.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class

Public Module Data
    ''' <summary>Employees, codes and hours of the tests' own, on the stand-in server.</summary>
    Public Sub Seed()
        Run("DELETE FROM galemp.emphrs; DELETE FROM galemp.empmst; DELETE FROM galemp.empdpt; DELETE FROM galemp.empjob; DELETE FROM galemp.empuns;
            INSERT INTO galemp.empdpt VALUES ('ACC', 'Accounting'); INSERT INTO galemp.empjob VALUES ('CLK', 'Clerk'); INSERT INTO galemp.empuns VALUES ('L12', 'Local 12');
            INSERT INTO galemp.empmst VALUES (101, 'Testa', 'Ann', 'ACC', 'CLK', 'L12'), (102, 'Tester', 'Bob', 'ACC', NULL, NULL), (103, 'Zed', 'Cy', NULL, NULL, NULL);
            INSERT INTO galemp.emphrs VALUES (101, '2026-12-01', 8), (101, '2026-12-02', 7.5), (102, '2026-11-30', 4);")
    End Sub

    Public Function Count(ByVal File As String) As Integer
        Return Run("SELECT count(*) FROM galemp." & File).Rows(0)(0)
    End Function

    ''' <summary>Sets a setting of the framework's, or removes it when Value is Nothing.</summary>
    Public Sub Setting(ByVal Section As String, ByVal Name As String, ByVal Value As Object)
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\OBVOTIX\" & Section)
            If Value Is Nothing Then Key.DeleteValue(Name, False) Else Key.SetValue(Name, Value)
        End Using
    End Sub
End Module
