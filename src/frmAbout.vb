''' <summary>
''' About window whose menu items close the form, send email or open the support web page through
''' Contact, with a wait cursor shown during each call; loading titles the form from sysAbout.Title
''' and enables both contact items only when the Internet check succeeds.
''' </summary>
Public Class frmAbout

    Private Sub mnuAppFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuAppHelpEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppHelpEMail.Click
        Me.Cursor = Cursors.WaitCursor
        Contact.SendEMail()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuAppHelpOnlineSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppHelpOnlineSupport.Click
        Me.Cursor = Cursors.WaitCursor
        Contact.GotoWeb("http://www.goodinassociates.example")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "About " & Me.sysAbout.Title
        Me.mnuAppHelpEMail.Enabled = Internet.IsInternetAccessible("www.google.com")
        ' Each item runs its own check, so the two items can end up enabled differently.
        Me.mnuAppHelpOnlineSupport.Enabled = Internet.IsInternetAccessible("www.google.com")
    End Sub
End Class
