' Stand-in for a grid view's context menu (DevExpress.XtraGrid.Menu.GridViewMenu) with its sub-menus, and for
' DevExpress.Utils.SetOptions, which reads and sets a view's Boolean options by name.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Menu
    ''' <summary>A grid view's context menu.</summary>
    Public Class GridViewMenu
        Inherits DXPopupMenu
        Public Sub New(view As GridView)
            Me.View = view
        End Sub
        Public ReadOnly Property View As GridView
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    ''' <summary>A menu item that opens its own items.</summary>
    Public Class DXSubMenuItem
        Inherits DXPopupMenu
    End Class
End Namespace

Namespace DevExpress.Utils
    ''' <summary>Reads and sets an options object's Boolean properties (a view's OptionsView, OptionsBehavior, …) by name.</summary>
    Public Class SetOptions
        Public Shared Function GetOptionNames(options As Object) As ArrayList
            Dim names As New ArrayList
            For Each p In options.GetType().GetProperties()
                If p.PropertyType Is GetType(Boolean) AndAlso p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0 Then names.Add(p.Name)
            Next
            Return names
        End Function
        Public Shared Function OptionValueByString(name As String, options As Object) As Boolean
            Dim p = options.GetType().GetProperty(name)
            Return p IsNot Nothing AndAlso CBool(p.GetValue(options, Nothing))
        End Function
        Public Shared Sub SetOptionValueByString(name As String, options As Object, value As Boolean)
            Dim p = options.GetType().GetProperty(name)
            If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(options, value, Nothing)
        End Sub
    End Class
End Namespace
