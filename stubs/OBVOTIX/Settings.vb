' Stand-in for the maker's OBVOTIX framework: the updater and the report and grid preferences,
' each kept in the registry.
Imports System.Runtime.CompilerServices

Public Class Updater
    Public Shared Sub ChangeSettings()
        Dim Folder As String = InputBox("Folder that holds the program's updates:", "Updater Settings", Registry.Read("Updater", "Folder", "")).Trim
        If Folder <> "" Then Registry.Write("Updater", "Folder", Folder)
    End Sub

    ''' <summary>Installs the update folder's files over the running program's when the folder's program is newer.</summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Shared Sub Update(ByVal Folder As String, ByVal ExeName As String, ByVal Caption As String, ByVal Confirm As Boolean, ByVal Silent As Boolean, ByVal Force As Boolean, ByVal Restart As Boolean)
        Dim Program As Reflection.Assembly = Reflection.Assembly.GetCallingAssembly()
        If Folder Is Nothing Then Folder = Registry.Read("Updater", "Folder", "")
        If ExeName Is Nothing Then ExeName = Path.GetFileName(Program.Location)
        If Caption Is Nothing Then Caption = "Update"
        Dim Candidate As String = Path.Combine(Folder, ExeName)
        If Folder = "" Then
            MsgBox("No update folder is set: see Technical > Other > Updater Settings.", MsgBoxStyle.Exclamation, Caption)
        ElseIf Not File.Exists(Candidate) Then
            MsgBox("There is no " & Candidate & ".", MsgBoxStyle.Exclamation, Caption)
        ElseIf Reflection.AssemblyName.GetAssemblyName(Candidate).Version <= Program.GetName().Version Then
            MsgBox("The program is up to date.", MsgBoxStyle.Information, Caption)
        ElseIf Not Confirm OrElse MsgBox("A newer version is in " & Folder & ". Install it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Caption) = MsgBoxResult.Yes Then
            For Each Source As String In Directory.GetFiles(Folder)
                Dim Target As String = Path.Combine(Path.GetDirectoryName(Program.Location), Path.GetFileName(Source))
                ' A new file, not the running one written over.
                File.Delete(Target)
                File.Copy(Source, Target)
            Next
            MsgBox("The update is installed. Restart the program to use it.", MsgBoxStyle.Information, Caption)
        End If
    End Sub
End Class

Namespace Technical
    Public Class HTMLReportPref
        Public Shared ReadOnly Property ReportFont As Font
            Get
                Return New Font(CStr(Registry.Read("HTMLReport", "FontName", "Arial")), Single.Parse(Registry.Read("HTMLReport", "FontSize", "10"), Globalization.CultureInfo.InvariantCulture))
            End Get
        End Property

        Public Shared Sub Edit()
            Using Dialog As New FontDialog With {.Font = ReportFont}
                If Dialog.ShowDialog() = DialogResult.OK Then
                    Registry.Write("HTMLReport", "FontName", Dialog.Font.Name)
                    Registry.Write("HTMLReport", "FontSize", Dialog.Font.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture))
                End If
            End Using
        End Sub
    End Class

    Public Class GridColors
        Public Shared ReadOnly Property AlternateRowColor As Color
            Get
                Return Color.FromArgb(Registry.Read("Grid", "AlternateRowColor", Color.AliceBlue.ToArgb()))
            End Get
        End Property

        Public Shared Sub Edit()
            Using Dialog As New ColorDialog With {.Color = AlternateRowColor}
                If Dialog.ShowDialog() = DialogResult.OK Then Registry.Write("Grid", "AlternateRowColor", Dialog.Color.ToArgb())
            End Using
        End Sub
    End Class
End Namespace
