' Holds the guardian-detail editors of a customer form and the handlers that fill and check them,
' all driven from the shared gfrmCustomer object, whose empty lcCustid makes most handlers return
' at once. F2 on any state box opens a common search dialog and writes back the first field of its
' delimited result; the bonafide lookup fills itself once from CMN_FLAG_MST when its handle is
' created. Phone boxes are reformatted on validation, and the date of birth is checked against the
' database date to decide whether the guardian group is enabled. A checkbox copies the
' correspondence address from loUsrGenInfo into the guardian fields. Option Compare Text makes
' string comparisons here case-insensitive, so a country of "india" equals "INDIA".
Option Compare Text

Imports System.Data.SqlClient
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports Renci.SshNet.Messages
Imports System.Data.Common

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtcdslguardianaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianname As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Enabled and disabled by dob_Validating according to age, account type and product.
    ''' </summary>
    Friend WithEvents grpcdslguardiandetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdslguardianstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardiancity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslguardianpincode As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Its text is compared with 2, 8 and 24 in dob_Validating to choose whether the guardian group
    ''' is disabled for a minor.
    ''' </summary>
    Friend WithEvents ntxtcdslproduct As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpcdsldob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lecdslguardiancountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslcorrcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslbonafideflag As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' This box and chkCDSLGuarAddSameasperm are kept exclusive: checking this one sets the other
    ''' to unchecked.
    ''' </summary>
    Friend WithEvents chkCDSLGuarAddSameascor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCDSLGuarAddSameasperm As DevExpress.XtraEditors.CheckEdit

    '============IT-130329 - import of CDSL data - restriction to change fields 27-11-2023
    Private Sub ctxtcdslcorrpincode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslcorrpincode.Validating
        If lecdslcorrcountry.Text = "INDIA" Then
        End If
    End Sub

    ''' <summary>
    ''' Shared by twelve state text boxes; sender is late-bound, so whichever box got F2 receives
    ''' the chosen value.
    ''' </summary>
    Private Sub Cust_States_KeyDown(sender As Object, e As KeyEventArgs) Handles _
        ctxtcdslshstate.KeyDown, ctxtcdslthstate.KeyDown, ctxtcdslguardianstate.KeyDown, _
        ctxtcdslcorrstate.KeyDown, ctxtcdslpermanentstate.KeyDown, ctxtcdslnomineestate.KeyDown, _
        ctxtcdsl2ndnomstate.KeyDown, ctxtcdsl2ndnmguardianstate.KeyDown, ctxtcdslnmguardianstate.KeyDown, _
        ctxtcdsl3rdnomstate.KeyDown, ctxtcdsl3rdnmguardianstate.KeyDown, ctxtpmsstate.KeyDown

        ' Created before Try so that the Finally block disposes it on every path, including the
        ' early Exit Sub below.
        Dim frm As New frmCommonSearch

        Try
            If gfrmCustomer.lcCustid = "" Then Exit Sub
            Select Case e.KeyCode
                Case Keys.F2
                    ' The global search code is set only for the duration of this dialog and reset
                    ' to empty right after it closes.
                    pcSearchCode = "103"
                    Dim diores As DialogResult = frm.ShowDialog(Me)
                    pcSearchCode = ""

                    ' An empty return string means nothing was picked, so the state box keeps its
                    ' current text.
                    If frm.pcSearchRetString <> "" Then
#If Not ccOTA Then
                        ' A limit of -1 keeps every piece; only the first piece is written back.
                        Dim larrReturnValue() As String = Split(frm.pcSearchRetString, gcDelim, -1, CompareMethod.Text)
#End If

                        sender.Text = larrReturnValue(0).ToString

                    End If
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        Finally
            frm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The DataSource Is Nothing guard makes the query run once, so a re-created handle does not
    ''' query again or add the column a second time.
    ''' </summary>
    Private Sub lecdslbonafideflag_HandleCreated(sender As Object, e As EventArgs) Handles lecdslbonafideflag.HandleCreated

        Dim lcquery As String = ""
        Dim lcCryptstr As String = ""
        Try
#If Not ccOTA Then
            With lecdslbonafideflag
                If .Properties.DataSource Is Nothing Then
                    lcquery = lcquery & "SELECT FLAG_SHORT_DESC,FLAG_DESC FROM CMN_FLAG_MST where FLAG_TYPE='BONADFIDE'  ORDER BY FLAG_SHORT_DESC"
                    ' When crypting is on, a fresh Rnd value is stored in the global gcOra_RandKey
                    ' and appended, and the whole text is encrypted before it goes to GetDataTable
                    ' with the same flag.
                    If gcRunCrypt = "Y" Then
                        gcOra_RandKey = Rnd()
                        lcquery = lcquery & " AND ghe_promotion_code = " & gcOra_RandKey
                        Logger.WriteLog(LogCategory.Information, "Encryoted Where Clause Passed without ledgercode and scrip name : " & lcquery)

                        lcquery = CommonCryptoEngine.EncryptSql(lcquery, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Information, "Encryoted Where Clause Passed ledgercode and scrip name : " & lcquery)
                    End If
                    .Properties.DataSource = modDataAccess.GetDataTable(lcquery, gcWebConnSql, gcOra_PrimaryKey, gcOra_PromoCode(0), lcCryptstr, gcRunCrypt).DefaultView
                    Dim lookUpColumnInfo1 As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    ' One visible column of width 20; the box shows FLAG_SHORT_DESC but stores
                    ' FLAG_DESC as its value.
                    lookUpColumnInfo1 = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FLAG_SHORT_DESC", 20, "FLAG_SHORT_DESC")

                    .Properties.Columns.Add(lookUpColumnInfo1)
                    .Properties.DisplayMember = "FLAG_SHORT_DESC"
                    .Properties.ValueMember = "FLAG_DESC"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
#End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by nine phone and mobile boxes of guardians, nominees, correspondence and PMS.
    ''' </summary>
    Private Sub Cust_Telephone_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _
        ctxtcdslguardiantelephone.Validating, ctxtcdslcorrtelephone.Validating, ctxtcdslnomineePhone.Validating, _
        ctxtcdsl2ndnomPhone.Validating, ctxtcdsl3rdnomPhone.Validating, ctxtcdslNomGuarPhone.Validating, _
        ctxtcdsl2ndnomgurphone.Validating, ctxtcdsl3rdnomgurPhone.Validating, ctxtpmsMobile.Validating

        ' Blank or whitespace-only input is left as it is, with Tag unchanged.
        If sender.Text.Trim = "" Then
        ElseIf sender.Text = "" Then
            sender.Properties.Tag = ""
        Else
            If sender.Text.IndexOf("") < 0 Then
                ' The raw typed text is kept in Properties.Tag before the formatted number
                ' replaces it.
                sender.Properties.Tag = sender.Text
                sender.Text = FormatPhoneNumber("", CStr(sender.Properties.Tag))
            End If
        End If

    End Sub


    Private Sub dob_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpcdsldob.Validating

        Dim ddob As Date
        Dim lcage As Long = 0
        Dim lnage As Integer = 0
        Dim dt As DataTable
        Dim lcquery As String
        Dim lcErrString As String = ""
        ' No customer loaded, or the promo code equals gcNull: the date is not checked at all.
        If gfrmCustomer.lcCustid = "" Then
            Exit Sub
        End If
