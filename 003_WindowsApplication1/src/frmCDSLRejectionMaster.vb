' Runs a rejection-code master form: it lists, shows, saves, deletes and looks up codes with a
' reason text, for CDSL or NSDL according to the current depository. Every query comes from
' mRejectionMast.getCDSLRejectionMaster, chosen by a sequence number: 1 fills the display list, 2
' shows records and the browse list, and 3 feeds the search dialog. Save and delete pack column
' assignments into an ArrayList for XMLFileDetailsCreationSQL, then reload the grid with
' GetAllData and CommonAfterOperation. Grid focus, Find and Browse all end in FindIndex with a
' WHERE clause on CDSLRejectionCode.
Option Compare Text
Imports CCMService.Authentication

Public Class frmCDSLRejectionMaster : Inherits FrmCDSLBase : Implements IZensatroOperation
    Implements IOperationRole
    ''' <summary>
    ''' Builds every query string this form runs; it is created with the form, so it already exists
    ''' when the constructors call OnInitialize.
    ''' </summary>
    Private mRejectionMast As New TORVEDOR.clsCDSLMasterdetails
    Dim moDpmstDAL As ClsCDSLRejectionMaster_Helper = Nothing
    Sub New()
        InitializeComponent()
        OnInitialize()
    End Sub
    Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        ' The depository is assigned before OnInitialize, so the menu link and display list set up
        ' there are built once it is known.
        AssignCurrentDp(pCurrentDp)
        OnInitialize()
    End Sub
    Public Sub OnInitialize() Implements IZensatroOperation.OnInitialize
        ' Links the menu bar to the main form's menu item, with the CDSL and NSDL items given to
        ' GetProperValue as the two choices.
        mnuBarAutomate.mnuParentFrm = CType(GetProperValue(Nothing, frmMain.MnuCDSLRejectioMaster, frmMain.mnuNSDLRejectionMast), DevExpress.XtraBars.BarButtonItem)
        FillDNFillDisplay()
        Me.Text = GetProperValue(Nothing, "[RejectionMaster]", "[RejectionMaster]")
        Me.MeReason.Enabled = False
    End Sub
    Public Overrides Sub GetAllData() Implements IZensatroOperation.GetAllData
        MyBase.GetAllData()
        Dim lcQry As String = GetDisplayQuery() 'Display Query...
    End Sub
