' Fills the father/spouse flag and prefix dropdowns on FrmKRADetails the first time each control's
' window handle is created. Each handler asks ObjClsMasterLookup for query text and runs it
' through Funload_data. It binds the resulting rows as the dropdown's data source, then sets the
' columns and the members used for value and display. The controls are reached through late-bound
' Object calls, so a property name that is wrong fails only when the code runs.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraSpellChecker.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports System.Drawing.Color
Imports System.ServiceModel
Imports CCMService
Imports CCMService.Entity
Imports CCMService.Authentication

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Builds the query text for all three handlers, so it must be assigned before any lookup
    ''' control gets its handle.
    ''' </summary>
    Dim ObjClsMasterLookup As clsMasterLookup


    ''' <summary>
    ''' One handler serves three flag lookups, and sender tells it which control to fill.
    ''' </summary>
    Private Sub leshFatherSpouseFlag_HandleCreated(sender As Object, e As EventArgs) Handles leshFatherSpouseFlag.HandleCreated, lethFatherSpouseFlag.HandleCreated, leckgurFatherSpouseFlag.HandleCreated
        Dim strQry As String = ""
        Dim strMst As String = ""
        Try
            Dim Ctl As Object
            Ctl = sender
            ' A handle can be created more than once for the same control, so this check keeps
            ' rows and columns from loading twice. If Funload_data throws, DataSource stays
            ' Nothing and the next handle creation tries again.
            If Ctl.Properties.DataSource Is Nothing Then

                ' The second argument picks the list: this handler passes 1 for flags and the
                ' prefix handlers pass 2.
                strQry = ObjClsMasterLookup.getFatherspouseflag(GCommanCls.CompIDVbl, 1, xSession)

                Ctl.Properties.DataSource = Funload_data(strQry, GCommanCls.ConnStr, GCommanCls.DbType, GCommanCls.DbNames(0), strMst, xSession).DefaultView
                ' The order of the columns matters, because the line that hides a column refers to
                ' it by index.
                Ctl.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FATHERSPOUSEFLAG_NAME", 10, "Name"))
                Ctl.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FATHERSPOUSEFLAG", 10, "Code"))

                ' The name is shown to the user, while the code is the value that is stored.
                Ctl.Properties.DisplayMember = "FATHERSPOUSEFLAG_NAME"
                Ctl.Properties.ValueMember = "FATHERSPOUSEFLAG"
                Ctl.Properties.ShowHeader = False
                Ctl.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Index 1 is the code column added second above; hiding it leaves only Name in the
                ' dropdown, matching what the edit box shows.
                Ctl.Properties.Columns(1).Visible = False
            End If
            Ctl = Nothing
        Catch ex As Exception
            ' Errors are shown to the user rather than raised, so the control may end up empty or
            ' partly set up.
            GCommanCls.ELMessageBox(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the three prefix lookups with the same steps, using a single Prefix column.
    ''' </summary>
    Private Sub leshFatherSpousePrefix_HandleCreated(sender As Object, e As EventArgs) Handles leshFatherSpousePrefix.HandleCreated, lethFatherSpousePrefix.HandleCreated, leckgurFatherSpousePrefix.HandleCreated
        Dim strQry As String = ""
        Dim strMst As String = ""
        Try
            Dim Ctl As Object
            Ctl = sender
            If Ctl.Properties.DataSource Is Nothing Then

                strQry = ObjClsMasterLookup.getFatherspouseflag(GCommanCls.CompIDVbl, 2, xSession)

                Ctl.Properties.DataSource = Funload_data(strQry, GCommanCls.ConnStr, GCommanCls.DbType, GCommanCls.DbNames(0), strMst, xSession).DefaultView
                Ctl.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FATHERSPOUSEPREFIX", 10, "Prefix"))

                ' The prefix is both the stored value and the displayed text. DisableTextEditor
                ' means the user can only pick from the list and cannot type.
                Ctl.Properties.ValueMember = "FATHERSPOUSEPREFIX"
                Ctl.Properties.DisplayMember = "FATHERSPOUSEPREFIX"
                Ctl.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                Ctl.Properties.ShowHeader = False
                Ctl.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
            Ctl = Nothing
        Catch ex As Exception
            GCommanCls.ELMessageBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler. It
    ''' matches the handler above except that the column caption reads Code.
    ''' </summary>
    Private Sub leshFatherSpousePrefix_HandleCreated_1(sender As Object, e As EventArgs)
        Dim strQry As String = ""
        Dim strMst As String = ""
        Try
            Dim Ctl As Object
            Ctl = sender
            If Ctl.Properties.DataSource Is Nothing Then

                strQry = ObjClsMasterLookup.getFatherspouseflag(GCommanCls.CompIDVbl, 2, xSession)

                Ctl.Properties.DataSource = Funload_data(strQry, GCommanCls.ConnStr, GCommanCls.DbType, GCommanCls.DbNames(0), strMst, xSession).DefaultView
                Ctl.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FATHERSPOUSEPREFIX", 10, "Code"))

                Ctl.Properties.ValueMember = "FATHERSPOUSEPREFIX"
                Ctl.Properties.DisplayMember = "FATHERSPOUSEPREFIX"
                Ctl.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                Ctl.Properties.ShowHeader = False
                Ctl.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
            ' Clearing Ctl only drops this local reference; the control keeps its data source.
            Ctl = Nothing
        Catch ex As Exception
            GCommanCls.ELMessageBox(ex, Nothing)
        End Try
    End Sub

End Class
