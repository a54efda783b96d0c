' Shows and creates Loan Deposit subgroup records on this form: each address, location, firm,
' branch and interest-account field is filled from a query result row, and the entered values are
' sent to an insert procedure. DisplayRecord reads the subgroup code from a row of moDataTable,
' runs the display query (decrypting and re-encrypting it in ASE mode), then fills the controls.
' The firm string it reads drives fillBranch and fillInterestAc, and the chosen branch in turn
' filters the interest-account list. initSubgroupmasterForm has to run first, because it creates
' SubGroupCriteria and fills the lookups. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports WindowsApplication1.CCMDPBase
Partial Public Class frmLdSubgroupmaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' Builds the SQL text for the branch and interest-account lookups, so it has to be set before
    ''' fillBranch or fillInterestAc runs.
    ''' </summary>
    Private mobjLdmasterdetails As clsLdmasterdetails
    ''' <summary>
    ''' DisplayRecord sets this to the subgroup code of the moDataTable row it is showing.
    ''' </summary>
    Private strMobjLdmasterdetailsinsert As String
    ''' <summary>
    ''' Holds the City, State and Country editors; initSubgroupmasterForm creates it, and
    ''' DisplayRecord and formSubGrpcode read its text boxes.
    ''' </summary>
    Private SubGroupCriteria As LocationTrio

#Region "IOperationRole Implementation"

    ''' <summary>
    ''' Lnstr is a row index into moDataTable, and an omitted value becomes 0 because Nothing for an
    ''' Integer is zero; pFirmNo chooses which firm's row of the result is shown.
    ''' </summary>
    Public Sub DisplayRecord(
            Optional ByVal Lnstr As Integer = Nothing,
            Optional ByVal pFirmNo As String = Nothing)

        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        ' An Lnstr outside the table throws here, before the Try block, so InsertErrorExceptions
        ' does not catch it.
        strMobjLdmasterdetailsinsert = moDataTable.Rows(Lnstr)(CCMColName.LdSubgrpcode)
        Dim lcDisplayQuery As String = GetDisplayQuery()

        Dim strDataSet As DataTable
        If CryptoMode = Crypto.ASE Then
            lcDisplayQuery = CommonCryptoEngine.DecryptSql(lcDisplayQuery)
            'Here checking comma(,) is added in CCMService.Common.CommonCrypto.. then Splitting the string
            Dim lcDisplayQuerys() As String = Split(lcDisplayQuery, ",", , vbTextCompare)
            lcDisplayQuery = lcDisplayQuerys(0)
        End If

        If moDataTable.Rows.Count > 0 Then
            ' Single quotes in the code are doubled, so a code O'K becomes O''K and stays inside
            ' the SQL literal.
            lcDisplayQuery = lcDisplayQuery & " where " & CCMColName.Subgroupcode & " = '" & _
                            Replace(CStr(moDataTable.Rows(Lnstr)(CCMColName.LdSubgrpcode)), "'", "''") & APOSTROPHY
        End If
        If CryptoMode = Crypto.ASE Then
            ' A random number is appended after a comma, the same ",value" suffix that the
            ' decryption step above removes, and only then is the query encrypted.
            CCMSEEDKEY = Rnd()
            lcDisplayQuery = lcDisplayQuery & "," & CCMSEEDKEY
            Logger.WriteLog(LogCategory.ExtendedInfo, "CCMSEEDKEY : " & lcDisplayQuery)
            lcDisplayQuery = CommonCryptoEngine.EncryptSql(lcDisplayQuery)
            Logger.WriteLog(LogCategory.ExtendedInfo, "Encrypted Key lcDisplayQuery : " & lcDisplayQuery)
        End If
        strDataSet = RetDatasetWithSQL(lcDisplayQuery, CryptoMode)

        ' If no subgroup matches, the form keeps what it was showing and the lookups are not
        ' refreshed.
        If strDataSet.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim rowNum As Integer = 0
            ' With a firm number, the first result row whose FirmNo equals it (ignoring case under
            ' Option Compare Text) is shown; with no match or no firm number, row 0 is used.
            If pFirmNo IsNot Nothing Then
                Dim queryresult = From dtStockIssueToShop In strDataSet.Rows.Cast(Of DataRow)() _
                                 Where dtStockIssueToShop("FirmNo").ToString() = pFirmNo Select dtStockIssueToShop
                Dim myResult = queryresult.ToList()
                If myResult.Count > 0 Then
                    rowNum = strDataSet.Rows.IndexOf(CType(myResult(0), DataRow))
                End If
            End If

            ctxtSubGrpCode.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.LdSubgrpcode))
            CtxtSubGrpName.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.SubGroupName))
            ctxtAdd1.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.ldsubgrpadd1))
            ctxtAdd2.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.ldsubgrpadd2))
            ctxtAdd3.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.ldsubgrpadd3))
            SubGroupCriteria.TxtEditCity.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.CityName))
            ntxtPinCode.Text = LD_NullCheck(Of Integer)(strDataSet.Rows(rowNum)(CCMColName.ldsubgrppin))
            SubGroupCriteria.TxtEditState.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.State))
            SubGroupCriteria.TxtEditCountry.Text = LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.Country))
            Dim str As String
            ' The firm string is passed as the first argument of both lookup fills, so their lists
            ' are limited to those firms and not to formFirmList.
            str = strDataSet.Rows(rowNum)(CCMColName.Firms).ToString.Trim
            FillAndSetFirmDetails(str)
            Dim Branch As Object
            Branch = (LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.BranchCode)))
            ' The order matters: the branch list is rebuilt before its value is set, and the
            ' interest-account list is filtered by that branch, so it is filled after it.
            fillBranch(str, Branch)
            leBranch.EditValue = Branch
            Dim intrAcc As Object
            intrAcc = (LD_NullCheck(Of String)(strDataSet.Rows(rowNum)(CCMColName.LdInterestAc)))
            fillInterestAc(str, Branch, intrAcc)
            leInterestAc.EditValue = intrAcc
            leInterestAc.Text = intrAcc
            SetSelect(strDataSet, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If

            Me.FocusProperRow_GrvAlldata(CCMColName.LdSubgrpcode, ctxtSubGrpCode.Text, pFirmNo)
            ' Keeps the record navigator at the same row that was displayed.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            InsertErrorExceptions(ex, Me)
        Finally
            ' The result table is released whether or not filling failed; exceptions are logged by
            ' InsertErrorExceptions and not rethrown.
            strDataSet.Dispose()
            strDataSet = Nothing
        End Try
    End Sub

#End Region

    Private Sub initSubgroupmasterForm()
        mnuBarAutomate.mnuParentFrm = MenuNames.LDMenu.SetupMenu.mnuldsubgrpmaster

        'Call function for set the items for City, State and Country
        SubGroupCriteria = New LocationTrio(LayCtrlSubGroup, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD, Nothing)

        ' SetLocationTrioProperties reads SubGroupCriteria, so it must follow the LocationTrio
        ' creation just above.
        SetLocationTrioProperties()
        Call initControls()
        moCcmValidation = New clsValidate
        Me.FillDNFillDisplay()
    End Sub

    Private Sub initControls()
        ' Points the base-class TxtCode, TxtName and RepChkEdit at this form's controls before
        ' anything else uses them.
        mapControls()
        InitCodeExistStruct()
        Me.LayCtrlSubGroup.StyleController = Me.StyleController
        'Call Function to Fill FirmsDetails
        SetBandForGrid(grVwFirmDetails)
        ' Called with no arguments, the lookups build their filter from formFirmList.
        FillFirmDetails(Nothing)
        fillBranch()
        fillInterestAc()
        'Call function for objects matching their pair of Column and Table names
        BindOnDataTableUpdater(Of LDSubgroupMaster)(Me)
    End Sub

    Private Sub mapControls()
        TxtCode = ctxtSubGrpCode
        TxtName = CtxtSubGrpName
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub InitCodeExistStruct()
        ' Tells the shared code-existence check which table and columns hold this form's code and
        ' name.
        moCodeExistStruct.CodeColumnName = CCMColName.Subgroupcode
        moCodeExistStruct.TableName = CCMTables.LDSubgroupMaster
        moCodeExistStruct.NameShown = CCMColName.SubGroupName
    End Sub

    ''' <summary>
    ''' Disable editability of Firm details Grid
    ''' </summary>
    Private Sub btnDisableGrid()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Setting the properties of location control txtBox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetLocationTrioProperties()
        ' Limits how many characters can be typed into the City, State and Country fields.
        SubGroupCriteria.TxtEditCity.Properties.MaxLength = 15
        SubGroupCriteria.TxtEditState.Properties.MaxLength = 20
        SubGroupCriteria.TxtEditCountry.Properties.MaxLength = 15
    End Sub

    Private Sub fillBranch(Optional ByVal pstrSubGroup As String = Nothing, Optional ByVal pstrVal As String = Nothing)
        ' The old selection is cleared before the data source is swapped, so a value from the
        ' previous list is not kept.
        leBranch.EditValue = Nothing
        Dim lstrWhereClause As String = String.Empty
        ' A given firm string is wrapped in apostrophes, so FIRM1 becomes 'FIRM1'; otherwise the
        ' formFirmList result gets only a leading apostrophe, and an empty list leaves the clause
        ' empty.
        If pstrSubGroup IsNot Nothing Then
            lstrWhereClause = APOSTROPHY & pstrSubGroup & APOSTROPHY
        Else
            lstrWhereClause = formFirmList()
            If Not lstrWhereClause.Trim.Equals(String.Empty) Then
                lstrWhereClause = APOSTROPHY & lstrWhereClause
            End If
        End If

        Dim dstbranch As String = mobjLdmasterdetails.getLDSubgroupmaster(NumberOfRows, 5, "", lstrWhereClause, pstrVal, "", CryptoMode)

        ' Setting the data source to Nothing first makes the editor rebind to the new view.
        leBranch.Properties.DataSource = Nothing
        leBranch.Properties.DataSource = RetDatasetWithSQL(dstbranch, CryptoMode).AsDataView
    End Sub
    Private Sub fillInterestAc(Optional ByVal pstrSubGroup As String = Nothing, Optional ByVal pstrBranch As String = Nothing, Optional ByVal pstrVal As String = Nothing)
        leInterestAc.EditValue = Nothing
        Dim lstrWhereClause As String = String.Empty
        If pstrSubGroup IsNot Nothing Then
            lstrWhereClause = APOSTROPHY & pstrSubGroup & APOSTROPHY
        Else
            lstrWhereClause = formFirmList()
            If Not lstrWhereClause.Trim.Equals(String.Empty) Then
                lstrWhereClause = APOSTROPHY & lstrWhereClause
            End If
        End If
        Dim Branch As String = String.Empty
        ' A branch passed in takes precedence; otherwise the branch selected in leBranch is used,
        ' or an empty string if none is selected.
        If pstrBranch IsNot Nothing Then
            Branch = pstrBranch
        Else
            If leBranch.EditValue IsNot Nothing Then
                Branch = leBranch.EditValue
            End If
        End If
        Dim dsIntrAc As String = mobjLdmasterdetails.getLDSubgroupmaster(NumberOfRows, 3, "", lstrWhereClause, Branch, "", CryptoMode)
        leInterestAc.Properties.DataSource = Nothing
        leInterestAc.Properties.DataSource = RetDatasetWithSQL(dsIntrAc, CryptoMode).AsDataView
        ' The interest account is both stored and displayed as the LdSubgrpcode column of the
        ' lookup result.
        leInterestAc.Properties.ValueMember = CCMColName.LdSubgrpcode
        leInterestAc.Properties.DisplayMember = CCMColName.LdSubgrpcode
        leInterestAc.Properties.ShowPopupShadow = False
        leInterestAc.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
    End Sub
    ''' <summary>
    ''' To formulate SubGrpcode for Newcreation from Cbo editfirm
    ''' </summary>
    ''' <param name="strSubgrpcode"></param>
    ''' <remarks></remarks>
    Private Function formSubGrpcode(ByRef strSubgrpcode As String) As Boolean
        ' Each entry is a column name joined by Equal to the current control text; the firm,
        ' user-category and select entries come first and NEW_ID with mCucat comes last, and the
        ' insert helper receives them in this order.
        Dim SqlPatamVal As New ArrayList
        With SqlPatamVal
            Dim SelectInd As Integer = .Add(SELECTFIRM)
            Dim FirmInd As Integer = .Add(FRMAPOSTROPHYMAS & Firms)
            Dim UcatInd As Integer = .Add(FRMAPOSTROPHYUCAT & UserCategory)
            .Add(CCMColName.LdSubgrpcode & Equal & ctxtSubGrpCode.Text)
            .Add(CCMColName.SubGroupName & Equal & CtxtSubGrpName.Text)
            .Add(CCMColName.BranchCode & Equal & leBranch.EditValue)
            .Add(CCMColName.ldsubgrpadd1 & Equal & ctxtAdd1.Text)
            Dim Add2Ind As Integer = .Add(CCMColName.ldsubgrpadd2 & Equal & ctxtAdd2.Text)
            Dim Add3Ind As Integer = .Add(CCMColName.ldsubgrpadd3 & Equal & ctxtAdd3.Text)
            .Add(CCMColName.CityName & Equal & SubGroupCriteria.TxtEditCity.Text.Trim)
            Dim PinCodInd As Integer = .Add(CCMColName.ldsubgrppin & Equal & ntxtPinCode.Text)
            Dim StateInd As Integer = .Add(CCMColName.State & Equal & SubGroupCriteria.TxtEditState.Text.Trim)
            Dim countryInd As Integer = .Add(CCMColName.Country & Equal & SubGroupCriteria.TxtEditCountry.Text.Trim)
            .Add(CCMColName.LdInterestAc & Equal & leInterestAc.EditValue)
            .Add(NEW_ID & mCucat)
        End With

        Dim objInsertResult As Object = Ldmasterdetailsinsert(FirmSavepro, SqlPatamVal, Procedure, ProcedureFlag, outputParam(0), 1)

        ' The result is split on PLSEP; on success the second piece is the new subgroup code, so
        ' SUCCESSCODE & PLSEP & " S12 " yields "S12".
        Dim StrSubGoupCode() As String = Split(objInsertResult, PLSEP, , vbTextCompare)
        ' Only the first two characters are compared with SUCCESSCODE; any other result text is
        ' shown to the user as the message.
        If objInsertResult.Substring(0, 2) <> SUCCESSCODE Then
            ShowMessageBox(objInsertResult, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        ' The ByRef argument is written only on success, so callers should ignore it when the
        ' function returns False.
        strSubgrpcode = StrSubGoupCode(1).Trim
        Return True
    End Function
End Class
