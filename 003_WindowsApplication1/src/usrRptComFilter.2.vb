' A DevExpress user control that keeps report filter values (date range, option, result and other
' text) as strings behind public properties, so a host form can set and read them. When the user
' switches pages on the Tabmain tab control, the zero-based index of the new page is passed to
' display_scr.
Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private _pcRptFromDate As String
    Private _pcRptToDate As String
    Private _pcRptOption As String
    Private _pcResultData As String
    Private _pcRdtext As String
    Private _pcFileOtherdata As String

    Public Property pcResultData() As String
        Get
            Return Me._pcResultData
        End Get
        Set(ByVal value As String)
            Me._pcResultData = value
        End Set
    End Property
    Public Property pcFileOtherdata() As String
        Get
            Return Me._pcFileOtherdata
        End Get
        Set(ByVal value As String)
            Me._pcFileOtherdata = value
        End Set
    End Property
    Public Property pcRptFromDate() As String
        Get
            Return Me._pcRptFromDate
        End Get
        Set(ByVal value As String)
            Me._pcRptFromDate = value
        End Set
    End Property
    Public Property pcRptToDate() As String
        Get
            Return Me._pcRptToDate
        End Get
        Set(ByVal value As String)
            Me._pcRptToDate = value
        End Set
    End Property
    Public Property pcRptOption() As String
        Get
            Return Me._pcRptOption
        End Get
        Set(ByVal value As String)
            Me._pcRptOption = value
        End Set
    End Property
    ''' <summary>
    ''' Typed as Object so callers can assign any value. The setter converts it with CStr and stores
    ''' a String, which the getter returns as an Object.
    ''' </summary>
    Public Property pcRdtext() As Object
        Get
            Return Me._pcRdtext
        End Get
        Set(ByVal value As Object)
            Me._pcRdtext = CStr(value)
        End Set
    End Property

    Private Sub Tabmain_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles Tabmain.SelectedPageChanged
        ' SelectedTabPageIndex is zero-based, so the first page passes 0.
        display_scr(Tabmain.SelectedTabPageIndex)
    End Sub

End Class