#Region "Query Designing Region.."
    Public Overrides Sub FillDNFillDisplay()
        Dim lcstr As String = ""
        ' Sequence 1 with an empty code yields the list query, and CDSLRejectionCode is passed as
        ' the key column of that list.
        lcstr = mRejectionMast.getCDSLRejectionMaster(CDSLMaster, 1, "", MainFormObject.mDataBaseName)
        FillDNFillDisplay(lcstr, {"CDSLRejectionCode"}, Nothing, MainFormObject.mDataBaseName)
    End Sub
    ''' <summary>
    ''' Whatever lnQuerySeq holds, the query is built with sequence 2 and no code filter.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String Implements IZensatroOperation.GetDisplayQuery
        Dim lcstr As String = mRejectionMast.getCDSLRejectionMaster(CDSLMaster, 2, "", MainFormObject.mDataBaseName)
        Return lcstr
    End Function
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dr As DataRow = grVWAllData.GetFocusedDataRow()
        ' An empty grid has no focused row, so nothing is looked up.
        If dr Is Nothing Then Exit Sub
        Dim lcOwnerName As String = dr("CDSLRejectionCode").ToString()
        ' Quotes are doubled so the code stays one SQL literal: O'K becomes 'O''K'.
        Dim lcWhere = String.Format(" WHERE CDSLRejectionCode='{0}'", lcOwnerName.Replace("'", "''"))
        FindIndex(lcWhere, Nothing, True, True)
    End Sub
    ''' <summary>
    ''' LnStr is a row index into moDataTable and must be below its row count. If the table is
    ''' empty, the unfiltered display query runs and its first row is shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal LnStr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lcStrDpBank As String = "" + GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            Dim lcDpId As String = moDataTable.Rows(LnStr)("CDSLRejectionCode").ToString()
            lcStrDpBank = mRejectionMast.getCDSLRejectionMaster(CDSLMaster, 2, lcDpId, MainFormObject.mDataBaseName)
        End If
        Dim dt As New DataTable
        dt = MainFormObject.ExecuteDataTable(lcStrDpBank, MainFormObject.mDataBaseName)
        ' With no row returned, the code and reason boxes keep their previous values.
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If
        cTxtRejectionCode.Text = dt.Rows(0)("CDSLRejectionCode")
        MeReason.Text = dt.Rows(0)("Reason")
    End Sub
#End Region
#Region "Over Riding Discardable Method.."
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        cTxtRejectionCode.Focus()
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' The code is the record key, so it is locked during edit and only the reason can change.
        cTxtRejectionCode.Enabled = False
        MeReason.Focus()
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lcUpdStr As String = ""
        Dim collUpds As New ArrayList
        With collUpds
            .Add("")
            .Add(" CDSLMASTERTYPE=" + mCucat)
            .Add(" DisplayOrder=" & 2)
            .Add(" CDSLRejectionCode='" + cTxtRejectionCode.Text.Trim.Replace("'", "''"))
            .Add(" Reason='" + MeReason.Text.Trim.Replace("'", "''"))
        End With
        ' The returned string starts with a two-character status and the rest is the message. For
        ' example, "OKDeleted" shows "Deleted" and reloads the grid. Anything not starting with
        ' "OK" shows its message and leaves the form as it is.
        lcUpdStr = CStr(XMLFileDetailsCreationSQL("CDSLMasterdetails", collUpds, MainFormObject.mConnectionString, MainFormObject.mUserName, MainFormObject.CodeReader(0), 1))
        If lcUpdStr.Substring(0, 2) <> "OK" Then
            MainFormObject.ShowMessage(lcUpdStr.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            Exit Sub
        Else
            Dim lcResult As DialogResult = MainFormObject.ShowMessage(lcUpdStr.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            GetAllData()
            CommonAfterOperation(Nothing)
        End If
    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        ' Saving goes ahead only when the confirmation kept by mnuBarAutomate was answered Yes;
        ' otherwise nothing is written.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            Dim lcUpdStr As String = ""
            Dim collUpds As New ArrayList
            With collUpds
                .Add("")
                .Add(" CDSLMASTERTYPE=" + mCucat)
                .Add(" DisplayOrder=" & 2)
                .Add(" CDSLRejectionCode='" + cTxtRejectionCode.Text.Trim.Replace("'", "''"))
                .Add(" Reason='" + MeReason.Text.Trim.Replace("'", "''"))
            End With
            ' Same call and result format as in frmDelete: the first two characters say "OK" or
            ' not, and the rest is shown to the user.
            lcUpdStr = CStr(XMLFileDetailsCreationSQL("CDSLMasterdetails", collUpds, MainFormObject.mConnectionString, MainFormObject.mUserName, MainFormObject.CodeReader(0), 1))
            If lcUpdStr.Substring(0, 2) <> "OK" Then
                Dim lcResult As DialogResult = MainFormObject.ShowMessage(lcUpdStr.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                Exit Sub
            Else
                MainFormObject.ShowMessage(lcUpdStr.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                ' The grid is reloaded only after a successful save, so the new or changed code
                ' appears in the list.
                GetAllData()
                CommonAfterOperation(Nothing)
            End If
        End If
    End Sub
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        Dim lcFind As New frmCommonSearch
        Dim lcstr As String = ""
        ' Sequence 3 gives the search query shown by the common search dialog.
        lcstr = mRejectionMast.getCDSLRejectionMaster(CDSLMaster, 3, "", MainFormObject.mDataBaseName)
        ' For this one database the search query is decrypted first, and only the text before the
        ' first "where " is kept, so the dialog gets the query without its filter.
        If MainFormObject.mDataBaseName = "CDSLMM_ENC_245" Then
            lcstr = CCMService.Common.CommonCryptoEngine.DecryptSql(lcstr, "<SQL_DECRYPT_KEY>")
            Dim b As String() = Split(lcstr, "where ")
            lcstr = b(0).ToString()
        End If
        With lcFind
            .pcSearchFormCap = "Rejection Code "
            ' The column name appears twice, separated by a semicolon, as the dialog's field list.
            .SearchFiledsList = "CDSLRejectionCode;CDSLRejectionCode"
            .SearchSQL = lcstr
            .ShowDialog()
        End With
        ' An empty return string means no code was picked, and the current record stays.
        If lcFind.pcSearchRetString <> "" Then
            Dim lcWhere = String.Format(" WHERE CDSLRejectionCode='{0}'", lcFind.pcSearchRetString.Replace("'", "''"))
            FindIndex(lcWhere, Nothing, True, True)
        End If
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim lcBrowse As New FrmCommonBrowse
        Dim lcstr As String = ""
        lcstr = mRejectionMast.getCDSLRejectionMaster(CDSLMaster, 2, "", MainFormObject.mDataBaseName)
        Dim lcResult As DialogResult
        Dim LcarRetvalue() As String
        With lcBrowse
            .pcBrowFormCap = "Rejection Code "
            .pcBrowQuery = lcstr
            .Width = 380
            ' Several values can be picked and come back joined by "||". Only the first is used:
            ' "A01||A02" looks up A01.
            .mbmultivalue = True
            lcResult = .ShowDialog()
        End With
        LcarRetvalue = Split(lcBrowse.pcBrowRetString, "||")
        If lcBrowse.pcBrowRetString <> "" Then
            Dim lcWhere As String = String.Format(" WHERE CDSLRejectionCode='{0}'", LcarRetvalue(0).Replace("'", "''"))
            FindIndex(lcWhere, Nothing, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Refresh, Excel and Exit are required by the interface but do nothing in this form.
    ''' </summary>
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
#End Region
#Region "Form Role Object | And | User Rights Access"
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Dim lcUserRole As CCMRole = Nothing
        ' The permission set follows the depository. For any other depository value the role stays
        ' Nothing.
        If CurrentDp = CCMDPBase.Depository.CDSL Then
            lcUserRole = New CCMRole(AllConstants.clsCDSLConstants.PERMISSION_DESC_CDSL_REJECTIONMASTER, AllConstants.clsCDSLConstants.PERMISSION_GROUP_NAM_CDSL_MASTER_DETAILS, AllConstants.clsCDSLConstants.PERMISSION_HEADER_NAM_MASTER_DETAILS, Me)
        ElseIf CurrentDp = CCMDPBase.Depository.NSDL Then
            lcUserRole = New CCMRole(AllConstants.clsNSDLConstants.PERMISSION_DESC_NSDL_REJECTIONMASTE, AllConstants.clsNSDLConstants.PERMISSION_GROUP_NAM_NSDL_MASTER_DETAILS, AllConstants.clsNSDLConstants.PERMISSION_HEADER_NAM_MASTER_DETAILS, Me)
        End If
        Return lcUserRole
    End Function
