' Wraps a FrmDpBase form and supplies the query text, stored-procedure call, browse dialog and
' find dialog for a remissier master screen. Most strings come from GetProperValue, which is given
' a pair of constants named for CDSL and NSDL. Browse and find each show a modal dialog, build a
' where expression from mcWhereExprPrefix and mcWhereExprSuffix around a value from the chosen
' row, and hand it to the form's FindIndex. When pcStrEncrypt is "Y", query text gets a random
' "ren" term appended and is passed through CommonCryptoEngine.EncryptSql before use. Saving goes
' through CallProcedure_Helper, which reads its parameters from the form's controls.
Option Compare Text

Imports CCMService.Common

Public Class FrmCDSLRemissierMaster_Helper
    ''' <summary>
    ''' Form that every call is delegated to; set only by the constructor.
    ''' </summary>
    Private mFrmRemissierMast As FrmDpBase
    Public Sub New(ByVal pFrmRemissierMast As FrmDpBase)
        mFrmRemissierMast = pFrmRemissierMast
    End Sub

    ''' <summary>
    ''' A lnQuerySeq of 3 picks the find-query constants; any other value, including the default 2,
    ''' picks the display-query constants.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return mFrmRemissierMast.GetProperValue("", mcFindQueryCdsl, mcFindQueryNsdl)
        Else
            Return mFrmRemissierMast.GetProperValue("", mcDisplayQueryCdsl, mcDisplayQueryNsdl)
        End If
    End Function


    ''' <summary>
    ''' The reply counts as success when its first two characters equal mcStrMessageFlag;
    ''' lcReturnMsg then gets the second part after splitting on mcMsgDelimeter, trimmed. Otherwise
    ''' the whole reply is shown in a message box, stored in lcReturnMsg, and False is returned. For
    ''' example, a reply of flag, delimiter, " Saved" gives lcReturnMsg "Saved" and True.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean


        Dim larrInputPara As New ArrayList
        CallProcedureFillPara_Helper(larrInputPara)
        ' The procedure's single output parameter is described by the shared pcOutputParaName,
        ' pcOutputParaType and first pcOutputParaSize entry; its value is the reply message.
        Dim lcMsg As Object = moDb.ExecuteScalar(GetProcedureName_Helper(), larrInputPara, pcOutputParaName, pcOutputParaType, pcOutputParaSize(0), 1)
        Dim larrAns() As String

        larrAns = Split(lcMsg, mcMsgDelimeter)
        If lcMsg.Substring(0, 2) = mcStrMessageFlag Then
            larrAns = Split(lcMsg, mcMsgDelimeter)
            lcReturnMsg = larrAns(1).Trim
        Else
            lcReturnMsg = lcMsg
            ShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, mFrmRemissierMast)
            Return False
        End If
        lcReturnMsg = larrAns(1).Trim

        Return True

    End Function
    ''' <summary>
    ''' Builds the fill-display query over the firm view, with "1 = 1" as the base condition so
    ''' later terms can be added with " and ".
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()

        Dim lcStr As Object
        ' An empty link name gives mcVIEWFIRM plus mcVIEWFIRMTail; otherwise the link name sits
        ' between mcVIEWFIRMFLD and mcVIEWFIRMDBLinkTail. AssignForCodeExists picks its table name
        ' the same way.
        lcStr = mcFillDispStr & IIf(mFrmRemissierMast.GetDBLinkName = "", mcVIEWFIRM & mFrmRemissierMast.GetDBLinkName & mcVIEWFIRMTail, mcVIEWFIRMFLD & mFrmRemissierMast.GetDBLinkName & mcVIEWFIRMDBLinkTail) & mcFillDispStrWhere & "1 = 1"
        Dim larrDispFields(0) As String
        larrDispFields(0) = mcPartyCode

        If pcStrEncrypt = "Y" Then
            ' Rnd gives a value in [0, 1), so the query text differs between calls before it is
            ' encrypted.
            pcenrand = Rnd()
            lcStr &= " and ren= " & pcenrand
            Logger.WriteLog(LogCategory.Info, "FrmChequeView.txtNarration : " & lcStr)
            lcStr = CommonCryptoEngine.EncryptSql(lcStr, "1")
            Logger.WriteLog(LogCategory.Info, "FrmChequeView.txtNarration : " & lcStr)
        End If

        ' chkbxPartyCode is reached through an Object cast, so the member is resolved at run time
        ' on the actual form.
        mFrmRemissierMast.FillDNFillDisplay(lcStr, larrDispFields, CType(mFrmRemissierMast, Object).chkbxPartyCode, pcStrEncrypt)

    End Sub
    Public Sub OnBrowse_Helper()
        Dim lcBrowseQuery As String
        lcBrowseQuery = GetDisplayQuery_Helper() & mFrmRemissierMast.GetOrderBy

        If pcStrEncrypt = "Y" Then
            pcenrand = Rnd()
            lcBrowseQuery = lcBrowseQuery & " and ren= " & pcenrand
            Logger.WriteLog(LogCategory.Info, "FrmChequeView.txtNarration : " & lcBrowseQuery)
            lcBrowseQuery = CommonCryptoEngine.EncryptSql(lcBrowseQuery, "1")
            Logger.WriteLog(LogCategory.Info, "FrmChequeView.txtNarration : " & lcBrowseQuery)
        End If

        Dim lobrowse As New FrmCommonBrowse
        Dim larrbrows() As String
        With lobrowse
            .pcBrowFormCap = mcBrowFromCap & mFrmRemissierMast.Text
            .pcColWidth = mFrmRemissierMast.GetProperValue("", mcBrowseColWidth, mcBrowseColWidth)
            .Width = 1000
            .pcBrowQuery = lcBrowseQuery

            .pcBrowseInputString = mFrmRemissierMast.GetProperValue("", mcFldDpid, mcFldNsdlDpid) & mcDelimeter & mcBrowsePartyName & mcBrowseCucat & mcBrowseStatus
            .mbmultivalue = True
            ' Attached before ShowDialog so the form's AuBrowse_consignorsource sees the dialog's
            ' data-source changes while it is open.
            AddHandler lobrowse.grconBrowse.DataSourceChanged, AddressOf mFrmRemissierMast.AuBrowse_consignorsource
            .ShowDialog(mFrmRemissierMast)

            If .pcBrowRetString Is Nothing Then lobrowse.Dispose() : Exit Sub
        End With

        larrbrows = Split(lobrowse.pcBrowRetString, mcDelimeter)
        If larrbrows.Count > 0 Then
            ' The values sent to FindIndex are read from the grid's focused row, not from the
            ' split return string: the mcPartyCode column goes into the where expression and the
            ' mcCreation column is the second argument.
            Dim larrbrowserRow = DirectCast(lobrowse.grvwBrowse.GetRowCellValue(lobrowse.grvwBrowse.FocusedRowHandle, mcCreation), Object)
            Dim ptptyName = DirectCast(lobrowse.grvwBrowse.GetRowCellValue(lobrowse.grvwBrowse.FocusedRowHandle, mcPartyCode), Object)
            Dim lcwhereexpr = mcWhereExprPrefix & ptptyName & mcWhereExprSuffix
            mFrmRemissierMast.FindIndex(lcwhereexpr, larrbrowserRow, True, False)
        End If
        ' Detached after use so the form holds no handler on the disposed dialog.
        RemoveHandler lobrowse.grconBrowse.DataSourceChanged, AddressOf mFrmRemissierMast.AuBrowse_consignorsource
        lobrowse.Dispose()
        lobrowse = Nothing

    End Sub

    Public Sub OnFind_Helper()
        Dim lcFindQuery As String
        lcFindQuery = GetDisplayQuery_Helper(3)

        Dim loSearch As New frmCommonSearch
        loSearch.pcSearchFormCap = mcFindFromCap & mFrmRemissierMast.Text
        Dim larrFindString() As String
        With loSearch
            .pcColWidth = mFrmRemissierMast.GetProperValue("", mcSearchColWidthCdsl, mcSearchColWidthNsdl)
            .Height = 348
            .Width = 850
            .SearchSQL = lcFindQuery
            .OrderBy = mFrmRemissierMast.GetOrderBy
            .SearchFiledsList = mcCMDpid & mFrmRemissierMast.GetProperValue("", mcFldDpid, mcFldNsdlSearchDpid) & mcSearchDelimeter & mFrmRemissierMast.GetProperValue("", mcFldPartyName, "") & mFrmRemissierMast.GetProperValue("", mcFldCucat, "") & mcStatusName & mcSPinFrmCriteria
            AddHandler loSearch.grConSearch.DataSourceChanged, AddressOf mFrmRemissierMast.AuBrowse_consignorsource
            Dim ldlreturn As DialogResult = .ShowDialog(mFrmRemissierMast)
        End With
        ' The field positions in the returned string differ by depository: CDSL reads parts 3 and
        ' 5, NSDL parts 1 and 3. When CurrentDp is neither, both values stay empty and FindIndex
        ' is still called with them.
        larrFindString = Split(loSearch.pcSearchRetString, mcSearchDelimeter)
        If larrFindString.Count > 1 Then
            Dim lcDemRemfidd As String = String.Empty
            Dim lctpcode As String = String.Empty
            If mFrmRemissierMast.CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
                lcDemRemfidd = larrFindString(3)
                lctpcode = larrFindString(5)
            ElseIf mFrmRemissierMast.CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
                lcDemRemfidd = larrFindString(1)
                lctpcode = larrFindString(3)
            End If
            Dim lcWhereExprFind = mcWhereExprPrefix & lcDemRemfidd & mcWhereExprSuffix
            mFrmRemissierMast.FindIndex(lcWhereExprFind, lctpcode, True, False)
        End If
        RemoveHandler loSearch.grConSearch.DataSourceChanged, AddressOf mFrmRemissierMast.AuBrowse_consignorsource
        loSearch.Dispose()
        loSearch = Nothing
    End Sub
    ''' <summary>
    ''' Tells the form which column, table and display name to use when checking whether a code
    ''' already exists.
    ''' </summary>
    Public Sub AssignForCodeExists()
        mFrmRemissierMast.moCodeExistStruct.CodeColumnName = mcCodeExistColumn
        mFrmRemissierMast.moCodeExistStruct.TableName = IIf(mFrmRemissierMast.GetDBLinkName = "", mcVIEWFIRM & mFrmRemissierMast.GetDBLinkName & mcVIEWFIRMTail, mcVIEWFIRMFLD & mFrmRemissierMast.GetDBLinkName & mcVIEWFIRMDBLinkTail)
        mFrmRemissierMast.moCodeExistStruct.NameShown = mcPartyTypeName
    End Sub
    Private Function GetProcedureName_Helper() As String
        Return mFrmRemissierMast.GetProperValue("", CDSLProcName, NSDLProcName)
    End Function


    ''' <summary>
    ''' Each entry is a field-name constant joined to its value. The order of the Add calls is the
    ''' order sent to the procedure, and the DpInc entry is added only for CDSL, so the NSDL list
    ''' has one entry fewer.
    ''' </summary>
    Private Sub CallProcedureFillPara_Helper(ByRef larrInputPara As ArrayList)
        With larrInputPara
            .Add(mcFunc)
            .Add(mcFldfirms & mFrmRemissierMast.Firms)
            If mFrmRemissierMast.CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
                ' Controls such as txtDpInc are reached through an Object cast and resolved at run
                ' time on the actual form.
                Dim INofield = .Add(mcFldDpinc & CType(mFrmRemissierMast, Object).txtDpInc.Text)
            End If
            Dim dpoidfield = .Add(mcFlddpoid & CType(mFrmRemissierMast, Object).txtDpoid.Text)
            .Add(mcFldInstrument & CType(mFrmRemissierMast, Object).cmbInstrument.Text)
            Dim entityTypeField = .Add(mcFldEntityType & CType(mFrmRemissierMast, Object).cmbEntityType.Text)
            Dim charOprField = .Add(mcFldCharOpr & CType(mFrmRemissierMast, Object).cmbCharOpr.Text)
            Dim rcvdDPName = .Add(mcFldRcvdDpName & CType(mFrmRemissierMast, Object).txtRcvdDpName.Text)
            Dim dpSeqField = .Add(mcdpseqname & mFrmRemissierMast.mCucat)
        End With
    End Sub

End Class
