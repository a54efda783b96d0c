' Drives the claim monitoring report form. On load it sets up the toolbar and fills the sort-order
' lookup, then binds three grids to tables read through CallDbCon.GetQuery. When the client code
' is "LD", each query string gets a fresh random token after a pipe and is encrypted before it is
' sent. Toolbar clicks are routed by item name to the save, print, execute, export and close
' handlers. Option Compare Text makes every string comparison here case-insensitive, including the
' "LD" checks and the menu item names.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports CCMService.Authentication
Imports CCMService.Common

Partial Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Each table is kept as a field, and its grid is bound to the table's DefaultView.
    ''' </summary>
    Dim data_dtLdbackrpt As DataTable
    Dim data_dtCDSL As DataTable
    Dim data_dtNSDL As DataTable
    Dim toolbar_menu As LDToolBar
    ''' <summary>
    ''' Set only after the user confirms Close from the menu. While it is False, FormClosing cancels
    ''' every close, so the menu is the only way out.
    ''' </summary>
    Private p_Canclose As Boolean


    Private Sub frmComRptClmast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim arrfrmDet As New ArrayList
        Dim sqlstr As String = ""
        Dim Strout As String = ""
        Dim chktext As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Dim chksel As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Dim rdgnol As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Try

            Me.Top = 0
            Me.Left = 0

            ' The entries are handed to LD_ToolBar in this order, and ArrayList.Add returns their
            ' indexes 0 to 4.
            Dim intITemID As Integer = arrfrmDet.Add(TryCast("17321", String))
            Dim intFormName As Integer = arrfrmDet.Add(TryCast("frmComRptClmast", String))
            Dim intFormDescption As Integer = arrfrmDet.Add(TryCast("frmComRptClmast", String))
            arrfrmDet.Add(TryCast("CP", String))
            Dim intFormDetDescption As Integer = arrfrmDet.Add(TryCast("Claim Monitoring Report", String))

            toolbar_menu = New LDToolBar
            toolbar_menu.LD_ToolBar(Me, brMainMenu, Bar1, arrfrmDet)

            ' Space closes the sort-order popup.
            leSortOrder.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            ' Both ends of the range start at today's date, so the default range covers a single
            ' day.
            DDPFrom.DateTime = System.DateTime.Today
            DDPTo.DateTime = System.DateTime.Today

            sqlstr = ""

            sqlstr = sqlstr + clsTable.tbl_Clmast
            ' This wrapping is repeated before each query below. Every pass overwrites the shared
            ' gCtype, so afterwards it holds the token of the last query sent.
            If gClientCode = "LD" Then

                gCtype = NewQueryToken()
                sqlstr = sqlstr + "|" + gCtype
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr : " + sqlstr)
                sqlstr = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlstr, SQLType.Query)
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr(E) : " + sqlstr)
            End If
            ' The string returned here is passed as Strout to all three GetQuery calls that
            ' follow.
            Strout = LoadSortedList(leSortOrder, sqlstr, gMConnStr, gMDbType, gMChannel(0), , gClientCode)
            leSortOrder.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            leSortOrder.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
            leSortOrder.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Sort Name", 100, "Sort Order"))
            Dim ColName As Integer = leSortOrder.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Sort Code", 100, "Sort Code"))
            ' Column 1 is Sort Code, so the user sees sort names while the lookup's value is the
            ' code.
            leSortOrder.Properties.Columns(1).Visible = False
            leSortOrder.Properties.DisplayMember = "Sort Name"
            leSortOrder.Properties.ValueMember = "Sort Code"
            ' Selects the first sort entry by default.
            leSortOrder.ItemIndex = 0
            leSortOrder.Enabled = True


            sqlstr = "select" & gMCONKEY(16) & clsTable.tbl_Ldbackrpt

            If gClientCode = "LD" Then

                gCtype = NewQueryToken()
                sqlstr = sqlstr + "|" + gCtype
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr : " + sqlstr)
                sqlstr = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlstr, SQLType.Query)
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr(E) : " + sqlstr)
            End If

            data_dtLdbackrpt = CallDbCon.GetQuery(sqlstr, gMConnStr, gMDbType, gMChannel(0), Strout, gClientCode)
            grconLdback.DataSource = data_dtLdbackrpt.DefaultView
            sqlstr = "select" & gMCONKEY(16) & clsTable.tbl_CDSLreq
            If gClientCode = "LD" Then

                gCtype = NewQueryToken()
                sqlstr = sqlstr + "|" + gCtype
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr : " + sqlstr)
                sqlstr = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlstr, SQLType.Query)
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr(E) : " + sqlstr)
            End If

            data_dtCDSL = CallDbCon.GetQuery(sqlstr, gMConnStr, gMDbType, gMChannel(0), Strout, gClientCode)
            grConCDSL.DataSource = data_dtCDSL.DefaultView

            sqlstr = "select" & gMCONKEY(16) & clsTable.tbl_NSDLreq
            If gClientCode = "LD" Then

                gCtype = NewQueryToken()
                sqlstr = sqlstr + "|" + gCtype
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr : " + sqlstr)
                sqlstr = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlstr, SQLType.Query)
                CCMService.Common.Logger.WriteLog(LogCategory.AppText, "sqlstr(E) : " + sqlstr)
            End If

            data_dtNSDL = CallDbCon.GetQuery(sqlstr, gMConnStr, gMDbType, gMChannel(0), Strout, gClientCode)
            grConNSDL.DataSource = data_dtNSDL.DefaultView
            ' Runs only after all three grids have data sources.
            SetGridLayout()

        Catch ex As Exception
            ' If any step fails, the rest of the load is skipped, and the grids after the failing
            ' query stay unbound.
            ExceptionPublisher(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Draws 4 random bytes and reads them as a UInt32. It keeps the top 24 bits by shifting right
    ''' 8, then divides by 2^24, giving a value in [0, 1).
    ''' </summary>
    Private Shared Function NewQueryToken() As String
        Dim tokenBytes(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(tokenBytes)
        End Using
        ' Example: if the UInt32 is 0x80000000, the shift gives 8388608, and 8388608 / 16777216 =
        ' 0.5, which returns "0.5".
        Return CStr(CSng((BitConverter.ToUInt32(tokenBytes, 0) >> 8) / 16777216.0))
    End Function

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' An item name that matches none of these branches does nothing.
            If e.Item.Name = "mnuSave" Then
                SaveData()
            ElseIf e.Item.Name = "mnuPrint" Then
                printData()
            ElseIf e.Item.Name = "mnuExecute" Then
                FillData()
            ElseIf e.Item.Name = "mnuClose" Then
                ' Answering No leaves p_Canclose unchanged, so the form stays open.
                If XtraMessageBox.Show("Do you want to close this window?", "Close Window - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    p_Canclose = True
                    ' The main form's menu items are re-enabled before this form closes.
                    My.Forms.frmMain.mnucompparameter.Enabled = True
                    My.Forms.frmMain.mnCompany.Enabled = True
                    My.Forms.frmMain.mnumandatory.Enabled = True
                    My.Forms.frmMain.mnuResetDisplay.Enabled = True
                    My.Forms.frmMain.mnurptClmast.Enabled = True
                    Me.Close()
                End If
            ElseIf e.Item.Name = "mnuExport" Then
                Call ExportData()
            End If
        Catch ex As Exception
            ExceptionPublisher(ex, Me)
        End Try
    End Sub

    Private Sub frmComRptClmast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that did not come through the confirmed menu path is cancelled.
        If p_Canclose = False Then
            e.Cancel = True
        End If

    End Sub

End Class
