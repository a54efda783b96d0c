' Loads, shows, searches and deletes debarred-entity master records for whichever depository is
' current (CDSL or NSDL), picking the matching query helper, stored procedure and captions at each
' step. DisplayRecord fills the edit controls and grid from the display query. Browse and find
' both end by passing a DebarredEntNo filter to FindIndex. The operations share the mode string
' mCucat, and on CDSL DisplayRecord stores moDebarredCode, which frmDelete later sends, so a
' record must be displayed before it is deleted. Option Compare Text makes every string "=" and
' "<>" here case-insensitive.
Option Compare Text
Imports CCMService.Entity

Partial Public Class FrmCDSLDebarredEntityMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IFormOperation, IOperationRole

#Region "DisplayRecord"
    ''' <summary>
    ''' LnStr is the index of the row to show in the display query's result and must be below that
    ''' table's row count. pFirmNo and EntityName only adjust the grid focus and the name box.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal LnStr As Integer = 0, Optional ByVal pFirmNo As String = Nothing, Optional ByVal EntityName As String = Nothing) Implements IFormOperation.DisplayRecord
        Dim tPFirmNo As String
        Dim lnRowIndex As Integer
        Dim lcQuery As String
        Dim ldbTbl As DataTable
        Dim gv As Integer
        tPFirmNo = pFirmNo


        ' An empty moDataTable means there is nothing to show, so the controls keep their current
        ' values.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        lcQuery = GetDisplayQuery(1)
        ldbTbl = ConnectionType.ExecuteSQLDT(lcQuery, ConnectionType.oCommonConEncrypt)
        If ldbTbl.Rows.Count = 0 Then
            Exit Sub
        End If
        lnRowIndex = 0
        If Not tPFirmNo Is Nothing Then
            ' Under Option Compare Text this match ignores case, so "ab1" finds "AB1". lnRowIndex
            ' becomes the position of the first matching row.
            Dim query = From row In ldbTbl.Rows() Where row.Item("DebarredEntFirmNo").ToString.Trim = tPFirmNo.Trim Select row
            Dim lialist = query.ToList
            If lialist.Count > 0 Then
                lnRowIndex = ldbTbl.Rows.IndexOf(lialist(0))
            End If
        End If
        If GetCurrentDpName() = "CDSL" Then
            ' The code always comes from row 0, whatever LnStr is. frmDelete sends it for CDSL.
            moDebarredCode = ldbTbl.Rows(0).Item("Debarredcode").ToString


        End If

        chkCboEditFirmNo.EditValue = ""
        Dim lcFirmNo As String = ""

        ' The firm number is assigned to both EditValue and Text, so the combo shows it even when
        ' it is not among its items.
        lcFirmNo = ldbTbl.Rows(LnStr).Item("DebarredEntFirmNo").ToString
        chkCboEditFirmNo.EditValue = lcFirmNo
        chkCboEditFirmNo.Text = ""

        chkCboEditFirmNo.Text = lcFirmNo


        chkCboEditFirmNo.Text = ldbTbl.Rows(LnStr).Item("DebarredEntFirmNo").ToString


        cTxtPanNo.Text = ldbTbl.Rows(LnStr).Item("DebarredEntPanNo").ToString
        cTxtAddress1.Text = ldbTbl.Rows(LnStr).Item("DebarredEntAddress1").ToString
        cTxtAddress2.Text = ldbTbl.Rows(LnStr).Item("DebarredEntAddress2").ToString
        cTxtAddress3.Text = ldbTbl.Rows(LnStr).Item("DebarredEntAddress3").ToString
        cTxtCity.Text = ldbTbl.Rows(LnStr).Item("DebarredEntCity").ToString
        cTxtPinCode.Text = ldbTbl.Rows(LnStr).Item("DebarredEntPinCode").ToString
        cTxtTelephoneNO1.Text = ldbTbl.Rows(LnStr).Item("DebarredEntTelephoneNo1").ToString
        cTxtTelephoneNo2.Text = ldbTbl.Rows(LnStr).Item("DebarredEntTelephoneNo2").ToString

        ' A String is assigned to DateTime here, so VB's implicit String-to-Date conversion parses
        ' the stored value.
        DtStartDate.DateTime = (ldbTbl.Rows(LnStr).Item("DebarredEntDateStart").ToString)

        DtEndDate.DateTime = (ldbTbl.Rows(LnStr).Item("DebarredEntDateEnd").ToString)

        ' Dispatch preference is always read from row 0, not from row LnStr.
        FillAndSetDpDetails(ldbTbl.Rows(0).Item("DispatchPreference"))

        SetSelect(ldbTbl, grVwFirmDetails)
        grVwFirmDetails.RefreshData()

        ' At this point the entity name box still holds its value from before this call, because
        ' it is set only at the end.
        FocusProperRow_GrvAlldata("DebarredEntName", cTxtEntityName.Text, tPFirmNo, Nothing, Nothing)

        ' Keeps the navigator's position in step with the row just shown.
        mnuBarAutomate.DNFillDisplay.Position = LnStr

        If moDataTable.Rows.Count > 0 Then
            If gv = 1 Then
                Exit Sub
            End If


            ' In VB, Nothing <> "" is False, so leaving out EntityName takes the name from
            ' moDataTable at row LnStr.
            If EntityName <> "" Then
                cTxtEntityName.Text = EntityName
                gv = 1
            Else
                cTxtEntityName.Text = moDataTable.Rows(LnStr).Item("DebarredEntName").ToString
            End If
        End If
    End Sub
#End Region

#Region "frmBrowse"
    ''' <summary>
    ''' Query mode 2 supplies the browse list. The chosen row is then located through FindIndex.
    ''' </summary>
    Public Sub frmBrowse()
        Dim preFrmSelect As String
        If GetCurrentDpName() = "CDSL" Then
            preFrmSelect = mCDSLMasterdetails.getCDSLDebarredEntityMaster(ConnectionType.oCommonConString, 2, "", ConnectionType.oCommonConEncrypt)
        Else
            preFrmSelect = mNSDLMasterdetails.getNSDLDebarredEntityMaster(ConnectionType.oCommonConString, 2, "", ConnectionType.oCommonConEncrypt)
        End If

        Dim lObjFrmBrow As New FrmCommonBrowse
        With lObjFrmBrow
            If CurrentDp = CCMDPBase.Depository.CDSL Then
                .pcBrowFormCap = "Browse CDSL Debar Entity Master"
            ElseIf CurrentDp = CCMDPBase.Depository.NSDL Then
                .pcBrowFormCap = "Browse NSDL Debar Entity Master"
            End If

            .pcBrowQuery = preFrmSelect
            .mbmultivalue = True
        End With

        Dim lrsltBrow As DialogResult = lObjFrmBrow.ShowDialog
        Dim lAryGrp() As String


        ' The returned string must hold at least two fields split by cComDelimeter, and the second
        ' one is used as DebarredEntNo.
        lAryGrp = Split(lObjFrmBrow.pcBrowRetString, cComDelimeter)

        If lObjFrmBrow.pcBrowRetString <> "" Then
            Dim lcFindExpr As String = String.Format("DebarredEntNo = '{0}'", lAryGrp(1))
            FindIndex(lcFindExpr, Nothing, True, True)
        End If
    End Sub
