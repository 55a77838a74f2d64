' Stand-in for the maker's OBVOTIX framework: its window, menu and program helpers.
Imports System.Runtime.CompilerServices

Public Module FormFunctions
    ''' <summary>Puts the form where, and as large as, SaveScreenPos last kept it, pulled back onto the screen.</summary>
    Public Sub CheckScreenPos(ByVal frm As Form, ByVal CenterOnScreen As Boolean, ByVal Maximize As Boolean, ByVal RestoreLocation As Boolean, ByVal RestoreSize As Boolean)
        Dim Section As String = "Forms\" & frm.Name
        Dim Area As Rectangle = Screen.FromControl(frm).WorkingArea
        If CenterOnScreen Then frm.Location = New Point(Area.X + (Area.Width - frm.Width) \ 2, Area.Y + (Area.Height - frm.Height) \ 2)
        If RestoreSize Then frm.Size = New Size(Registry.Read(Section, "Width", frm.Width), Registry.Read(Section, "Height", frm.Height))
        If RestoreLocation Then frm.Location = New Point(Registry.Read(Section, "Left", frm.Left), Registry.Read(Section, "Top", frm.Top))
        frm.Location = New Point(Math.Max(Area.Left, Math.Min(frm.Left, Area.Right - frm.Width)), Math.Max(Area.Top, Math.Min(frm.Top, Area.Bottom - frm.Height)))
        If Maximize Then frm.WindowState = FormWindowState.Maximized
    End Sub

    Public Sub SaveScreenPos(ByVal frm As Form)
        Dim Section As String = "Forms\" & frm.Name
        Dim Bounds As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
        Registry.Write(Section, "Left", Bounds.Left)
        Registry.Write(Section, "Top", Bounds.Top)
        Registry.Write(Section, "Width", Bounds.Width)
        Registry.Write(Section, "Height", Bounds.Height)
    End Sub

    Public Function InIDE() As Boolean
        Return Debugger.IsAttached
    End Function

    ''' <summary>The number of windows this process has open, the one given among them.</summary>
    Public Function GetProcessCount(ByVal hWnd As IntPtr) As Integer
        Return Application.OpenForms.Cast(Of Form).Count(Function(frm) frm.Visible OrElse frm.Handle = hWnd)
    End Function
End Module

Public Class ContextMenuFunctions
    ''' <summary>Gives the target a copy of each of the source's items; clicking a copy clicks the original.</summary>
    Public Shared Sub CloneDropDownItems(ByVal Source As ToolStripDropDownItem, ByVal Target As ToolStripDropDownItem)
        For Each Item As ToolStripItem In Source.DropDownItems
            Dim Original As ToolStripItem = Item
            Target.DropDownItems.Add(Item.Text, Item.Image, Sub() Original.PerformClick())
        Next
    End Sub
End Class

''' <summary>Gives ParentForm the ContextMenuStrip that the designer made beside this component.</summary>
Public Class OBVOTIXMenuManagement
    Inherits System.ComponentModel.Component
    Implements System.ComponentModel.ISupportInitialize

    Public Property ParentForm As Form

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Container.Add(Me)
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        ' Mono's ContextMenuStrip(IContainer) does not join the container, so the menu is looked
        ' for among the form's own fields, where the designer keeps every component it made.
        For Each Field As Reflection.FieldInfo In ParentForm.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If Field.FieldType Is GetType(ContextMenuStrip) Then ParentForm.ContextMenuStrip = Field.GetValue(ParentForm)
        Next
    End Sub
End Class

Public Class LastAction
    Friend Shared TimeOfLastAction As DateTime = DateTime.Now

    Public Shared Sub SaveTimeOfLastAction()
        TimeOfLastAction = DateTime.Now
    End Sub
End Class

Namespace App
    ''' <summary>The title and version of the running program, read from the assembly that asks.</summary>
    Public Class App
        Public Shared ReadOnly Property Title As String
            <MethodImpl(MethodImplOptions.NoInlining)>
            Get
                Return CType(Attribute.GetCustomAttribute(Reflection.Assembly.GetCallingAssembly(), GetType(Reflection.AssemblyTitleAttribute)), Reflection.AssemblyTitleAttribute).Title
            End Get
        End Property

        Public Shared ReadOnly Property InstalledVersionString As String
            <MethodImpl(MethodImplOptions.NoInlining)>
            Get
                Return Reflection.Assembly.GetCallingAssembly().GetName().Version.ToString()
            End Get
        End Property
    End Class
End Namespace
