' Loads one branch record into this form's edit controls, sets up the form's layout and lookups,
' and checks user input before it is saved. DisplayRecord gets its base query from the helper
' object, filters it by the branch code of the chosen navigator row, runs it, and then fills the
' text boxes, the region lookup and the firm grid. InitializeformDeclaration must run first,
' because it creates moMainClass (which GetDisplayQuery and CallProcedure use) and moBranchAddress
' (used by display and validation). With Option Compare Text, comparisons made with = here, such
' as GetDBLinkName() = DB_LINK_DEFAULT, ignore case, but String.Equals calls do not.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity.Master
Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine
Partial Public Class FrmCDSLBranchMaster
    Inherits WindowsApplication1.FrmCDSLBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Lnstr is the row index in moDataTable, and it must be a valid row. pFirmNo, when given,
    ''' chooses which firm row of the result fills the controls. If moDataTable has no rows, nothing
    ''' happens.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count > 0 Then
            Dim lcSql As String = GetDisplayQuery()
            Dim loDt As DataTable
            If mLicType = LicenseType.seat Then
                ' For seat licences the query text arrives encrypted. It is decrypted, and only
                ' the part before the first "~" is kept, so the filter can be added to plain SQL.
                lcSql = CCMService.Common.CommonCryptoEngine.DecryptSql(lcSql, "SQL_DECRYPT_KEY_PLACEHOLDER")
                Dim vOrgSql() As String = Split(lcSql, "~")
                lcSql = vOrgSql(0)
            End If
            If moDataTable.Rows.Count > 0 Then
                ' Single quotes in the code are doubled so the literal stays valid, e.g. O'Neil
                ' becomes O''Neil.
                lcSql = lcSql & " where cBranchcode = '" & moDataTable.Rows(Lnstr)("BranchCode").ToString().Replace("'", "''") & "'"
            End If

            If mLicType = LicenseType.seat Then
                ' The query is rebuilt as "sql~random" and encrypted again, the same shape that
                ' was split apart above.
                rnd_str = Rnd()
                lcSql = lcSql & "~" & rnd_str
                CCMService.Common.Logger.WriteLog(LogCategory.Debug, "SQL: " & lcSql)
                lcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSql, "SQL_ENCRYPT_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & lcSql)
            End If
            ' Controls are cleared before the query, so if it returns no rows the form is left
            ' empty.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            loDt = intSelect(lcSql, mLicType)
            If loDt.Rows.Count() = 0 Then
                Exit Sub
            End If
            Try
                Dim liFirmRowIndex As Integer = 0
                If pFirmNo IsNot Nothing Then
                    ' Finds the first result row whose FirmNumber equals pFirmNo. Object.Equals on
                    ' strings is case-sensitive. If no row matches, row 0 is used.
                    Dim result = From r In loDt.Rows().Cast(Of Object)()
                                 Where r("FirmNumber") IsNot Nothing AndAlso r("FirmNumber").Equals(pFirmNo)
                                 Select r
                    Dim lstBool = result.ToList()
                    If lstBool.Count > 0 Then
                        liFirmRowIndex = loDt.Rows.IndexOf(CType(lstBool(0), DataRow))
                    End If
                End If
                ctxtBranchCode.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("BranchCode"))
                ctxtBranchName.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("BranchName"))
                ctxtAdd1.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("Address1"))
                ctxtAdd2.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("Address2"))
                ctxtAdd3.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("Address3"))
                ntxtTelNo.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("TelNo"))
                ntxtFaxNo.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("FaxNo"))
                ctxtEmailId.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("EmailId"))
                moBranchAddress.TxtEditCity.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("City"))
                ntxtPinCode.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("PinCode"))
                moBranchAddress.TxtEditState.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("State"))
                moBranchAddress.TxtEditCountry.Text = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("Country"))
                FillAndSetDpDetails(loDt.Rows(liFirmRowIndex).Item(GetProperValue("", "Dp Id", "DpId")))
                ' Reloads the region lookup for the current firm value. This must come before
                ' RegionCode is assigned, because setFirmData sets leRegionCode.EditValue to
                ' Nothing.
                setFirmData(chkCboEditFirmNo.EditValue)
                leRegionCode.EditValue = GetStringValue(Of String)(loDt.Rows(liFirmRowIndex).Item("RegionCode"))
                SetSelect(loDt, grVwFirmDetails)
                If pFirmNo IsNot Nothing Then
                    FocusProperRow(pFirmNo, grVwFirmDetails)
                End If
                FocusProperRow_GrvAlldata("BranchCode", ctxtBranchCode.Text, pFirmNo, Nothing, Nothing)
                ' Keeps the navigator position in step with the record now shown.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch ex As Exception
                LD_ErrorLog(ex, Me)
            Finally
                ' Disposes only the display result. The region lookup gets its own table from
                ' setFirmData.
                loDt.Dispose()
                loDt = Nothing
            End Try
        End If
    End Sub

    Private Sub InitializeformDeclaration()
        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, XtraMDIfrm.mnuCDSLBranch, XtraMDIfrm.mnunsdlbranch)
        ' The helper receives this form, and later calls such as GetDisplayQuery and CallProcedure
        ' delegate to it.
        Me.moMainClass = New FrmCDSLBranchMaster_Helper(Me)

        InitializeLayout()
        FillDNFillDisplay()
    End Sub

    Private Sub InitializeLayout()
        CDSLBankdetailControlAssociation()
        SetGridcodeProperty()
        ' Address city, state and country editors live in this LocationTrio, and the display and
        ' validation code reach them through moBranchAddress. It must exist before MaxlengthTrio
        ' runs.
        moBranchAddress = New LocationTrio(LayCtrlBranch, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.CDSL, Nothing)
        MaxlengthTrio()
        LayCtrlBranch.StyleController = Me.StyleController

        SetControlGeneralProperties()
    End Sub

    Private Sub SetControlGeneralProperties()
        ' Numeric control settings come from the branch entity and helper types that match the
        ' current depository. Any other depository gets no numeric setup.
        If Me.CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            SetNumericProperty(Of CDSLBranch, CDSLBranch_Help)(Me)
        ElseIf Me.CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            SetNumericProperty(Of NSDLBranch, NSDLBranch_Help)(Me)
        End If
    End Sub

    Private Sub MaxlengthTrio()
        moBranchAddress.TxtEditCountry.Properties.MaxLength = 40
        moBranchAddress.TxtEditState.Properties.MaxLength = 40
    End Sub

    Private Sub CDSLBankdetailControlAssociation()
        ' Points the base form's generic code, name and checkbox references at this form's
        ' controls.
        TxtCode = ctxtBranchCode
        TxtName = ctxtBranchName
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub SetGridcodeProperty()

        moCodeExistStruct.CodeColumnName = "bBrCode"
        ' IIf evaluates both arguments. The chosen string is the table or view in which
        ' CheckCodeExist looks for bBrCode.
        moCodeExistStruct.TableName = IIf(GetDBLinkName() = DB_LINK_DEFAULT, DB_SCHEMA & DOT & FRM_CDSL_BRANCH & DOT & VW & GetDBLinkName() & DOT & SELECT_ORDER_BY, DB_SCHEMA & DOT & VW & GetDBLinkName())
        moCodeExistStruct.NameShown = "Broker Branch"

    End Sub

    Private Sub Segmentationdisable()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Sub setFirmData(Optional ByVal pFirmNo As String = Nothing)
        Dim lcFirmNumber As String = String.Empty
        Dim lcQuery As String
        ' Without a firm number, the firm tied to the login is used.
        If pFirmNo IsNot Nothing Then
            lcFirmNumber = pFirmNo
        Else
            lcFirmNumber = GetLoginFirmNumber()
        End If
        ' Query sequence 7 is used for the default DB link and 8 for any other link.
        If GetDBLinkName() = DB_LINK_DEFAULT Then
            lcQuery = CDSLBranchMasterMainClass.getCDSLBranchMaster(mCompCode, 7, "", lcFirmNumber, mLicType)
        Else
            lcQuery = CDSLBranchMasterMainClass.getCDSLBranchMaster(mCompCode, 8, "", lcFirmNumber, mLicType)
        End If
        leRegionCode.EditValue = Nothing
        leRegionCode.Properties.DataSource = intSelect(lcQuery, mLicType)
    End Sub

    Private Function CallProcedure(ByRef pcIn As String) As Boolean
        Return moMainClass.CallProcedure_Helper(pcIn)
    End Function

    ''' <summary>
    ''' opcntrl is late-bound, so any control with a Text property can be passed. Whitespace-only
    ''' text counts as empty, and a warning tooltip is shown next to the control.
    ''' </summary>
    Private Function ValidationFn(ByVal opcntrl As Object, pcMess As String) As Boolean
        If opcntrl.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(opcntrl, pcMess, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    Private Function ValidateInput() As Boolean

        ' Checks run in a fixed order, and the first failure shows its tooltip and ends
        ' validation. The code-exists check runs only after the branch code is known to be
        ' non-empty.
        If ValidationFn(chkCboEditFirmNo, "Firm number can't be empty") = False Then Return False
        If ValidationFn(leRegionCode, "Region code can't be empty") = False Then Return False

        If ValidationFn(ctxtBranchCode, "Branch Code can't be empty") = False Then Return False

        If Not CheckCodeExist(Nothing) Then
            Return False
        End If

        If ValidationFn(ctxtBranchName, "Branch name can't be empty") = False Then Return False

        If Not IsValidEmail(ctxtEmailId.Text.Trim()) Then
            moCcmTooltip.ShowToolTip(ctxtEmailId, metxtbLblValNM_INVALID_EMAIL, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            If ValidationFn(ctxtAdd1, "Address can't be empty") = False Then Return False
            If ValidationFn(moBranchAddress.TxtEditCity, "City can't be empty") = False Then Return False
        End If

        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then Return False
        If PinCodeValidation(ntxtPinCode) = False Then Return False

        Return True
    End Function

    Private Function GetLoginFirmNumber() As String
        Dim FirmNumber As String = GetFirmNumber("bFirmNo", mCucat)
        If FirmNumber.Equals(String.Empty) Then
            Return String.Empty
        End If
        ' Keeps the text before the last "bFirmNo", e.g. "12345bFirmNo" becomes "12345".
        FirmNumber = FirmNumber.Substring(0, FirmNumber.LastIndexOf("bFirmNo"))
        Return FirmNumber
    End Function

    Private Function FirmNumberValidation() As Boolean
        If chkCboEditFirmNo.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm number cannot be blank", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sequence 2 is the default query used by DisplayRecord.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moMainClass.GetDisplayQuery_Helper(lnQuerySeq)
    End Function

    Public Overrides Function GetOrderBy() As String
    End Function

End Class