#End Region
#Region "frmAdd"
    ''' <summary>
    ''' An empty mCucat marks add mode. The popup is opened and closed at once so the firm list is
    ''' loaded before entry.
    ''' </summary>
    Public Sub frmAdd() Implements IFormOperation.frmAdd
        mCucat = ""
        chkCboEditFirmNo.Focus()
        chkCboEditFirmNo.ShowPopup()
        chkCboEditFirmNo.ClosePopup()
        chkCboEditFirmNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        grconFirmDetails.DataSource = Nothing
        ' The start date defaults to today, for example "05/Mar/2024", and the end date is left
        ' blank.
        DtStartDate.Text = Date.Now.ToString("dd/MMM/yyyy")
        DtEndDate.Text = ""


    End Sub

#End Region
#Region "frmEdit"
    Public Sub frmEdit() Implements IFormOperation.frmEdit
        ' With the entity name disabled, the record's name cannot be changed during an edit.
        mCucat = "FrmEdit"
        cTxtEntityName.Enabled = False
        cTxtPanNo.Focus()
    End Sub
#End Region
#Region "frmDelete"
    ''' <summary>
    ''' Deletes through a stored procedure call whose first list item is the action word and whose
    ''' other items are "Field = '" followed by a value.
    ''' </summary>
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        mCucat = "frmDelete"
        Dim lcSql As String
        Dim lcArysql As New ArrayList
        Dim lcMsg As String = ""

        If GetCurrentDpName() = "CDSL" Then
            lcSql = "usp_ifTDebarredEntity"

            With lcArysql
                .Add("INSERT")
                .Add("DebarredEntMode = '" & mCucat)
                .Add("DebarredEntStatus = '")
                ' mCucat was set to "frmDelete" just above, so this branch always sends
                ' moDebarredCode.
                If mCucat = "" Then
                    .Add("DebarredEntCode = '")
                Else
                    .Add("DebarredEntCode = '" & moDebarredCode)
                End If
                .Add("Debarredentname = '" & cTxtEntityName.Text.ToString.Trim)
                .Add("DebarredEntaddress1 = '" & cTxtAddress1.Text.ToString.Trim)
                .Add("DebarredEntaddress2 = '" & cTxtAddress2.Text.ToString.Trim)
                .Add("DebarredEntaddress3 = '" & cTxtAddress3.Text.ToString.Trim)

                .Add("DebarredEntcity = '" & cTxtCity.Text.ToString.Trim)
                .Add("DebarredEntpincode = '" & cTxtPinCode.Text.ToString.Trim)
                .Add("DebarredEntPAN = '" & cTxtPanNo.Text.ToString.Trim)
                .Add("DebarredEnttelephoneno1 = '" & cTxtTelephoneNO1.Text.ToString.Trim)
                .Add("DebarredEnttelephoneno2 = '" & cTxtTelephoneNo2.Text.ToString.Trim)
                ' Dates are sent as yyyy-MM-dd, so 5 March 2024 becomes "2024-03-05".
                .Add("DebarredEntstartdate = '" & DtStartDate.DateTime.ToString("yyyy-MM-dd"))
                .Add("DebarredEntdateEnd = '" & DtEndDate.DateTime.ToString("yyyy-MM-dd"))

            End With
            lcMsg = CStr(DataAccessHelper.ExecuteSP(lcSql, lcArysql, ConnectionType.oCommonConUserId, ConnectionType.oCommonConPassword, ConnectionType.oCommonConParams(0), 1))
        Else
            ' The NSDL call carries no entity code, unlike the CDSL call.
            lcSql = "usp_ifTNsdlDebarredEntity"
            With lcArysql
                .Add("INSERT")
                .Add("DebarredEntMode = '" & mCucat)
                .Add("DebarredEntStatus = '")
                .Add("Debarredentname = '" & cTxtEntityName.Text.ToString.Trim)
                .Add("DebarredEntaddress1 = '" & cTxtAddress1.Text.ToString.Trim)
                .Add("DebarredEntaddress2 = '" & cTxtAddress2.Text.ToString.Trim)
                .Add("DebarredEntaddress3 = '" & cTxtAddress3.Text.ToString.Trim)

                .Add("DebarredEntcity = '" & cTxtCity.Text.ToString.Trim)
                .Add("DebarredEntpincode = '" & cTxtPinCode.Text.ToString.Trim)
                .Add("DebarredEntPAN = '" & cTxtPanNo.Text.ToString.Trim)
                .Add("DebarredEnttelephoneno1 = '" & cTxtTelephoneNO1.Text.ToString.Trim)
                .Add("DebarredEnttelephoneno2 = '" & cTxtTelephoneNo2.Text.ToString.Trim)
                .Add("DebarredEntstartdate = '" & DtStartDate.DateTime.ToString("yyyy-MM-dd"))
                .Add("DebarredEntdateEnd = '" & DtEndDate.DateTime.ToString("yyyy-MM-dd"))

            End With
            lcMsg = CStr(DataAccessHelper.ExecuteSP(lcSql, lcArysql, ConnectionType.oCommonConUserId, ConnectionType.oCommonConPassword, ConnectionType.oCommonConParams(0), 1))
        End If

        mCucat = "frmRefresh"
        ' The first two characters of the result are a status code, and the rest is the message.
        ' The message is shown either way, but the list and data are reloaded only when the code
        ' equals cComMsgCode.
        If lcMsg.Substring(0, 2) <> cComMsgCode Then
            ConnectionType.ShowMessage(lcMsg.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        Else
            ConnectionType.ShowMessage(lcMsg.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            FillDNFillDisplay()
            GetAllData()
        End If
    End Sub
#End Region
#Region "frmFind"
    ''' <summary>
    ''' Query mode 4 supplies the search SQL. The chosen row's first field is looked up through
    ''' FindIndex.
    ''' </summary>
    Private Sub frmFind() Implements IZensatroOperation.frmFind
        Dim lcHHSql As String
        Dim lcHHDelimteredSql() As String

        If GetCurrentDpName() = "CDSL" Then
            lcHHSql = mCDSLMasterdetails.getCDSLDebarredEntityMaster(ConnectionType.oCommonConString, 4, "", ConnectionType.oCommonConEncrypt)
        Else
            lcHHSql = mNSDLMasterdetails.getNSDLDebarredEntityMaster(ConnectionType.oCommonConString, 4, "", ConnectionType.oCommonConEncrypt)
        End If


        ' When the flag is "N", the SQL is decrypted and only the text before the first tilde
        ' delimiter is kept.
        If ConnectionType.oCommonConEncrypt = "N" Then
            lcHHSql = CCMService.Common.CommonCryptoEngine.DecryptSql(lcHHSql, gcEncryptionkey)
            lcHHDelimteredSql = Split(lcHHSql, cComDelimeterTilda)
            lcHHSql = lcHHDelimteredSql(0)
        End If
        Dim lObjFrmSearch As New frmCommonSearch
        With lObjFrmSearch
            If CurrentDp = CCMDPBase.Depository.CDSL Then
                .pcSearchFormCap = "Search CDSL Debarred Entity Master"
            ElseIf CurrentDp = CCMDPBase.Depository.NSDL Then
                .pcSearchFormCap = "Search NSDL Debarred Entity Master"
            End If

            .SearchFiledsList = "DebarredEntNo,DebarredEntAddress1,DebarredEntAddress2,DebarredEntAddress3" & _
                           ",DebarredEnPanNo "

            .SearchSQL = lcHHSql
        End With
        Dim lrsltSearch As DialogResult = lObjFrmSearch.ShowDialog
        Dim lAryGrp() As String
        lAryGrp = Split(lObjFrmSearch.pcSearchRetString, cComDelimeter)
        If lObjFrmSearch.pcSearchRetString <> "" AndAlso lAryGrp.Count > 0 Then
            ' Unlike browse, the entity number is the first returned field, and FindIndex receives
            ' False as its last argument.
            Dim lcFindExpr As String = String.Format("DebarredEntNo = '{0}'", lAryGrp(0))
            FindIndex(lcFindExpr, Nothing, True, False)
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Refresh only records the mode. It does not reload any data.
    ''' </summary>
    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
        mCucat = "frmRefresh"
    End Sub
End Class
