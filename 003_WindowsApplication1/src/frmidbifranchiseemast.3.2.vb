' Validation, lookup and export code for the franchisee master form. Leave handlers check the
' name, pin, region and branch fields only while mCucat is "I" or "U", and do nothing once
' IsExiting is set. FillComboBox loads four lookup editors. The region and branch LostFocus
' handlers then copy the selected row's name into a text box. The Excel export joins franchisees
' to regions and source branches and opens the result in a spreadsheet viewer. Option Compare Text
' makes every string comparison in this file case-insensitive, so "i" matches mCucat = "I".
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()

#Region "Validations"
    ''' <summary>
    ''' Returns False when tblidbifranchisee already holds a row whose trimmed code equals the
    ''' trimmed argument, and True otherwise. Before returning False it shows an error and moves
    ''' focus back to the code box, so callers only need to act on the result.
    ''' </summary>
    Function FranchiseeCodeExist(ByVal cFranchiseeCode As String) As Boolean
        Dim cErrLocation As String = ""
        Dim cSql2 As Object
        cSql2 = ""
        cSql2 = cSql2 & " Select tblidbifranchisee.cFranchiseecode as cFranchiseecode from tblidbifranchisee tblidbifranchisee "
        ' Single quotes are doubled so the value stays inside the SQL literal; for example, AB'1
        ' is sent as 'AB''1'.
        cSql2 = cSql2 & " Where Trim(tblidbifranchisee.cFranchiseecode) = '" & cFranchiseeCode.Trim.Replace("'", "''") & "' "
        Dim DataSetValue2 As DataTable = ModDataCall.LD_DataTable(CStr(cSql2), gcUserId, gcUserPass, gcDataString(0), cErrLocation)
        If DataSetValue2.Rows.Count > 0 Then
            XtraMessageBox.Show("Franchisee Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtFranchiseeCode.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Only the first failing check is reported, in the order blank, leading digit, junk
    ''' characters. Focus returns to the box so the user must correct it before moving on.
    ''' </summary>
    Private Sub ctxtFranchiseeName_Leave(sender As Object, e As EventArgs)
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If ctxtFranchiseeName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtFranchiseeName.Focus()
            ElseIf IsNumeric(ctxtFranchiseeName.Text.Trim.Substring(0, 1)) = True Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtFranchiseeName.Focus()
            ElseIf Code_NoJunk(ctxtFranchiseeName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtFranchiseeName.Focus()
            End If
        End If
    End Sub
#End Region
#Region "User Defind Functions"
    ''' <summary>
    ''' Each lookup is bound to a two-column code and name query. The upper-case aliases are the
    ''' column names later read through GetColumnValue, such as CREGIONNAME and CSBRNAME, so
    ''' renaming an alias breaks those handlers.
    ''' </summary>
    Private Sub FillComboBox()
        Dim cErrormsg As String
        Dim cSql As String
        cSql = ""
        cSql = cSql & " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        cSql = cSql & " from tblidbiregion tblidbiregion "
        cErrormsg = LD_FillLookUpCombo(leRegionCode, cSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        cSql = ""
        cSql = cSql & " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME "
        cSql = cSql & " from tblidbisourceBr tblidbisourceBr "
        cErrormsg = LD_FillLookUpCombo(leBranchCode, cSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        cSql = ""
        cSql = cSql & " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        cSql = cSql & " from tblIdbicity tblIdbicity"
        cErrormsg = LD_FillLookUpCombo(leCityMast, cSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        cSql = ""
        cSql = cSql & " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        cSql = cSql & " from tblidbistate tblidbistate"
        cErrormsg = LD_FillLookUpCombo(leStateMast, cSql, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub
#End Region
#Region "Look Up Events"
    ''' <summary>
    ''' Copies the name column of the selected region into a disabled text box, so the name follows
    ''' the lookup and cannot be typed in directly.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As EventArgs)
        ctxtRegionName.Text = CStr(leRegionCode.GetColumnValue("CREGIONNAME"))
        ctxtRegionName.Enabled = False
    End Sub
    Private Sub leBranchCode_LostFocus(sender As Object, e As EventArgs)
        ctxtBranchName.Text = CStr(leBranchCode.GetColumnValue("CSBRNAME"))
        ctxtBranchName.Enabled = False
    End Sub
    ''' <summary>
    ''' A blank region is rejected only in insert or update mode; in browse mode the field may stay
    ''' empty.
    ''' </summary>
    Private Sub leRegionCode_Leave(sender As Object, e As EventArgs)
        If IsExiting Then Exit Sub
        If leRegionCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leRegionCode.Focus()
        End If
    End Sub
    Private Sub leBranchCode_Leave(sender As Object, e As EventArgs)
        If IsExiting Then Exit Sub
        If leBranchCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leBranchCode.Focus()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Uses the same Code_NoJunk test as the franchisee name, in insert or update mode only, and
    ''' refocuses the pin box when it returns True.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(sender As Object, e As EventArgs)
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Code_NoJunk(ctxtPinCode.Text) = True Then
                XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPinCode.Focus()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Builds the export listing with quoted aliases, which become the readable column headers in
    ''' the spreadsheet viewer. Any exception is passed to CatchOperations instead of propagating.
    ''' </summary>
    Private Sub frmidbifranchiseemast_frmExcel()
        Try
            Dim cErrormsg As String
            Dim dtVKyc As DataTable

            cErrormsg = ""
            Dim cSql As String
            cSql = ""
            cSql = cSql & " Select tblidbifranchisee.cFranchiseecode as ""Franchisee Code"", tblidbifranchisee.cFranchiseename as ""Franchisee Name"", "
            cSql = cSql & " tblidbifranchisee.cRegioncode as ""Region Code"", tblidbiregion.cRegionname as ""Region Name"", "
            cSql = cSql & " tblidbifranchisee.cBranchcode as ""Branch Code"", tblidbisourcebr.cSbrname as ""Branch Name"", "
            cSql = cSql & " tblidbifranchisee.cAddress1 as ""Address1"", tblidbifranchisee.cAddress2 as ""Address2"", "
            cSql = cSql & " tblidbifranchisee.cAddress3 as ""Address3"", tblidbifranchisee.cCity as ""City"", "
            cSql = cSql & " tblidbifranchisee.cPin as ""PinCode"",tblidbifranchisee.cState as ""State"", "
            cSql = cSql & " tblidbifranchisee.cCountry as ""Country"",tblidbifranchisee.cPhonenumber as ""Phone Number"", "
            cSql = cSql & " tblidbifranchisee.cFaxnumber as ""Fax Number"",tblidbifranchisee.cMobilenumber as ""Mobile Number"", "
            cSql = cSql & " tblidbifranchisee.cEmailaddress as ""Email Address"",tblidbifranchisee.cSendsms as ""SendSMS"", "
            cSql = cSql & " tblidbifranchisee.cContactperson as ""Contact Person"" From tblidbifranchisee  tblidbifranchisee, "
            cSql = cSql & " tblIdbiregion tblIdbiregion,tblidbisourcebr tblidbisourcebr "
            ' The region and branch conditions in the WHERE clause act as inner joins, so a
            ' franchisee whose region or branch code has no match is left out of the export.
            cSql = cSql & " Where tblidbifranchisee.cRegioncode = tblIdbiregion.cRegioncode "
            cSql = cSql & " and tblidbifranchisee.cbranchcode=tblidbisourcebr.csbrcode "
            cSql = cSql & " Order by tblidbifranchisee.cFranchiseecode "

            dtVKyc = GetDataTable(cSql)
            ' A missing or empty result ends the export silently, without opening the viewer.
            If dtVKyc Is Nothing Then Exit Sub
            If dtVKyc.Rows.Count <= 0 Then Exit Sub
            FrmSpreadSheet.ShowDocument(dtVKyc, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            Dim oExp As Exception = ex
            CatchOperations(oExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When this form is maximized, the logo, logo panel and motto label on frmMenu are sent to the
    ''' back so they do not show over it; the normal and minimized branch changes nothing.
    ''' </summary>
    Private Sub frmidbifranchiseemast_SizeChanged(sender As Object, e As EventArgs)
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub
    Private Sub frmidbifranchiseemast_KeyDown(sender As Object, e As KeyEventArgs)
        ' In insert or update mode every key is left to the editors, so typing P or N into a field
        ' never moves between records.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        ' KeyCode ignores Shift, so both p and P step the display navigator to the previous
        ' record, and N to the next.
        If e.KeyCode = Keys.P Then
            Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            Exit Sub
        End If
        If e.KeyCode = Keys.N Then
            Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
            Exit Sub
        End If
        ' F1 opens ZENSATRO.chm from the application's startup folder at the topic id given here.
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3000")
        End If
    End Sub
End Class
