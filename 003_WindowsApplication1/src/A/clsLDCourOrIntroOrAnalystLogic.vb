' Builds the SQL and runs the search and browse dialogs for a master form that serves one of three
' purposes: courier, introducer or analyst. Each query is fetched from objMasterDetails once per
' purpose, and ChooseByPurpose keeps the one that matches the owner form's CurrentFormPurpose. A
' search or browse result is split into parts, and the first two are passed to the owner's
' FindIndex to move to the chosen record. Option Compare Text makes string comparisons here, such
' as the institution code check, ignore case.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress.XtraEditors
Imports TORVEDOR.clsLDmasterDetails

Namespace Global.A

Class clsLDCourOrIntroOrAnalystLogic


    Dim objMasterDetails As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Holds a new, separate form instance until the owner-taking constructor replaces it, so the
    ''' parameterless constructor leaves the logic working against a form that is not the caller's.
    ''' </summary>
    Dim frmMaster As New WindowsApplication1.FrmLDCourOrIntroOrAnalystMaster
    Sub New()


    End Sub

    Sub New(ByVal frmOwner As WindowsApplication1.FrmLDCourOrIntroOrAnalystMaster)

        frmMaster = frmOwner

    End Sub
    Friend Function IsCourier() As Boolean

        Return frmMaster.CurrentFormPurpose.Equals(WindowsApplication1.FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier)
    End Function

    Friend Function IsAnalyst() As Boolean

        Return frmMaster.CurrentFormPurpose.Equals(WindowsApplication1.FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst)
    End Function

    ''' <summary>
    ''' Returns the argument that matches the current purpose, so Introducer yields introducerValue.
    ''' A purpose outside the three cases leaves result unassigned, and the function returns
    ''' Nothing.
    ''' </summary>
    Friend Function ChooseByPurpose(ByVal courierValue As Object, ByVal introducerValue As Object, ByVal analystValue As Object) As Object

        Dim result As Object

        Select Case frmMaster.CurrentFormPurpose

            Case WindowsApplication1.FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier
                result = courierValue
            Case WindowsApplication1.FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Introducer
                result = introducerValue

            Case WindowsApplication1.FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst
                result = analystValue


        End Select
        Return result
    End Function

    Friend Sub FillFirmNumbers()
        Dim strSql As String
        Dim arrColumns() As String

        strSql = String.Empty

        Dim strCourierSql As String

        Dim strIntroducerSql As String

        Dim strAnalystSql As String


        ' Codes 4, 5 and 6 give the firm-number query for courier, introducer and analyst. All
        ' three are built, but only the chosen one is used.
        strCourierSql = objMasterDetails.getLDCourtOrintroOrAnalystMaster(gstrCERSAL, 4, "", "", gstrInstCode)

        strIntroducerSql = objMasterDetails.getLDCourtOrintroOrAnalystMaster(gstrCERSAL, 5, "", "", gstrInstCode)

        strAnalystSql = objMasterDetails.getLDCourtOrintroOrAnalystMaster(gstrCERSAL, 6, "", "", gstrInstCode)

        strSql = ChooseByPurpose(strCourierSql, strIntroducerSql, strAnalystSql)

        ' The firm-number combo is filled with the single SUINSCODE column.
        arrColumns = {SUINSCODE}
        frmMaster.FillDNFillDisplay(strSql, arrColumns,
              frmMaster.chkCboEditFirmNo, gstrInstCode)
    End Sub

    Friend Function GetMasterValue() As String

    End Function

    ''' <summary>
    ''' Codes 1, 2 and 3 select the courier, introducer and analyst list queries. listType changes
    ''' the result only through the third argument passed to getLDCourtOrintroOrAnalystMaster.
    ''' </summary>
    Friend Function GetSearchListSql(Optional ByVal listType As Integer = 2) As String

        Dim strCourierSql As String


        strCourierSql = objMasterDetails.getLDCourtOrintroOrAnalystMaster(gstrCERSAL, 1, listType, "", gstrInstCode)

        Dim strIntroducerSql As String
        strIntroducerSql = objMasterDetails.getLDCourtOrintroOrAnalystMaster(gstrCERSAL, 2, listType, "", gstrInstCode)

        Dim strAnalystSql As String

        strAnalystSql = objMasterDetails.getLDCourtOrintroOrAnalystMaster(gstrCERSAL, 3, listType, "", gstrInstCode)
        If listType = 3 Then

            Return ChooseByPurpose(strCourierSql, strIntroducerSql, strAnalystSql)

        End If

        Return ChooseByPurpose(strCourierSql, strIntroducerSql, strAnalystSql)

    End Function

    Friend Sub ShowAnalystSearch()

        Dim strSql As String


        Dim strColWidth As String
        Dim strOrderBy As String
        Dim strSearchFields As String

        strSql = String.Empty

        strColWidth = String.Empty
        strOrderBy = String.Empty
        strSearchFields = String.Empty

        strSql = GetSearchListSql(3)

        ' For the LDSoldevio institution the query is decrypted with rowLimits, and only the text
        ' before the first strSeparator1 is kept as the search SQL.
        If gstrInstCode = LDSoldevio Then
            strSql = CCMService.Common.CommonCryptoEngine.DecryptSql(strSql, rowLimits)
            Dim arrSqlParts = Split(strSql, strSeparator1)
            strSql = arrSqlParts(0)
        End If


        ' The search fields depend on the purpose, while the three column widths stay fixed.
        strSearchFields = ChooseByPurpose("LDCillorOrAnalystNo", "analyst_firstname", "analyst_surname")
        strColWidth = "100,200,200"

        Dim frmSearch As WindowsApplication1.frmCommonSearch

        frmSearch = New WindowsApplication1.frmCommonSearch
        With frmSearch
            .pcSearchFormCap = "Analyst Master Search" & frmMaster.FormName
            .Height = 348
            .SearchSQL = strSql
            .pcColWidth = strColWidth
            .OrderBy = strOrderBy
            .SearchFiledsList = strSearchFields


            Dim dlgResult As DialogResult = .ShowDialog(Me.frmMaster)

        End With

        Dim arrResult() As String

        ' The returned string is split on ";". Part 1 is the number used in the
        ' LDCillorOrAnalystNo filter, and part 0 is FindIndex's second argument. With fewer than
        ' two parts, nothing is located.
        arrResult = Split(frmSearch.pcSearchRetString, ";")
        ' The dialog is disposed only after its return string has been read.
        frmSearch.Dispose()

        If arrResult.Count > 1 Then
            frmMaster.FindIndex(String.Format("LDCillorOrAnalystNo = '{0}'", arrResult(1)), arrResult(0), True, False)
        End If

    End Sub

    Friend Sub ShowAnalystBrowse()
        Dim strColWidth As String
        Dim strBrowseFields As String
        Dim strBrowseSql As String


        strColWidth = String.Empty
        strBrowseFields = String.Empty
        strBrowseSql = GetSearchListSql(2)
        strColWidth = "100,200"

        strBrowseFields = ChooseByPurpose("analyst_Firstname", "analyst_logoskey", "analyst_Surname")

        Dim frmBrowse As New WindowsApplication1.FrmCommonBrowse
        With frmBrowse

            .pcBrowFormCap = "Analyst Master Browse" & frmMaster.FormName
            ' The owner's GetOrderBy text is appended directly to the browse SQL, so that SQL must
            ' end where an ORDER BY clause can follow.
            .pcBrowQuery = strBrowseSql + frmMaster.GetOrderBy()

            .pcColWidth = strColWidth
            .pcBrowseInputString = strBrowseFields
            .mbmultivalue = True
            Dim dlgResult As DialogResult
            dlgResult = .ShowDialog(Me.frmMaster)
            ' With no return string, the dialog is disposed and the method exits without moving
            ' the form.
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Return
            End If

        End With
        Dim arrResult() As String
        Dim strFilter As String


        ' Unlike the search result, the browse result is split on strSeparator2.
        arrResult = Split(frmBrowse.pcBrowRetString, strSeparator2)
        frmBrowse.Dispose()
        If arrResult.Count > 1 Then

            strFilter = String.Format("LDCillorOrAnalystNo = '{0}'", arrResult(1))
            frmMaster.FindIndex(strFilter, arrResult(0), True, False)

        End If

    End Sub

    ''' <summary>
    ''' Enforces fill order. A second or third value needs a first, and a third needs a second. A
    ''' tooltip goes on the field that breaks the order, and the function returns False. Example:
    ''' first "A", second empty, third "C" passes the first test, fails the second, and flags
    ''' txtSecond. All three empty returns True.
    ''' </summary>
    Public Function ValidateNameFields(ByRef txtFirst As TextEdit, ByRef txtSecond As TextEdit, ByRef txtThird As TextEdit) As Boolean
        If (Not txtSecond.Text.Trim.Equals(String.Empty) Or Not txtThird.Text.Trim.Equals(String.Empty)) AndAlso txtFirst.Text.Trim.Equals(String.Empty) Then
            frmMaster.moCcmTooltip.ShowToolTip(txtFirst, "", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not txtThird.Text.Trim.Equals(String.Empty) AndAlso txtSecond.Text.Trim.Equals(String.Empty) Then
            frmMaster.moCcmTooltip.ShowToolTip(txtSecond, "", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

End Class

End Namespace
