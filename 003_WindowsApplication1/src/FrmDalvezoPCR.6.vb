' Looks up a client by code, firm number or transaction number, copies the returned fields into
' the form's shared Current* values and editors, then asks each profile tab page to reload its
' request data and shows a status. LoadPCR builds the SELECT text for a view, choosing the filters
' by a mode number. When oraDB.oErrorMessage signals 1, it appends a random cry_str filter and
' encrypts the text before oraDB.ReadData runs it. TransNoLiteral normalises transaction numbers
' before they go into SQL. The validation helpers inspect btnCollection and the tab pages of
' tabCtrlProfile. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text
Imports CCMService
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraTabbedMdi
Imports System.Globalization


Partial Public Class FrmDalvezoPCR
    Inherits XtraForm


    ''' <summary>
    ''' Returns True once the form is filled, and also when ReadData gives Nothing. Returns False
    ''' when no row matches. After an exception is shown it ends without a Return, so the Boolean
    ''' default False comes back.
    ''' </summary>
    Public Function SearchClientCode(pClientCode As String, Optional ByVal showMsg As Boolean = False, Optional pFirmNumber As String = Nothing, Optional pbClearCurrentAdvRequest As Boolean = False, Optional pcTransNo As String = Nothing, Optional pcRequestStatusType As String = Nothing, Optional ByVal CurrentAdvRequestTypenew As Object = Nothing, Optional pbcallfromDirectTransfer As Boolean = False) As Boolean
        Try

            ' A call from direct transfer hides the profile-request and request-stage navigation
            ' groups before the lookup.
            If pbcallfromDirectTransfer Then
                Me.navgrpProfileReq.Visible = False
                Me.navgrpRequestStages.Visible = False

            End If


            ' The tmer flag runs OnStartOprationProcess first; the same flag makes the
            ' upload-document tabs be cleared further down.
            If (Me.tmer) Then
                Call OnStartOprationProcess()
            End If

            Dim dtClientCode As DataTable

            ' Cleared so CheckForCurrentButton cannot match buttons left over from the previous
            ' client.
            btnCollection.Clear()

            ' LoadPCR in its default mode (-1) filters by ld_code_no, firm_number and trans_no,
            ' each only when given.
            dtClientCode = oraDB.ReadData(LoadPCR(pClientCode, pFirmNumber, pcTransNo:=pcTransNo), oraDB.oErrorMessage)

            Dim strSql As String = ""

            ' Picks the highest pcr_no row for the transaction number; for example pcTransNo " 42
            ' " becomes "ld_code_no = 42", and a blank one is written as NULL.
            strSql = "select * from zensatro_pcr_mas where pcr_no in (select max(pcr_no) from zensatro_pcr_mas where ld_code_no = " & If(String.IsNullOrWhiteSpace(pcTransNo), "NULL", TransNoLiteral(pcTransNo)) & ")"

            ' Same cry_str and encryption step as in LoadPCR, applied to this second query.
            If oraDB.oErrorMessage = 1 Then
                oraDB.CryptString = Rnd()
                strSql = strSql & " AND cry_str = '" & oraDB.CryptString
                Logger.WriteLog(LogCategory.dbinfo, "onload: " & strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "True")
            End If




            Dim dtLastCode As DataTable = oraDB.ReadData(strSql, oraDB.oErrorMessage)


            ' A Nothing result is treated as success and leaves the form untouched.
            If dtClientCode Is Nothing Then Return True

            If dtClientCode.Rows.Count = 0 Then
                If showMsg Then
                    Dim dr = oraDB.ShowMessage("لا يوجد بيانات بهذا البحث", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                End If

                Return False
            End If


            Dim Lcompanyname As String = String.Empty
            Dim lcBranchName As String = String.Empty

            ' Every row overwrites the shared values, so with several rows the last one wins;
            ' BRANCH_NO, F_BRANCH_SEGMENT and Branch_Text are stored encrypted and go through
            ' oraDB.Decrypt.
            For Each dr As Object In dtClientCode.Rows
                CurrentCommonClientNumber = CInt(dr("common_client_number"))
                CurrentClientCode = dr("LD_CODE_NO").ToString.Trim
                CurrentFirmNumber = CStr(dr("firm_number"))
                CurrentLdCodeNo = dr("TRANS_NO").ToString().Trim
                ' CInt throws if TRANS_NO is not an integer, and the outer Catch reports it.
                CurrentTransNumber = CInt(dr("TRANS_NO"))
                CurrentBranchCode = CStr(oraDB.Decrypt(Of String)(dr("BRANCH_NO")))
                CurrentAccountType = CInt(dr("BRANCH_TYPE"))
                CurrentPCRRequestNo = CStr(oraDB.Decrypt(Of String)(dr("F_BRANCH_SEGMENT")))
                Lcompanyname = CStr(dr("COMPANY_NAME"))
                lcBranchName = CStr(oraDB.Decrypt(Of String)(dr("Branch_Text")))
                Me.cboStyle = CStr(dr("BUSINESS_TYPE"))
                CurrentFormCode = dr("FORM_CODE").ToString().Trim
                CurrentFormType = dr("UPDATE_USER").ToString().Trim
            Next

            LoadProfileNameCodeAna = CurrentAccountType

            stitemClient.Caption = CurrentLdCodeNo
            butEditClientCode.Text = CurrentLdCodeNo
            stitemPcrRequestNo.Caption = CurrentPCRRequestNo
            ctxtClName.Text = Lcompanyname

            butEditBranchCode.Text = CurrentBranchCode
            ctxtBranchName.Text = lcBranchName

            ctxtformnumber.Text = CurrentFormCode
            ctxtFormType.Text = CurrentFormType


            ' Runs before dtClientCode is disposed below, so it receives the full table.
            AddClientCodeInfo(dtClientCode)


            If tabCtrlProfile.TabPages.Count > 0 Then


                ' The first control on each page must implement IDataOperations, otherwise the
                ' call raises and the Catch reports it.
                For Each xtbp As XtraTabPage In tabCtrlProfile.TabPages

                    Dim dtb2e As IDataOperations = TryCast(xtbp.Controls(0), IDataOperations)
                    Dim x3 = dtb2e.LoadRequestData()

                Next

            End If

            If Me.tmer Then
                ' The pages are copied to a list before Clear so they can still be disposed once
                ' removed; each page's image is disposed after its page.
                Dim oldPages As New List(Of XtraTabPage)(tabCtrlUploadDoc.TabPages.Cast(Of XtraTabPage)())
                tabCtrlUploadDoc.TabPages.Clear()
                For Each oldPage As XtraTabPage In oldPages
                    Dim oldImage As Image = oldPage.Image
                    oldPage.Dispose()
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                Next
            End If

            dtClientCode.Dispose()

            ' With pbClearCurrentAdvRequest the stored advanced request type is dropped, so the
            ' inquiry setup below is skipped.
            If pbClearCurrentAdvRequest Then CurrentAdvRequestType = Nothing

            If CurrentAdvRequestType IsNot Nothing Then

                ' Each row of the latest pcr query prepares the inquiry environment from its
                ' request_code.
                For lnRow As Integer = 0 To dtLastCode.Rows.Count - 1
                    Me.PrepareControlEnviromentForInquiryAdv(CInt(dtLastCode.Rows(lnRow)("request_code").ToString()))
                Next

            End If

            If pbClearCurrentAdvRequest Then CurrentAdvRequestTypenew = Nothing

            ' CurrentAdvRequestTypenew is an Object, so RequestCode is resolved by late binding at
            ' run time.
            If CurrentAdvRequestTypenew IsNot Nothing Then
                Me.PrepareControlEnviromentForInquiryAdv(CInt(CurrentAdvRequestTypenew.RequestCode))
            End If

            ' The default status comes from cboStyle. A pcRequestStatusType longer than one
            ' character is converted by RequestTextCode, while a one-character or empty value is
            ' shown as given.
            Dim cclientstatus As String
            cclientstatus = RequestTextCode(Me.cboStyle)
            If Not pcRequestStatusType Is Nothing Then
                If pcRequestStatusType.Length > 1 Then
                    cclientstatus = RequestTextCode(pcRequestStatusType)
                Else
                    cclientstatus = pcRequestStatusType

                End If

            End If

            ucStatusInfo.ShowStatus(cclientstatus)

            Return True

        Catch ex As Exception

            oraDB.ShowErrorT(ex, Me)
        End Try


    End Function


    ''' <summary>
    ''' Mode -1 filters on the optional arguments. Modes 1 to 3 filter on account_status =
    ''' CheckForCurrentStatus, and mode 3 also uses the branch in butEditBranchCode. Mode 4 uses the
    ''' branch in CODE_CHK_NO, and mode 5 takes the highest request_code from the request view. Any
    ''' other mode, or an exception, returns Nothing.
    ''' </summary>
    Private Function LoadPCR(Optional pcClientCode As String = Nothing, Optional pFirmNumber As String = Nothing, Optional pByTransNo As Integer = -1, Optional CODE_CHK_NO As String = Nothing, Optional pcTransNo As String = Nothing) As String

        Try

            Dim strsql
            If pByTransNo = -1 Then

                strsql = "Select * from zensatro_client_vw " &
                    "Where ld_code_no is not null "

                ' Single quotes in text values are doubled so the value stays inside its SQL
                ' string literal.
                If Not pcClientCode Is Nothing Then strsql &= "And ld_code_no = '" & pcClientCode.Trim.Replace("'", "''") & "' "
                If Not pFirmNumber Is Nothing Then strsql &= "And firm_number = '" & pFirmNumber.Trim.Replace("'", "''") & "' "
                If Not pcTransNo Is Nothing Then strsql &= "and trans_no = " & TransNoLiteral(pcTransNo)


            ElseIf pByTransNo = 1 Then

                strsql = "Select * from zensatro_client_vw " &
                    "Where account_status =" & CheckForCurrentStatus

                If Not pcTransNo Is Nothing Then strsql &= "and trans_no = " & TransNoLiteral(pcTransNo)


            ElseIf pByTransNo = 2 Then

                strsql = "Select * from zensatro_client_vw " &
                   "Where account_status =" & CheckForCurrentStatus

                If Not pcTransNo Is Nothing Then strsql &= "and trans_no = " & TransNoLiteral(pcTransNo)

            ElseIf pByTransNo = 3 Then

                strsql = "Select * from zensatro_client_vw " &
                   "Where account_status =" & CheckForCurrentStatus

                If Not String.IsNullOrEmpty(butEditBranchCode.Text.Trim) Then strsql &= "and branch_no = '" & butEditBranchCode.Text().Trim.Replace("'", "''") & "' "

                If Not pcTransNo Is Nothing Then strsql &= "and trans_no = " & TransNoLiteral(pcTransNo)

            ElseIf pByTransNo = 4 Then

                strsql = "Select * from zensatro_client_vw " &
                  "Where account_status =" & CheckForCurrentStatus

                If Not CODE_CHK_NO Is Nothing Then
                    If Not String.IsNullOrEmpty(CODE_CHK_NO.Trim) Then strsql &= "and branch_no = '" & CODE_CHK_NO.Trim.Replace("'", "''") & "' "
                End If

            ElseIf pByTransNo = 5 Then
                strsql = "Select * " +
                   "from zensatro_client_request_vw1 " +
                   "Where request_code = (Select max(request_code) " +
                                           "from zensatro_client_request_vw1)"

            End If
            ' A random CryptString is appended as a cry_str filter and the text is logged before
            ' and after EncryptSql.
            If oraDB.oErrorMessage = "1" Then

                oraDB.CryptString = Rnd()
                strsql = strsql & " AND cry_str = '" & oraDB.CryptString
                Logger.WriteLog(LogCategory.dbinfo, "onload: " & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "True")

                Logger.WriteLog(LogCategory.dbinfo, "onload Sql: " & strsql)
            End If
            Return strsql
        Catch ex As Exception
            oraDB.ShowErrorT(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Blank input is returned as is. Otherwise the trimmed text is parsed as a signed Long, so "
    ''' 12 " gives "12" and "-7" gives "-7". Non-numeric or out-of-range text throws to the caller's
    ''' Catch.
    ''' </summary>
    Private Shared Function TransNoLiteral(pcTransNo As String) As String
        If String.IsNullOrWhiteSpace(pcTransNo) Then Return pcTransNo
        Return Long.Parse(pcTransNo.Trim(), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Despite the String return type it returns True or False converted to "True" and "False".
    ''' ReadData giving Nothing returns "True", no match clears the branch editors and shows a
    ''' tooltip, and an exception returns Nothing.
    ''' </summary>
    Private Function SearchBranchCode(pcBranchCode As String) As String

        Try

            Dim dt = oraDB.ReadData(LoadPCR(Nothing, Nothing, 4, CODE_CHK_NO:=pcBranchCode), Nothing)

            If dt Is Nothing Then
                Return True
            End If

            If dt.Rows.Count = 0 Then

                butEditBranchCode.Text = String.Empty
                CurrentBranchCode = String.Empty
                ctxtBranchName.Text = String.Empty
                toolTipHelper.ShowToolTip(butEditBranchCode, "لا يوجد بيانات", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
                Return False
            End If

            butEditBranchCode.Text = oraDB.Decrypt(Of String)(dt.Rows(0)("BRANCH_NO"))
            CurrentBranchCode = oraDB.Decrypt(Of String)(dt.Rows(0)("BRANCH_NO"))
            ctxtBranchName.Text = oraDB.Decrypt(Of String)(dt.Rows(0)("Branch_Text"))
            dt.Dispose()
            Return True
        Catch ex As Exception
            oraDB.ShowErrorT(ex, Me)
        End Try

    End Function

#Region "Function validation"

    ''' <summary>
    ''' True when any button in btnCollection has a Tag converting to pNumber. A Tag that CInt
    ''' cannot convert raises, and after the error is shown the result is False.
    ''' </summary>
    Private Function CheckForCurrentButton(pNumber As Integer) As Boolean

        Try
            Dim vButton = (From item As SimpleButton In btnCollection
                      Where CInt(item.Tag) = pNumber)

            Dim result = vButton.Count()

            If result = 0 Then Return False

            Return True
        Catch ex As Exception
            oraDB.ShowErrorT(ex, Me)
        End Try

    End Function
    ''' <summary>
    ''' Takes the first profile tab whose Tag equals pNumber and reads its control's RequestData.
    ''' The tuple is True with that data when it is not Nothing, and False with Nothing otherwise.
    ''' After an exception the whole tuple is Nothing.
    ''' </summary>
    Private Function CheckForExecusedType(pNumber As Integer) As Tuple(Of Boolean, RequestStructBase)

        Try
            Dim currentRequestData As RequestStructBase = Nothing
            If (tabCtrlProfile.TabPages.Count > 0) Then

                Dim vCurrentPage = (From item As XtraTabPage In tabCtrlProfile.TabPages Where CInt(item.Tag) = pNumber Select DirectCast(TryCast(item.Controls(0), IDataOperations).RequestData, RequestStructBase)).FirstOrDefault

                currentRequestData = vCurrentPage

            End If

            If currentRequestData IsNot Nothing Then
                Return New Tuple(Of Boolean, RequestStructBase)(True, currentRequestData)
            End If
            Return New Tuple(Of Boolean, RequestStructBase)(False, currentRequestData)
        Catch ex As Exception
            oraDB.ShowErrorT(ex, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Fails with a message when no request-type tab exists. Otherwise pages are checked in tab
    ''' order, and the first one failing ValidForSave is selected and stops the check.
    ''' </summary>
    Private Function CheckAllTabPages() As Boolean

        Try
            If tabCtrlProfile.TabPages.Count = 0 Then
                Dim dr = oraDB.ShowMessage("يجب اختيار نوع طلب لادخال البيانات", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

            If tabCtrlProfile.TabPages.Count > 0 Then

                For Each ttbp As XtraTabPage In tabCtrlProfile.TabPages

                    Dim dtb2e As IDataOperations = TryCast(ttbp.Controls(0), IDataOperations)


                    If dtb2e.ValidForSave() = False Then
                        tabCtrlProfile.SelectedTabPage = ttbp
                        Return False
                    End If
                Next

            End If

            Return True
        Catch ex As Exception
            oraDB.ShowErrorT(ex, Me)
        End Try
    End Function

#End Region


End Class