#If Not ccOTA Then
        If gfrmCustomer.lcPromoCode = gcNull Then
            Exit Sub
        End If
#End If
        Try
            If ddpcdsldob.Text <> "" Then
                lcquery = ""
                ' The current date comes from the database server, not the local clock; the
                ' entered text is echoed back as gd_customer_dob, with single quotes doubled so it
                ' stays inside the literal.
                lcquery = lcquery & "select to_char(sysdate,'dd-Mon-yyyy') as sysdate, '" & ddpcdsldob.Text.Replace("'", "''") & "' as gd_customer_dob from Dual "

                If gcRunCrypt = "Y" Then
                    gcOra_RandKey = Rnd()
                    lcquery = lcquery & " AND ghe_promotion_code = " & gcOra_RandKey
                    Logger.WriteLog(LogCategory.Information, "Encryoted Where Clause Passed without ledgercode and scrip name : " & lcquery)

                    lcquery = CommonCryptoEngine.EncryptSql(lcquery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Information, "Encryoted Where Clause Passed ledgercode and scrip name : " & lcquery)
                End If
#If Not ccOTA Then
                dt = modDataAccess.GetDataTable(lcquery, gcWebConnSql, gcOra_PrimaryKey, gcOra_PromoCode(0), lcErrString, gcRunCrypt)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then

                        ' A future date cancels validation, so focus stays in the date box until
                        ' it is corrected.
                        If ddpcdsldob.Text > CDate(dt.Rows(0).Item("sysdate")) Then
                            Dim res As DialogResult
                            res = DevExpress.XtraEditors.XtraMessageBox.Show("Date of Birth can not be future date", "Invalid Date")
                            e.Cancel = True
                            Call ddpcdsldob.Focus()
                            Exit Sub
                        ElseIf (0 < Month(CDate(ddpcdsldob.Text))) > 12 Then
                            Dim res As DialogResult
                            res = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Month.", "Invalid Date")
                        End If
                        ' Adding 18 years to the birth date and comparing with the server date
                        ' tests for a minor: someone born 17 years ago gives a date one year
                        ' ahead, so the minor branch runs.
                        If DateAdd(DateInterval.Year, 18, CDate(dt.Rows(0).Item("gd_customer_dob"))) > CDate(dt.Rows(0).Item("sysdate")) Then
                            ' For a minor only account types 2, 3, 6 and 7 change anything;
                            ' products 2, 8 and 24 disable the guardian group, and any other
                            ' product enables it.
                            If gfrmCustomer.lnAccounttype = 2 Or gfrmCustomer.lnAccounttype = 3 Or gfrmCustomer.lnAccounttype = 6 Or gfrmCustomer.lnAccounttype = 7 Then
                                If gfrmCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = 2 Or gfrmCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = 8 Or gfrmCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = 24 Then
                                    gfrmCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                                Else
                                    gfrmCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True

                                End If
                            End If
                        Else
                            ' An adult of these account types has the group disabled and its
                            ' controls cleared; other account types leave the group untouched.
                            ' These lines act on the instance held by
                            ' gfrmCustomer.loUsrCDSLDetails.
                            If gfrmCustomer.lnAccounttype = 2 Or gfrmCustomer.lnAccounttype = 3 Or gfrmCustomer.lnAccounttype = 6 Or gfrmCustomer.lnAccounttype = 7 Then
                                gfrmCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                                For Each layoutitems As Object In gfrmCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Items
                                    ' Empty space items carry no control, so they are skipped
                                    ' before Control is read.
                                    If TypeOf layoutitems Is DevExpress.XtraLayout.EmptySpaceItem Then Continue For
                                    ' Matching is on the exact runtime type name, so a control
                                    ' whose type name is not listed keeps its state and text.
                                    Select Case layoutitems.Control.GetType().Name
                                        Case "SimpleLabelItem", "LayoutControlItem"
                                            layoutitems.Control.Enabled = False
                                            layoutitems.Control.Text = ""
                                        ' Text boxes are only disabled and keep their text, while
                                        ' lookups lose both Text and EditValue.
                                        Case "TextEdit"
                                            layoutitems.Control.Enabled = False
                                        Case "LookUpEdit"
                                            layoutitems.Control.Enabled = False
                                            layoutitems.Control.Text = ""
                                            layoutitems.Control.EditValue = ""
                                    End Select
                                Next
                            End If
                        End If
                    End If
                End If
