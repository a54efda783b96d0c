' The names that frmComRptLet's built pieces (.vb, .2, .3) call and that no file declares: its constructor, load and
' date checks came from other programs that named their globals, error handlers and string readers otherwise. Each is
' written from its callers with only what they call, and hands on to this program's own helper.
Partial Public Class frmComRptLet

    ''' <summary>Set by Exit before it closes the form.</summary>
    Private mblncancel As Boolean

    ''' <summary>The other program's service name, connection and file extensions that lesendoutputfill hands to
    ''' FillLookup; this program sets none of them.</summary>
    Private Rptser As String = ""
    Private Rnd3 As String = ""
    Private rscn As String = ""
    Private stringconnmdb As String = ""
    Private Ext As String() = {""}

    ''' <summary>The numbered strings lesendoutputfill and the date checks read: the hidden string table
    ''' (README, Hidden strings), which gives Nothing here.</summary>
    Private Shared Function URM(ByVal n As Integer) As String
        Return Global.Resources.StringResources.ReadString(n)
    End Function

    ''' <summary>The pieces' error handler: this program's.</summary>
    Private Sub lgSE(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    ''' <summary>The wait window ("Loading...") that New shows closes once the screen has loaded: nothing built closed
    ''' it, so it stayed over the screen, and over the menu after Exit.</summary>
    Private Sub frmComRptLet_LoadEnds(sender As Object, e As EventArgs) Handles MyBase.Load
        WaitForm.Instance(Nothing, Nothing) = False
    End Sub

    ''' <summary>Called by New where the designer's call stands: builds the form's controls, which New then sets.</summary>
    Private Sub setdropdown()
        InitializeComponent()
    End Sub

    ''' <summary>Load's fills of the other program's combo and account group boxes: this form has neither (its one
    ''' list, Send Output, is filled by lesendoutputfill), so they fill nothing.</summary>
    Private Sub comboboxFill()
    End Sub
    Private Sub Fill_Cmbaccgrp()
    End Sub

    ''' <summary>The other program's query names for New's Send Output list; no file holds their text.</summary>
    Private NotInheritable Class DBQUERY
        Public Const _FORMSCHEDULING As String = ""
    End Class

    ''' <summary>The other program's session globals and lookup binder that New calls.</summary>
    Private NotInheritable Class cGlobal
        ''' <summary>The other program's login type; this program logs in through its own connection, so never "SQL".</summary>
        Public Shared _USERLOGINDBT As String = ""
        Public Shared _SessionId As String = ""
        Public Shared _UnderlySQL As String = ""
        Public Shared _OrderByDesc As String = ""
        Public Shared _ItemNameEn As String() = {""}

        ''' <summary>Binds the look-up to the rows of its query on the signed-in connection; an empty query binds none.</summary>
        Public Shared Sub _GetRepositoryItemLookup(ByVal lookup As DevExpress.XtraEditors.LookUpEdit, ByVal sql As String, ByVal underly As String, ByVal orderBy As String, ByVal itemName As String, ByVal params As Object, ByVal loginType As String)
            If sql = "" Then Exit Sub
            Dim lcError As String = ""
            lookup.Properties.DataSource = LD_DataTable(sql, gcUserId, gcUserPass, gcDataString(0), lcError)
        End Sub

        Public Shared Sub _ErrMsg(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class

    ''' <summary>The other program's error module and its form flag, which Activated clears.</summary>
    Private NotInheritable Class GblMdlErrorHandling
        Public Shared gblnFormFlag As Boolean
        Public Shared Sub Showerror(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
End Class
