' Shows one client's commodity details: the client's account record and a grid with Commodity and
' Active columns. Load builds the toolbar, hides BTNEDIT, sets up the grid and lookups, then shows
' the first client code read from ldc_photosign_map. F10 opens a quick-search dialog whose chosen
' client is shown through Dispalycomdata. Escape in New or EDIT mode asks before calling
' btnCancel_Click. Each query is built as text; when mOnLine is "Y" it gets "DEBUG " plus a random
' job id appended and goes through CommonCryptoEngine.EncryptSql before dbaseAccess runs it.
' Option Compare Text makes string checks such as mLdDelMode = "New Mode" and item.Caption =
' "BTNEDIT" case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Imports CCMService.Common
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client

Imports ColumnView = DevExpress.XtraGrid.Views.Base.ColumnView

Partial Public Class frmCommodityDetMod
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mLDtool As LDToolBar
    Dim mLd As LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode text; only "New Mode" and "EDIT Mode" count as unsaved editing for
    ''' the Escape and F10 keys.
    ''' </summary>
    Dim mLdDelMode As String
    ''' <summary>
    ''' Client code now on screen; Load sets it from ldc_photosign_map, and Dispalycomdata sets it
    ''' only after its query returns a row.
    ''' </summary>
    Dim mSelectedclcode As String
    ''' <summary>
    ''' Shared SQL text buffer, cleared before each build in Load and in leAcType_HandleCreated.
    ''' </summary>
    Dim cded As String
    Dim mErrMsg As String
    Dim ds5 As DataTable
    ''' <summary>
    ''' Parsed from the locno column by Dispalycomdata.
    ''' </summary>
    Private mlocno As Integer
    Friend repoGridLookupEdit As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Editor for the Active grid column; Load adds Yes with value "Y" and image 0, and No with
    ''' value "N" and image 1.
    ''' </summary>
    Friend repoImageCombo As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox

    Private Sub frmCommodityDetMod_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Outside the two editing modes Escape does nothing, so no confirmation appears when
            ' there is nothing to discard.
            If mLdDelMode = "New Mode" Or mLdDelMode = "EDIT Mode" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to discard the changes?", "Confirm - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Call btnCancel_Click()
                End If
            End If
        ElseIf e.KeyCode = Keys.F10 Then
            ' Quick search is blocked while editing, so the shown client isn't replaced over
            ' unsaved input.
            If mLdDelMode = "New Mode" Or mLdDelMode = "EDIT Mode" Then
                Exit Sub
            End If
            ' Passes the current mode to the search form through the shared mQuickSearchData
            ' value.
            mQuickSearchData = mLdDelMode
            Dim QuickSearchcommodity As New frmQuickSearch
            QuickSearchcommodity.SendToBack()
            QuickSearchcommodity.mcloption = "QUICKCOMEDIT"
            QuickSearchcommodity.MdiParent = Nothing
            QuickSearchcommodity.StartPosition = FormStartPosition.Manual
            ' The dialog's corner goes at half this form's size; an 800 x 600 form places it at
            ' (400, 300).
            Dim x As Integer = CInt(Me.Width / 2)
            Dim y As Integer = CInt(Me.Height / 2)
            QuickSearchcommodity.Location = New System.Drawing.Point(x, y)
            QuickSearchcommodity.ShowDialog(Me)
            ' An empty mccomclno means nothing was chosen; the display call itself uses
            ' mcclientcode.
            If QuickSearchcommodity.mccomclno = "" Then Exit Sub
            Call Dispalycomdata(QuickSearchcommodity.mcclientcode)
        End If
    End Sub

    Private Sub frmCommodityDetMod_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The title-bar close button is disabled, so the form is left through the toolbar.
        Call mLd.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = imgBankMaster
            '*****************************************************************************************************
            'Tools bar call
            '****************************************************************************************************
            Dim tmStrArrr As ArrayList = New ArrayList
            Dim tmStrArr As String = ""
            With tmStrArrr
                .Add("BTNADD")
                .Add("BTNEDIT")
                .Add("BTNDEL")
                .Add("BTNSAVE")
                .Add("BTNCANCEL")
                .Add("BTNEXIT")
            End With
            ' Builds the toolbar from the caption list. The loop after it hides BTNEDIT and copies
            ' each caption into Tag.
            Call mLDtool.LD_ToolBar(Me, brMainMenu, Bar5, tmStrArrr)
            Call mLd.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                If item.Caption = "BTNEDIT" Then
                    item.Visible = False
                Else
                    item.Visible = True
                End If
                item.Tag = item.Caption
            Next
            repoImageCombo.Items.AddRange(New Object() {New ImageComboBoxItem("Yes", "Y", 0), New ImageComboBoxItem("No", "N", 1)})
            ' Grid columns are set up before the lookup data and the client record are loaded.
            Call LODLDC_IODetCR()
            Call LoadLookupData()
            cded = ""
            cded = cded & "select clientcode from ldc_photosign_map"
            If mOnLine = "Y" Then
                mJobSid = CStr(Rnd())
                ' Appended straight after the SQL with no space, giving text like "select
                ' clientcode from ldc_photosign_mapDEBUG 0.7055475" before encryption.
                cded = cded & "DEBUG " & mJobSid
                Logger.WriteLog(LogCategory.Debug, "Encrypted String: " & cded)
                cded = CommonCryptoEngine.EncryptSql(cded, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Decrypted String: " & cded)
            End If
            ds5 = dbaseAccess(cded, mCustomerCode, mCentralDB, mUserName(0), tmStrArr, mOnLine)
            ' Only the first row is used; the query has no ORDER BY, so which client comes first
            ' is not fixed.
            If ds5.Rows.Count > 0 Then
                mSelectedclcode = ds5.Rows(0)("clientcode").ToString.Trim
                ' The client is shown only when SAOnlineEdit(16) is not "SERVER OFFLINE";
                ' otherwise the form opens empty.
                If SAOnlineEdit(16) <> "SERVER OFFLINE" Then
                    Call Dispalycomdata(mSelectedclcode)
                End If
            End If
            ' The shared wait form is hidden here and again in Catch, so an error never leaves it
            ' showing.
            WaitForm.Instance.Visible = False
            Call ResetLoadState()
            ' The grid stays read-only after loading.
            grvwldcommoditydet.OptionsBehavior.Editable = False
            btnTransmitInLD.Enabled = True

        Catch ex As Exception
            WaitForm.Instance.Visible = False
            DisplayError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reads at most one ldc_io row for client code mr and copies it into the header controls, then
    ''' locks the code, name and account type fields.
    ''' </summary>
    Private Sub Dispalycomdata(ByVal mr As String)
        Dim CMD As String = ""
        Dim cSql As String = ""
        Dim Dt6 As New DataTable
        Try
            cSql = ""
            cSql = cSql & "select "
            cSql = cSql & "l.clientcode,"
            cSql = cSql & "l.clientname,"
            cSql = cSql & "l.locno,"
            cSql = cSql & "l.Calcategorytype,"
            cSql = cSql & "l.Calsubcatid,"
            cSql = cSql & "l.Calcommoditycatid,"
            cSql = cSql & "l.ldstatuscode,"
            cSql = cSql & "l.bprcode,"
            cSql = cSql & "l.bprname,"
            cSql = cSql & "l.actype"
            cSql = cSql & " from ldc_io l "
            ' Single quotes are doubled, so O'Neil becomes 'O''Neil' and stays inside the literal.
            cSql = cSql & " where l.clientcode='" & Replace(mr, "'", "''") & "'"
            ' Oracle's rownum limits the result to one row.
            cSql = cSql & " and rownum <= 1"
            If mOnLine = "Y" Then
                mJobSid = CStr(Rnd())
                cSql = cSql & "DEBUG " & mJobSid
                Logger.WriteLog(LogCategory.Debug, "Encrypted String: " & cSql)
                cSql = CommonCryptoEngine.EncryptSql(cSql, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Decrypted String: " & cSql)
            End If
            Dt6 = dbaseAccess(cSql, mCustomerCode, mCentralDB, mUserName(0), CMD, mOnLine)
            ' When no row matches, every field and mSelectedclcode stay unchanged.
            If Dt6.Rows.Count > 0 Then

                mSelectedclcode = mr
                ' A null locno becomes "" and CInt throws. The Catch then shows the error with
                ' mSelectedclcode already changed but no field filled.
                mlocno = CInt(Dt6.Rows(0)("locno").ToString)
                mAcTypeCode = CLng(Dt6.Rows(0)("actype"))
                ctxtclientcode.Text = Dt6.Rows(0)("clientcode").ToString
                ctxtClientName.Text = Dt6.Rows(0)("clientname").ToString
                ' The raw actype value matches the lookup's ValueMember cdeseq, so the lookup
                ' shows the matching cde_loc_name.
                leAcType.EditValue = Dt6.Rows(0)("actype")
                lelduccclientSubcategory.EditValue = Dt6.Rows(0)("Calsubcatid").ToString.Trim
                lelduccclientcategory.EditValue = Dt6.Rows(0)("Calcategorytype").ToString.Trim
                leldcommoditycategory.EditValue = Dt6.Rows(0)("Calcommoditycatid").ToString.Trim
                cTxtLdStatus.Text = Trim(Dt6.Rows(0)("ldstatuscode").ToString)
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False
                ctxtLdCode.Text = Trim(Dt6.Rows(0)("bprcode").ToString)
                DisplayUserDetails()
            End If
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try

    End Sub

    Private Sub leAcType_HandleCreated(sender As Object, e As EventArgs) Handles leAcType.HandleCreated
        Try

            ' The list is loaded only once; if the handle is created again, the existing
            ' DataSource stops a second query.
            If leAcType.Properties.DataSource Is Nothing Then
                cded = ""
                cded = cded & "select cde_loc_name,cdeseq from ldm_accounttype "
                If mOnLine = "Y" Then
                    mJobSid = CStr(Rnd())
                    cded = cded & "DEBUG " & mJobSid
                    Logger.WriteLog(LogCategory.Debug, "Encrypted String: " & cded)
                    cded = CommonCryptoEngine.EncryptSql(cded, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, "Decrypted String: " & cded)
                End If

                With leAcType.Properties
                    .DataSource = dbaseAccess(cded, mCustomerCode, mCentralDB, mUserName(0), mErrMsg, mOnLine).DefaultView
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .SearchMode = SearchMode.AutoComplete

                    .Columns.Add(New LookUpColumnInfo("cde_loc_name", 20, "Address Name"))
                    .Columns.Add(New LookUpColumnInfo("cdeseq", 10, "Clc"))
                    .DisplayMember = "cde_loc_name"
                    .ValueMember = "cdeseq"
                    ' cdeseq is only the stored value; the popup shows just the name.
                    .Columns("cdeseq").Visible = False
                    .ShowPopupShadow = False
                End With

            End If

        Catch ex As Exception
            DisplayError(ex, Me)
        End Try


    End Sub

    Friend Sub LODLDC_IODetCR()
        Dim cSql As String = ""
        ' This local hides the form field of the same name, so this method never changes the shown
        ' client code.
        Dim mSelectedclcode As String = ""
        Dim dt As DataTable = Nothing
        Try
            ' Must run before column 2 is given repoGridLookupEdit.
            Call SetRepoGridLookupEdit("leldcclientcodename")
            With grvwldcommoditydet
                ' Columns are set by position, so the grid needs at least four columns in the
                ' order code, name, commodity, active.
                .Columns(0).Caption = "Code"
                .Columns(0).Width = 75
                .Columns(0).OptionsColumn.AllowEdit = False
                .Columns(1).Caption = "Name"
                .Columns(1).Width = 150
                .Columns(1).OptionsColumn.AllowEdit = False
                .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(2).Caption = "Commodity"
                .Columns(2).Width = 150
                .Columns(2).ColumnEdit = repoGridLookupEdit
                .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(3).Caption = "Active"
                .Columns(3).Width = 50
                .Columns(3).ColumnEdit = repoImageCombo
                .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .BestFitColumns()
                .OptionsView.ColumnAutoWidth = True
            End With

        Catch ex As Exception
            ' Errors here are reported with no owner form, unlike the other handlers that pass Me.
            DisplayError(ex, Nothing)
        End Try
    End Sub
End Class