#End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try

    End Sub

    Private Sub chkCDSLGuarAddSameascor_CheckedChanged(sender As Object, e As EventArgs) Handles chkCDSLGuarAddSameascor.CheckedChanged
        If gfrmCustomer.lcCustid = "" Then Exit Sub
        ' Without a guardian name the handler returns before copying, so the box keeps its new
        ' state while the fields stay unchanged.
        If ctxtcdslguardianname.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Guardian Name", "Information")
            Exit Sub
        End If
        Try
            ' CheckState 1 is Checked; unchecked and indeterminate both fall to the clearing
            ' branch.
            If chkCDSLGuarAddSameascor.CheckState = 1 Then
                chkCDSLGuarAddSameasperm.CheckState = 0
                ctxtcdslguardianaddress1.Text = gfrmCustomer.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdslguardianaddress2.Text = gfrmCustomer.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdslguardianaddress3.Text = gfrmCustomer.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdslguardiancity.Text = gfrmCustomer.loUsrGenInfo.ctxtGencorrecity.Text
                ' The country lookup is given both EditValue and Text, copied from the
                ' general-info country.
                lecdslguardiancountry.EditValue = gfrmCustomer.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdslguardiancountry.Text = gfrmCustomer.loUsrGenInfo.ctxtGencorrecountry.Text
                ctxtcdslguardianpincode.Text = gfrmCustomer.loUsrGenInfo.ctxtGencorrepin.Text
                ' RTrim drops trailing spaces carried by the general-info state lookup text.
                ctxtcdslguardianstate.Text = RTrim(gfrmCustomer.loUsrGenInfo.leGencorrestate.Text)
            Else
                ctxtcdslguardianaddress1.Text = ""
                ctxtcdslguardianaddress2.Text = ""
                ctxtcdslguardianaddress3.Text = ""
                ctxtcdslguardiancity.Text = ""
                ' Only the country lookup's Text is cleared here; its EditValue is not reset.
                lecdslguardiancountry.Text = ""
                ctxtcdslguardianpincode.Text = ""
                ctxtcdslguardianstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    '======END IT-130329 8-12-2023=================================
End Class
