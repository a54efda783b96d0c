' Loads one DSA master record into the entry controls, routes toolbar clicks to the form's own
' events, resets the form on cancel and lets the user pick a record from a browse dialog. Browsing
' builds a listing query, shows FrmCommonBrowse, and passes the chosen DSA_CODE to FillDsafields,
' which queries again and fills every field. Both queries pass through the same Oracle-only step
' before FInog_GetData: a random token is appended as a SQL comment, the text is logged, then it
' is encrypted. Exceptions go to FSetGlobalErrorString. With Option Compare Text, every string "="
' here ignores case.
Option Compare Text
Imports CCMService.Common.CommonCryptoEngine
Imports CCMService.Common.Logger
Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used by FCancel to put the toolbar into its navigation state.
    ''' </summary>
    Dim ToolBarFunction As LDToolBar
    ''' <summary>
    ''' Clears the form's controls and switches editing on in FCancel.
    ''' </summary>
    Dim commonfunctions As LDcommonFunctions
    ''' <summary>
    ''' Set to GN_INOG_EDIT_RECORD when the form is cancelled back to entry.
    ''' </summary>
    Dim msCaller As String

    Private Sub FillDsafields(ByVal vCode As String)
        Dim dt_DSACODE As DataTable
        Dim FCriteria As String = ""

        Try
            ' A String compared with Nothing by "=" is treated as empty, so both Nothing and ""
            ' exit here.
            If vCode = Nothing Then Exit Sub

            Dim vErrorString As String = ""
            FCriteria = ""
            FCriteria = FCriteria & "SELECT A.DSA_CODE, A.DSA_NAME, "
            FCriteria = FCriteria & "A.REGION_CODE, R.REGION_NAME, "
            FCriteria = FCriteria & "A.BRANCH_CODE, B.BRANCH_NAME, "
            FCriteria = FCriteria & "A.ADDRESS1, A.ADDRESS2, A.ADDRESS3, "
            FCriteria = FCriteria & "A.CITY_CODE, A.PIN_CODE, A.STATE_CODE, "
            FCriteria = FCriteria & "A.COUNTRY, A.PHONE_NO, A.FAX_NO, "
            FCriteria = FCriteria & "A.MOBILE_NO, A.SEND_SMS, A.EMAILID, "
            FCriteria = FCriteria & "A.CONTACT_PERSON, A.DSA_ASSOCIATION "
            FCriteria = FCriteria & "FROM INOG_DSAMAST A "
            FCriteria = FCriteria & "LEFT JOIN INOG_REGIONMAST R ON R.REGION_CODE = A.REGION_CODE "
            FCriteria = FCriteria & "LEFT JOIN INOG_BRANCHMAST B ON B.BRANCH_CODE = A.BRANCH_CODE "
            ' The code is trimmed and its single quotes doubled, so O'NEIL becomes the literal
            ' 'O''NEIL' and stays one SQL string.
            FCriteria = FCriteria & "WHERE A.DSA_CODE = '" & vCode.Trim.Replace("'", "''") & "'"

            ' The token follows "--", so it is a line comment and does not change the rows
            ' returned; Rnd gives a value from 0 up to but not including 1.
            If MAppDBServerType = GN_SERVER_TYPE_ORACLE Then
                MSqlToken = CStr(Rnd())
                FCriteria = FCriteria & " --" & MSqlToken
                WriteLog(CCMService.Common.LogCategory.Debug, "SQL : " & FCriteria)
                ' The plain SQL is logged before this line and the encrypted form after it.
                FCriteria = EncryptSql(FCriteria, "<sql-encryption-key>")
                WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL : " & FCriteria)
            End If

            dt_DSACODE = FInog_GetData(FCriteria, MConnectionString, MProviderName, MCompanyCodes(0), vErrorString, MAppDBServerType)

            ' The first two characters are a status code, "00" meaning success, and the rest is
            ' the message shown. A status shorter than two characters makes Substring throw, which
            ' the Catch handles.
            If vErrorString.Trim.Substring(0, 2) <> "00" Then
                Dim vMsgString As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(vErrorString.Substring(2).Trim, GN_INOG_EXCEPTION & " " & Me.Text, MessageBoxButtons.OK)
            End If

            ' Only row 0 is read, since the WHERE clause selects a single DSA_CODE. Names from the
            ' LEFT JOINs can be DBNull, and DBNull.ToString gives "", so such boxes are cleared.
            If dt_DSACODE.Rows.Count > 0 Then

                ctxtDSACode.Text = Trim(dt_DSACODE.Rows(0)("DSA_CODE").ToString())
                ctxtDSAName.Text = Trim(dt_DSACODE.Rows(0)("DSA_NAME").ToString())
                leRegionCode.Text = Trim(dt_DSACODE.Rows(0)("REGION_CODE").ToString())
                ctxtRegionName.Text = Trim(dt_DSACODE.Rows(0)("REGION_NAME").ToString())
                leBranchCode.Text = Trim(dt_DSACODE.Rows(0)("BRANCH_CODE").ToString())
                ctxtBranchName.Text = Trim(dt_DSACODE.Rows(0)("BRANCH_NAME").ToString())
                ctxtAddress1.Text = Trim(dt_DSACODE.Rows(0)("ADDRESS1").ToString())
                ctxtAddress2.Text = Trim(dt_DSACODE.Rows(0)("ADDRESS2").ToString())
                ctxtAddress3.Text = Trim(dt_DSACODE.Rows(0)("ADDRESS3").ToString())
                leCityMast.Text = Trim(dt_DSACODE.Rows(0)("CITY_CODE").ToString())
                ctxtPinCode.Text = Trim(dt_DSACODE.Rows(0)("PIN_CODE").ToString())
                leStateMast.Text = Trim(dt_DSACODE.Rows(0)("STATE_CODE").ToString())


                ' DataTable column lookup falls back to a case-insensitive match, so "Country"
                ' finds COUNTRY.
                ctxtCountry.Text = Trim(dt_DSACODE.Rows(0)("Country").ToString())

                ctxtPhonenumber.Text = Trim(dt_DSACODE.Rows(0)("PHONE_NO").ToString())
                ctxtFaxnumber.Text = Trim(dt_DSACODE.Rows(0)("FAX_NO").ToString())
                ctxtMobileNumber.Text = Trim(dt_DSACODE.Rows(0)("MOBILE_NO").ToString())
                ' Only "Y" checks the box; under Option Compare Text "y" counts too, while
                ' anything else, null included, leaves it unchecked.
                chkSendSMS.Checked = IIf(Trim(dt_DSACODE.Rows(0)("Send_SMS").ToString()) = "Y", True, False)
                ctxtEmailID.Text = Trim(dt_DSACODE.Rows(0)("EMAILID").ToString())
                ctxtContactPerson.Text = Trim(dt_DSACODE.Rows(0)("CONTACT_PERSON").ToString())


            End If
        Catch ex As Exception
            FSetGlobalErrorString(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Matches the clicked item's Name against the menu constants and raises only the first
    ''' matching event; an unknown name does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = LN_MENU_EXIT Then
                RaiseEvent Evh_Exit()
            ElseIf e.Item.Name = LN_MENU_NEW Then
                RaiseEvent Evh_New()
            ElseIf e.Item.Name = LN_MENU_SAVE Then
                RaiseEvent Evh_Save()
            ElseIf e.Item.Name = LN_MENU_DELETE Then
                RaiseEvent Evh_Delete()
            ElseIf e.Item.Name = LN_MENU_REFERSH Then
                RaiseEvent Evh_Refresh()
            ElseIf e.Item.Name = LN_MENU_EDIT Then
                RaiseEvent Evh_Edit()
            ElseIf e.Item.Name = LN_MENU_CANCEL Then
                RaiseEvent Evh_Cancel()
            ElseIf e.Item.Name = LN_MENU_BROWSE Then
                RaiseEvent Evh_Browse()
            ElseIf e.Item.Name = LN_MENU_PRINT Then
                RaiseEvent Evh_Print()
            End If

        Catch ex As Exception
            FSetGlobalErrorString(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form and enables editing before the toolbar is reset, then turns off Delete and
    ''' Refresh, matched here by Caption rather than Name.
    ''' </summary>
    Private Sub FCancel() Handles Me.Evh_Cancel

        commonfunctions.LD_ClearControls(Me)
        msCaller = GN_INOG_EDIT_RECORD
        commonfunctions.LD_EnableChange(Me, True)
        ToolBarFunction.LD_EnableDisableToolBar(brMainMenu, LN_CONST_NAVIGATION_CALLER)
        For Each obj In brMainMenu.Items
            If obj.Caption = LN_MENU_DELETE Or obj.Caption = LN_MENU_REFERSH Then
                obj.Enabled = False
            End If
        Next
        ' The navigator and the region and branch name boxes stay disabled while a new code is
        ' typed.
        DNFillDisplay.Enabled = False
        ctxtRegionName.Enabled = False
        ctxtBranchName.Enabled = False
        ctxtDSACode.Text = ""
        ctxtDSACode.Focus()
    End Sub

    Private Sub FBrowse() Handles Me.Evh_Browse
        ' set the parameters for browse needed
        Dim vFrmCommonBrowse As New FrmCommonBrowse
        Dim vQrString As String = ""
        ' The blank first column gives 15 query columns, matching the 15 widths set below.
        vQrString = vQrString & "SELECT ' ' AS BLANK_SPACE, "
        vQrString = vQrString & "A.DSA_CODE, A.DSA_NAME, "
        vQrString = vQrString & "R.REGION_NAME, B.BRANCH_NAME, "
        vQrString = vQrString & "A.ADDRESS1, A.ADDRESS2, A.ADDRESS3, "
        vQrString = vQrString & "A.COUNTRY, A.PHONE_NO, A.FAX_NO, "
        vQrString = vQrString & "A.MOBILE_NO, A.SEND_SMS, A.EMAILID, A.CONTACT_PERSON "
        vQrString = vQrString & "FROM INOG_DSAMAST A "
        vQrString = vQrString & "LEFT JOIN INOG_REGIONMAST R ON R.REGION_CODE = A.REGION_CODE "
        vQrString = vQrString & "LEFT JOIN INOG_BRANCHMAST B ON B.BRANCH_CODE = A.BRANCH_CODE "

        If MAppDBServerType = GN_SERVER_TYPE_ORACLE Then
            MSqlToken = CStr(Rnd())
            vQrString = vQrString & " --" & MSqlToken
            WriteLog(CCMService.Common.LogCategory.Debug, "SQL : " & vQrString)
            vQrString = EncryptSql(vQrString, "<sql-encryption-key>")
            WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL : " & vQrString)
        End If

        ''Header Columns should be equal to Browse Query Columns
        With vFrmCommonBrowse
            .pcBrowFormCap = "WelriDor-Inognito"
            .pcColWidth = "500,500,500,500,500,500,500,500,500,500,500,500,500,500,500"

            .pcBrowQuery = vQrString

            ' The browse returns the chosen row's value in pcBrowRetString, which is used below as
            ' the DSA code.
            .pcBrowseInputString = "DSA_CODE"

            Dim vResult As DialogResult = .ShowDialog(Me)


            ' An empty result means nothing was chosen, so the form is left as it was.
            If .pcBrowRetString = String.Empty Then
                .Dispose()
                Exit Sub
            Else
                ' Loads the record again by code because the browse query lacks the region,
                ' branch, city, pin and state codes.
                FillDsafields(vFrmCommonBrowse.pcBrowRetString)
                ''Assign the current record
                DNFillDisplay.Position = .pnNetPosition
                ' The dialog is disposed only after its return string and position have been read.
                .Dispose()
                vFrmCommonBrowse = Nothing
            End If
        End With

    End Sub

End Class
