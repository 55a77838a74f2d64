' Stand-in for the maker's OBVOTIX framework: its sign-on, session and About controls. The
' licence check of the sign-on control always refuses.
Public Class OBVOTIXLogin
    Inherits UserControl

    Public Event Login(ByVal sender As Object, ByVal e As LoginEventArgs)

    Private ReadOnly txtUserID As New TextBox With {.Name = "txtUserID", .Location = New Point(80, 10), .Width = 150}
    Private ReadOnly txtPassword As New TextBox With {.Name = "txtPassword", .Location = New Point(80, 40), .Width = 150, .PasswordChar = "*"c}
    Private WithEvents btnSignOn As New Button With {.Name = "btnSignOn", .Text = "Sign On", .Location = New Point(80, 70)}

    Public Property Database As Connection.Database
    Public Property CheckLicenseForAppID As String

    Public Sub New()
        Controls.AddRange({New Label With {.Text = "User ID", .Location = New Point(10, 13), .Width = 70}, txtUserID,
                           New Label With {.Text = "Password", .Location = New Point(10, 43), .Width = 70}, txtPassword, btnSignOn})
    End Sub

    Public Property MaxLength As Integer
        Get
            Return txtUserID.MaxLength
        End Get
        Set(ByVal value As Integer)
            txtUserID.MaxLength = value
            txtPassword.MaxLength = value
        End Set
    End Property

    Public Sub Clear()
        txtUserID.Clear()
        txtPassword.Clear()
    End Sub

    Private Sub btnSignOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSignOn.Click
        If txtUserID.Text.Trim = "" Then
            MsgBox("Enter your user ID.", MsgBoxStyle.Exclamation, "Sign On")
            Return
        End If
        RaiseEvent Login(Me, New LoginEventArgs(txtUserID.Text.Trim, txtPassword.Text))
    End Sub

    ''' <summary>The licence check: this stand-in has no licence to find, and always refuses.</summary>
    Public Function CheckLicenseStatus() As Boolean
        MsgBox("No licence for " & CheckLicenseForAppID & " was found on this workstation.", MsgBoxStyle.Critical, "Licence")
        Return False
    End Function
End Class

Public Class LoginEventArgs
    Inherits EventArgs

    Public ReadOnly UserID As String
    Public ReadOnly Password As String

    Public Sub New(ByVal UserID As String, ByVal Password As String)
        Me.UserID = UserID
        Me.Password = Password
    End Sub
End Class

Public Class OBVOTIXSessionTools
    Inherits UserControl

    ''' <summary>Raised when nothing was done for longer than the session time-out setting, in minutes.</summary>
    Public Event TimeOut(ByVal sender As Object, ByVal e As EventArgs)

    Private ReadOnly lblSession As New Label With {.Name = "lblSession", .Location = New Point(10, 10), .AutoSize = True}
    Private WithEvents tmrIdle As New Timer With {.Interval = 1000}
    Private SessionDatabase As Connection.Database

    Public Property PrintersEnabled As Boolean

    Public Sub New()
        Controls.Add(lblSession)
    End Sub

    Public Property Database As Connection.Database
        Get
            Return SessionDatabase
        End Get
        Set(ByVal value As Connection.Database)
            SessionDatabase = value
            tmrIdle.Enabled = value IsNot Nothing
            If value IsNot Nothing Then lblSession.Text = String.Format("User: {0}{3}System: {1}{3}Workstation: {2}", value.UserID, value.SystemName, value.WorkstationID, vbCrLf)
        End Set
    End Property

    Private Sub tmrIdle_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrIdle.Tick
        If DateTime.Now - LastAction.TimeOfLastAction > TimeSpan.FromMinutes(Registry.Read("Session", "TimeOut", 30)) Then
            tmrIdle.Stop()
            RaiseEvent TimeOut(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then tmrIdle.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>Closes the program's other open windows.</summary>
    Public Sub KillChildProcesses(ByVal Parent As Form)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Parent).ToList()
            frm.Close()
        Next
    End Sub
End Class

Public Class OBVOTIXSysInfo
    Inherits UserControl

    Private ReadOnly picLogo As New PictureBox With {.Dock = DockStyle.Top, .Height = 80, .SizeMode = PictureBoxSizeMode.CenterImage}
    Private ReadOnly lblInfo As New Label With {.Name = "lblInfo", .Dock = DockStyle.Fill, .Padding = New Padding(10)}

    Public Property Title As String
    Public Property Version As String
    Public Property ApplicationID As String
    Public Property Description As String

    Public Sub New()
        Controls.Add(lblInfo)
        Controls.Add(picLogo)
    End Sub

    Public Property Picture As Image
        Get
            Return picLogo.Image
        End Get
        Set(ByVal value As Image)
            picLogo.Image = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        lblInfo.Text = String.Join(vbCrLf & vbCrLf, {Title, "Version " & Version, "Application ID: " & ApplicationID, Description,
                                                   "System: " & Environment.OSVersion.ToString() & " on " & Environment.MachineName})
        MyBase.OnLoad(e)
    End Sub
End Class
