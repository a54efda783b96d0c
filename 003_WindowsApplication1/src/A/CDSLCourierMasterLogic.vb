' Builds SQL text for listing, searching and browsing courier records, and submits the courier
' form's field values to a stored procedure. The one shared state is the form reference set by
' either constructor; the methods read its database link name, field text and caption from it.
' GetListQuery supplies the SQL for ShowSearch and ShowBrowse. Those two open common dialogs,
' split the returned string, and pass its first value to the form's FindIndex. ExecuteTransaction
' collects values through FillParameters, runs the procedure named by GetProcedureName, and
' returns the outcome text through its ByRef message.
Option Compare Text
Option Strict Off
Imports WindowsApplication1
Imports System.Data
Imports CCMService
Imports System.String
Imports Oracle.ManagedDataAccess
Imports TORVEDOR
Namespace Global.A
    Friend Class CDSLCourierMasterLogic

        ''' <summary>
        ''' Form whose controls, link name and caption the methods read, and which owns the dialogs
        ''' they open.
        ''' </summary>
        Private moCourierMaster As WindowsApplication1.FrmCDSLCourierMaster

        ''' <summary>
        ''' Creates its own form instance, so values read later come from that new form, not from
        ''' one already on screen.
        ''' </summary>
        Public Sub New()
            moCourierMaster = New WindowsApplication1.FrmCDSLCourierMaster
        End Sub

        Public Sub New(ByVal courierMaster As WindowsApplication1.FrmCDSLCourierMaster)
            moCourierMaster = courierMaster
        End Sub

        Friend Function GetOrderBy() As String
            Return Resources.msgQueryNotVald
        End Function

        ''' <summary>
        ''' Only queryType 3 uses ClistCourierMstQry as the base; any other value, including the
        ''' default 2, uses CListCourierAddQry. Both branches append the same branch and DP table
        ''' clauses. When GetDBLinkName equals csDBLINK, each table name is the literal name, then
        ''' the link, then msgLink. Otherwise it is the resource table name followed by the link.
        ''' </summary>
        Friend Function GetListQuery(Optional ByVal queryType As Integer = 2) As String
            If queryType = 3 Then
                Return Resources.ClistCourierMstQry & "," & "D.DIST_BRANCH_CODE" & _
                IIf(moCourierMaster.GetDBLinkName = csDBLINK, "BANK_BRANCH_MAST" & moCourierMaster.GetDBLinkName & Resources.msgLink, Resources.RBANK_BRANCH_MAST & moCourierMaster.GetDBLinkName) & "B " & ",D.DIST_CD" & _
                IIf(moCourierMaster.GetDBLinkName = csDBLINK, "DP_ID_MAST" & moCourierMaster.GetDBLinkName & Resources.msgLink, Resources.RDP_ID_MAST & moCourierMaster.GetDBLinkName) & "D " & vbCrLf
            Else
                Return Resources.CListCourierAddQry & "," & "D.DIST_BRANCH_CODE" & _
           IIf(moCourierMaster.GetDBLinkName = csDBLINK, "BANK_BRANCH_MAST" & moCourierMaster.GetDBLinkName & Resources.msgLink, Resources.RBANK_BRANCH_MAST & moCourierMaster.GetDBLinkName) & "B " & ",D.DIST_CD" & _
           IIf(moCourierMaster.GetDBLinkName = csDBLINK, "DP_ID_MAST" & moCourierMaster.GetDBLinkName & Resources.msgLink, Resources.RDP_ID_MAST & moCourierMaster.GetDBLinkName) & "D " & vbCrLf
            End If
        End Function

        Friend Function GetProcedureName() As String
            ' The procedure name comes from the form's GetProperValue, given the three
            ' msgCourierMst constants.
            Return moCourierMaster.GetProperValue(msgCourierMst, msgCourierMstClmn, msgCourierMstClmnSize)
        End Function

        ''' <summary>
        ''' Returns True only when the first two characters of the procedure result equal msgYes. In
        ''' that case message holds the trimmed text after the first csIsDup. Otherwise message
        ''' holds the whole result, which is shown in an information box before returning False.
        ''' </summary>
        Friend Function ExecuteTransaction(ByRef message As String) As Boolean
            Dim parameters As New ArrayList
            FillParameters(parameters)
            ' With Option Strict Off, result is an Object, and the Substring and Split calls below
            ' bind late.
            Dim result As Object = DataHelper.ExecuteProcedure(GetProcedureName(), parameters, gsUserId, gsMachineName, gsDbParams(0), 1)
            ' For example, if the result starts with msgYes and contains one csIsDup,
            ' resultParts(1) is the text after that separator.
            If result.Substring(0, 2) = Resources.msgYes Then
                Dim resultParts() As String
                resultParts = Split(result, csIsDup)
                message = resultParts(1).Trim
            Else
                message = result
                Dim messageResult As DialogResult
                messageResult = msgInformation(message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, _
                moCourierMaster)
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Fills the form's display grid from QstrList, the branch table named by the same
        ''' link-name rule as GetListQuery, and the two condition resources.
        ''' </summary>
        Friend Sub FillDisplayList()
            Dim listQuery As String
            Dim orderColumns() As String
            listQuery = Resources.QstrList & IIf(moCourierMaster.GetDBLinkName = csDBLINK, "BANK_BRANCH_MAST" & moCourierMaster.GetDBLinkName & Resources.msgLink, Resources.RBANK_BRANCH_MAST & moCourierMaster.GetDBLinkName) & Resources.QstrCond & Resources.QstrListCond
            ' ReDim orderColumns(0) creates a one-element array, so the grid is ordered by the
            ' single column QstrListOrd.
            ReDim orderColumns(0)
            orderColumns(0) = Resources.QstrListOrd
            moCourierMaster.FillDNFillDisplay(listQuery, orderColumns, Nothing, Nothing)
        End Sub

        Friend Sub ShowSearch()
            Dim columnWidths As String = String.Empty
            Dim orderBy As String = String.Empty
            Dim searchFields As String = String.Empty
            Dim searchQuery As String
            ' Search uses the queryType 3 form of the list SQL.
            searchQuery = GetListQuery(3)
            searchFields = Resources.CcourierSrchFlds
            columnWidths = Resources.ccolumnwidForFestival
            orderBy = GetOrderBy()
            Dim searchForm As New WindowsApplication1.frmCommonSearch
            searchForm.pcSearchFormCap = Resources.srchCap & moCourierMaster.Text
            With searchForm
                .Height = 348
                .SearchSQL = searchQuery
                .pcColWidth = columnWidths
                .OrderBy = orderBy
                .SearchFiledsList = searchFields
                Dim searchResult As DialogResult
                searchResult = .ShowDialog(moCourierMaster)
            End With
            Dim returnValues() As String
            ' Splits on Tilda and acts only when there are at least two parts. A return string
            ' with no Tilda yields one element, so no row is located.
            returnValues = Split(searchForm.pcSearchRetString, Resources.Tilda)
            ' The form is disposed only after its return string has been read.
            searchForm.Dispose()
            If returnValues.Count > 1 Then
                moCourierMaster.FindIndex(String.Format(Resources.cFilterRowByColVal, returnValues(0)), Nothing, True, False)
            End If
        End Sub

        Friend Sub ShowBrowse()
            Dim columnWidths As String = String.Empty
            Dim browseInput As String = String.Empty
            Dim browseQuery As String
            browseQuery = GetListQuery(2)
            columnWidths = Resources.CcourierBrowse
            browseInput = Resources.cShareCharge
            Dim browseForm As New WindowsApplication1.FrmCommonBrowse
            With browseForm
                .pcBrowFormCap = Resources.brwCap & moCourierMaster.Text
                ' The order clause is appended before the optional random suffix below, so that
                ' suffix follows it.
                .pcBrowQuery = browseQuery & GetOrderBy()
                .pcColWidth = columnWidths
                .pcBrowseInputString = browseInput
                .mbmultivalue = True
                ' When gsMachineImplemented equals CMBA, the query gets csORDER2 plus a random
                ' number from Rnd. The plain query is then logged, encrypted with key1, and logged
                ' again in its encrypted form.
                If gsMachineImplemented = Resources.CMBA Then
                    GnextVal = Rnd()
                    .pcBrowQuery &= csORDER2 & GnextVal
                    Common.Logger.WriteLog(Common.LogCategory.Query, csIndCustBrowseQuery & .pcBrowQuery)
                    .pcBrowQuery = Common.CommonCryptoEngine.EncryptSql(.pcBrowQuery, key1)
                    Common.Logger.WriteLog(Common.LogCategory.Query, "Encrypted Query:: " & .pcBrowQuery)
                End If
                .ShowDialog(moCourierMaster)
                ' A Nothing return string ends the method after disposing the dialog, with no row
                ' lookup.
                If .pcBrowRetString Is Nothing Then
                    .Dispose()
                    Exit Sub
                End If
            End With
            Dim returnValues() As String
            ' The first piece before csCol3BrowseSeparator is used as the filter value for
            ' FindIndex.
            returnValues = Split(browseForm.pcBrowRetString, csCol3BrowseSeparator)
            browseForm.Dispose()
            If returnValues.Count > 0 Then
                Dim filterText As String
                filterText = String.Format(Resources.cFilterRowByColVal, returnValues(0))
                moCourierMaster.FindIndex(filterText, Nothing, True, False)
            End If
        End Sub

        ''' <summary>
        ''' Builds 17 entries in a fixed order: csDeleteChar first, then 16 field values, each
        ''' prefixed by Tilda. Code, name and the three address lines are sent untrimmed; the later
        ''' text fields are trimmed. The order of these Add calls is the order ExecuteProcedure
        ''' receives the values in.
        ''' </summary>
        Private Sub FillParameters(ByRef parameters As ArrayList)
            With parameters
                Dim idxAction As Integer = .Add(csDeleteChar)
                Dim idxCode As Integer = .Add(Resources.Tilda & moCourierMaster.ctxtCode.Text)
                Dim idxName As Integer = .Add(Resources.Tilda & moCourierMaster.ctxtName.Text)
                Dim idxAdd1 As Integer = .Add(Resources.Tilda & moCourierMaster.ctxtAdd1.Text)
                .Add(Resources.Tilda & moCourierMaster.ctxtAdd2.Text)
                Dim idxAdd3 As Integer = .Add(Resources.Tilda & moCourierMaster.ctxtAdd3.Text)
                Dim idxCity As Integer = .Add(Resources.Tilda & moCourierMaster.moLocCombo.TxtEditCity.Text.Trim)
                Dim idxState As Integer = .Add(Resources.Tilda & moCourierMaster.moLocCombo.TxtEditState.Text.Trim)
                Dim idxCountry As Integer = .Add(Resources.Tilda & moCourierMaster.moLocCombo.TxtEditCountry.Text.Trim)
                Dim idxPincode As Integer = .Add(Resources.Tilda & moCourierMaster.ntxtPincode.Text.Trim)
                Dim idxPhone1 As Integer = .Add(Resources.Tilda & moCourierMaster.ntxtPhone1.Text.Trim)
                Dim idxPhone2 As Integer = .Add(Resources.Tilda & moCourierMaster.ntxtPhone2.Text.Trim)
                Dim idxFax As Integer = .Add(Resources.Tilda & moCourierMaster.ntxtFax.Text.Trim)
                Dim idxEmail As Integer = .Add(Resources.Tilda & moCourierMaster.ctxtEmailId.Text.Trim)
                Dim idxContact As Integer = .Add(Resources.Tilda & moCourierMaster.ctxtContactPerson.Text.Trim)
                .Add(Resources.Tilda & moCourierMaster.ctxtContactPerDesg.Text.Trim)
                ' mCucat is sent as held by the form rather than read from a text box.
                Dim idxCategory As Integer = .Add(Resources.Tilda & moCourierMaster.mCucat)
            End With
        End Sub

    End Class
End Namespace
