' Lets the shared courier/introducer/analyst master form serve three record kinds by swapping
' table names, column names and captions based on the form's _FormName. CheckFormPurpose is the
' single switch: every query, order-by clause and search field list is written three times and one
' copy is picked per call. The lookup dialogs (find and browse) build their SQL here, show a modal
' dialog owned by the form, split the returned string and hand the firm-number and code parts back
' to the form's FindIndex. Address validation reads the form's text boxes and reports problems
' through the form's tooltip control.
Option Compare Text

Friend Class CourierIntroMaster_Helper
    ''' <summary>
    ''' Every helper reads or drives this form instance, so it must be the form the user is actually
    ''' working in.
    ''' </summary>
    Private moCourIntroAnalyst As FrmLDCourOrIntroOrAnalystMaster

    ''' <summary>
    ''' Builds its own new form; use the overload below to attach the helper to an open form.
    ''' </summary>
    Public Sub New()
        moCourIntroAnalyst = New FrmLDCourOrIntroOrAnalystMaster
    End Sub

    Public Sub New(ByVal clsObject As FrmLDCourOrIntroOrAnalystMaster)
        moCourIntroAnalyst = clsObject
    End Sub

#Region " Check Form purpose "
    ''' <summary>
    ''' IsCourier
    ''' </summary>
    ''' <returns>Boolean True / False</returns>
    ''' <remarks></remarks>
    Friend Function IsCourier() As Boolean
        Return moCourIntroAnalyst._FormName.Equals(FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier)
    End Function
    ''' <summary>
    ''' IsAnalyst
    ''' </summary>
    ''' <returns>Boolean True / False</returns>
    ''' <remarks></remarks>
    Friend Function IsAnalyst() As Boolean
        Return moCourIntroAnalyst._FormName.Equals(FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst)
    End Function

    ''' <summary>
    ''' Returns whichever of the three arguments matches the form's purpose, so callers pass
    ''' courier, introducer and analyst variants in that fixed order.
    ''' </summary>
    Friend Function CheckFormPurpose(ByVal pCourier As Object, ByVal pIntroducer As Object, ByVal pAnalyst As Object) As Object
        Select Case moCourIntroAnalyst._FormName
            Case FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier
                Return pCourier
            Case FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Introducer
                Return pIntroducer
            Case FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst
                Return pAnalyst
        End Select
        ' No purpose matched, so callers receive Nothing instead of a query or clause.
        Return Nothing
    End Function
#End Region


#Region " Fill Display Panel "
    Friend Sub FillDNFillDisplay_Helper()
        Dim lcquery As String = String.Empty
        Dim lcItemList() As String = Nothing
        ' GROUP BY on the code column yields each code once, sorted, and the "Code" alias must
        ' match the single item name set below.
        lcquery = CheckFormPurpose(" select  ccouriercode as ""Code""  from tblcourier@cmldlink group by ccouriercode order by ccouriercode ", " select  cintroducercode as ""Code""  from tblintroducer@cmldlink  group by cintroducercode  order by cintroducercode  ", " select  canalystcode as ""Code"" from tblanalyst@cmldlink group by canalystcode order by canalystcode  ")

            ReDim lcItemList(0)
            lcItemList(0) = ("Code")

            ' The one-entry item list names the aliased "Code" column, which the form uses to fill
            ' its chkCboEditFirmNo control.
            moCourIntroAnalyst.FillDNFillDisplay(lcquery, lcItemList, moCourIntroAnalyst.chkCboEditFirmNo)

    End Sub
#End Region

#Region " Get Order By "

    Friend Function GetOrderBy_Helper() As String
        Return CheckFormPurpose("order by ccouriercode", "order by cintroducercode", "order by canalystcode")
    End Function

#End Region

#Region "Get Display Query"

    ''' <summary>
    ''' A value of 3 returns six columns (FirmNumber, Code, Name, Address1–3); any other value,
    ''' including the default 2, also adds City, Pincode, State and Country.
    ''' </summary>
    Friend Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return CheckFormPurpose("select tblcourier.cfirmnumber as ""FirmNumber"",        ccouriercode as ""Code"",        trim(ccouriername) as ""Name"",        trim(ccourieraddress1) as ""Address1"",        trim(ccourieraddress2) as ""Address2"",        trim(ccourieraddress3) as ""Address3""   from tblcourier@cmldlink ", "select cfirmnumber  as ""FirmNumber"",        cintroducercode as ""Code"",        trim(cintroducername) as ""Name"",         trim(cintroduceraddress1) as ""Address1"",        trim(cintroduceraddress2) as ""Address2"",        trim(cintroduceraddress3) as ""Address3""   from tblintroducer@cmldlink ", "select cfirmnumber as ""FirmNumber"",        canalystcode as ""Code"",        trim(canalystname) as ""Name"",        trim(canalystaddress1) as ""Address1"",        trim(canalystaddress2) as ""Address2"",        trim(canalystaddress3) as ""Address3""   from tblanalyst@cmldlink ")
        Else
            Return CheckFormPurpose("select tblcourier.cfirmnumber as ""FirmNumber"",        ccouriercode as ""Code"",        trim(ccouriername) as ""Name"",        trim(ccourieraddress1) as ""Address1"",        trim(ccourieraddress2) as ""Address2"",        trim(ccourieraddress3) as ""Address3"",        ccouriercity as ""City"",        ncourierpincode as ""Pincode"",       ccourierstate  as ""State""  ,       ccouriercountry as ""Country""   from tblcourier@cmldlink ", "select cfirmnumber  as ""FirmNumber"",        cintroducercode as ""Code"",        trim(cintroducername) as ""Name"",         trim(cintroduceraddress1) as ""Address1"",        trim(cintroduceraddress2) as ""Address2"",        trim(cintroduceraddress3) as ""Address3"",        cintroducercity as ""City"",        nintroducerpincode as ""Pincode"",        cintroducerstate  as ""State"" ,        cintroducercountry as ""Country""  from tblintroducer@cmldlink ", "select cfirmnumber as ""FirmNumber"",        canalystcode as ""Code"",        trim(canalystname) as ""Name"",        trim(canalystaddress1) as ""Address1"",        trim(canalystaddress2) as ""Address2"",        trim(canalystaddress3) as ""Address3"",        canalystcity as ""City"",        nanalystpincode as ""PinCode"",        canalyststate as ""State""  ,        canalystcountry as ""Country""  from tblanalyst@cmldlink ")
        End If
    End Function

#End Region

#Region " On Find "
    Friend Sub OnFind_helper()
        Dim lcQuery As String = String.Empty
        Dim lcColWidth As String = String.Empty
        Dim lcOrderBy As String = String.Empty
        Dim lcFieldList As String = String.Empty

        ' The find dialog uses the shorter six-column query.
        lcQuery = GetDisplayQuery_Helper(3)

        ' Entries are separated by "¥" and each pairs a caption with a qualified column using "§",
        ' for example "LD-FirmNumber§tblcourier.cfirmnumber".
        lcFieldList = CheckFormPurpose("LD-FirmNumber§tblcourier.cfirmnumber¥LD-CourierCode§tblcourier.ccouriercode¥LD-CourierName§tblcourier.ccouriername ", "LD-FirmNumber§tblintroducer.cfirmnumber¥LD-CourierCode§tblintroducer.cintroducercode¥LD-CourierName§tblintroducer.cintroducername ", "LD-FirmNumber§tblanalyst.cfirmnumber¥LD-AnalystCode§tblanalyst.canalystcode¥LD-AnalystName§tblanalyst.canalystname ")

        lcColWidth = "100,100,200,50"
        lcOrderBy = CheckFormPurpose(" order by ccouriercode ", " order by cintroducercode", " order by canalystcode")

        Dim loSearch As New frmCommonSearch
        loSearch.pcSearchFormCap = "Find : LD-" & moCourIntroAnalyst.FormName
        With loSearch
            .Height = 348
            .SearchSQL = lcQuery
            .pcColWidth = lcColWidth
            .OrderBy = lcOrderBy
            .SearchFiledsList = lcFieldList
            ' Modal: the code below runs only after the user closes the search dialog.
            .ShowDialog(moCourIntroAnalyst)
        End With

        ' The return string is split on "¥"; a cancelled or empty result yields a single element,
        ' which the count check below skips.
        Dim lcSplitstr() As String = Split(loSearch.pcSearchRetString, "¥")
        loSearch.Dispose()

        If lcSplitstr.Count > 1 Then
            ' For a return of "001¥C01" this builds CODE='C01' and passes "001" as FindIndex's
            ' second argument.
            Dim lcFindCriteria As String = String.Format("CODE='{0}'", lcSplitstr(1))
            moCourIntroAnalyst.FindIndex(lcFindCriteria, lcSplitstr(0), True, False)
        End If

    End Sub

#End Region

#Region " On Browse "
    Friend Sub OnBrowse_helper()

        Dim lcColWidth As String = String.Empty
        Dim lcQuery As String = String.Empty
        Dim laArr() As String
        lcColWidth = "100,100,300,100"
        ' Browse uses the full ten-column query, and the form's own GetOrderBy is appended below.
        lcQuery = GetDisplayQuery_Helper()

        Dim InputString As String = String.Empty

        ' The browse column list includes nfinancialyear, which neither display query selects.
        InputString = CheckFormPurpose("cfirmnumber,nfinancialyear,ccouriercode,ccouriername ", "cfirmnumber,nfinancialyear,cintroducercode,cintroducername ", "cfirmnumber,nfinancialyear,canalystcode,canalystname ")

        Dim loBrowse As New FrmCommonBrowse
        With loBrowse
            .pcBrowFormCap = "Browse : " & moCourIntroAnalyst.FormName
            .pcBrowQuery = lcQuery & moCourIntroAnalyst.GetOrderBy()
            .pcColWidth = lcColWidth
            .pcBrowseInputString = InputString
            .mbmultivalue = True
            .ShowDialog(moCourIntroAnalyst)

            ' A Nothing return means no selection, so the dialog is disposed here before leaving.
            If .pcBrowRetString Is Nothing Then .Dispose() : Exit Sub
        End With

        ' Unlike find, browse results are comma-separated; element 0 and element 1 are used the
        ' same way as in OnFind_helper.
        laArr = Split(loBrowse.pcBrowRetString, ",")
        loBrowse.Dispose()

        If laArr.Count > 1 Then
            Dim lcFindCriteria As String = String.Format("CODE='{0}'", laArr(1))
            moCourIntroAnalyst.FindIndex(lcFindCriteria, laArr(0), True, False)
        End If

    End Sub
#End Region

#Region " Check For Index"
    ''' <summary>
    ''' Enforces that address lines are filled in order, treating whitespace-only text as empty, and
    ''' shows a tooltip on the first gap.
    ''' </summary>
    Public Function CheckForAddressIndex(ByRef pcTxtAdd1 As DevExpress.XtraEditors.TextEdit,
                                         ByRef pcTxtAdd2 As DevExpress.XtraEditors.TextEdit,
                                         ByRef pcTxtAdd3 As DevExpress.XtraEditors.TextEdit) As Boolean

        ' Example: Address1 "", Address2 "", Address3 "X" matches this branch and points at
        ' Address 1, not Address 2.
        If (Not pcTxtAdd2.Text.Trim.Equals(String.Empty) _
           Or Not pcTxtAdd3.Text.Trim.Equals(String.Empty)) _
           AndAlso pcTxtAdd1.Text.Trim.Equals(String.Empty) Then
            moCourIntroAnalyst.moCcmTooltip.ShowToolTip(pcTxtAdd1, " Enter Value in Address 1 field.",
                                              System.Drawing.SystemIcons.Exclamation.ToBitmap(),
                                              DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not pcTxtAdd3.Text.Trim.Equals(String.Empty) _
            AndAlso pcTxtAdd2.Text.Trim.Equals(String.Empty) Then

            ' Reached only when Address1 has text; for "A", "", "X" the gap is Address 2.
            moCourIntroAnalyst.moCcmTooltip.ShowToolTip(pcTxtAdd2, " Enter Value in Address 2 field.",
                                          System.Drawing.SystemIcons.Exclamation.ToBitmap(),
                                          DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        ' All three empty, or filled without gaps, passes.
        Return True
    End Function
#End Region

End Class