#End Region
#Region " Common Function and event .."
    Private Sub cTxtRejectionCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtRejectionCode.KeyPress
        Try
            Dim obj As New clsValidate.CustomValidationRule
            ' Each key is checked against the mask type of the control that raised it, read
            ' through late binding on sender. A rejected key is cleared so it isn't typed.
            Dim _return As Boolean = obj.Validate(Me, e.KeyChar, CStr(sender.Mask.MaskType), "MyForm", False)
            If Not _return Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            ' Validation errors are passed to ExceptionFilters instead of escaping the key
            ' handler.
            MainFormObject.ExceptionFilters(ex, Me)
        End Try
    End Sub
    Private Sub MeReason_KeyDown(sender As Object, e As KeyEventArgs) Handles MeReason.KeyDown
    End Sub
    ''' <summary>
    ''' Applies the same key validation to the reason box through its Properties.KeyPress event.
    ''' </summary>
    Private Sub MeReason_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MeReason.Properties.KeyPress
        Try
            Dim obj As New clsValidate.CustomValidationRule
            Dim _return As Boolean = obj.Validate(Me, e.KeyChar, CStr(sender.Mask.MaskType), "MyForm", False)
            If Not _return Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            MainFormObject.ExceptionFilters(ex, Me)
        End Try
    End Sub
#End Region
End Class
