' Drives the DST master form: it fills lookup combos from the region, city, source branch and
' state tables, and checks field input on Leave while mCucat is "I" or "U". DSTCodeExist checks a
' typed code against existing DST rows. frmExcel exports every DST row to a spreadsheet view, and
' KeyDown gives P, N and F1 shortcuts outside those two modes. Lookup LostFocus handlers copy the
' chosen row's name into a text box next to the lookup. Option Compare Text makes string
' comparisons such as mCucat = "I" case-insensitive, so "i" matches as well.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmidbidstmast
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

    ''' <summary>
    ''' Returns True when no DST row matches the code, meaning the code is free to use. When a match
    ''' exists it shows an error, moves focus back to ctxtDSTCode and returns False.
    ''' </summary>
    Public Function DSTCodeExist(ByVal cDSTCode As String) As Boolean
        Dim mStrError As String = ""
        Dim mStrSQLQuery As Object = ""
        mStrSQLQuery &= " Select tblidbiDST.cDstcode as cDstcode from tblidbiDST tblidbiDST "
        ' Both sides are trimmed, so " D01" typed here matches a stored "D01 ". Single quotes are
        ' doubled so that a code like O'K becomes O''K and stays inside the SQL literal.
        mStrSQLQuery &= " Where Trim(tblidbiDST.cDstcode) = '" & cDSTCode.Trim.Replace("'", "''") & "' "
        Dim dtExist As DataTable = LD_DataTable(mStrSQLQuery, gcUserId, gcUserPass, gcDatastring(0), mStrError)
        If dtExist.Rows.Count > 0 Then
            XtraMessageBox.Show("DST Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtDSTCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Runs only while mCucat is "I" or "U". The checks run in order: blank, then leading digit,
    ''' then junk characters. The first one that fails shows its message, returns focus to the name
    ''' box and stops the rest.
    ''' </summary>
    Private Sub ctxtDSTname_Leave(sender As System.Object, e As System.EventArgs) Handles ctxtDSTName.Leave
        If IsExiting = True Then
            Exit Sub
        End If
        If mCucat = "I" Or mCucat = "U" Then
            Dim IsJunk As Boolean = False
            If ctxtDSTName.Text.Trim = "" Then
                XtraMessageBox.Show("DST Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTName.Focus()
                Exit Sub
            End If
            ' Substring(0, 1) cannot fail here because a blank name has already exited above. For
            ' example, "9North" is rejected while "North9" passes.
            If _
                Microsoft.VisualBasic.IsNumeric(ctxtDSTName.Text.Trim.Substring(0, 1)) _
                Then
                XtraMessageBox.Show("DST Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTName.Focus()
                Exit Sub
            End If
            ' A True result from Code_NoJunk is treated as a rejection of the name.
            IsJunk = Code_NoJunk(ctxtDSTName.Text)
            If IsJunk = True Then
                XtraMessageBox.Show("DST Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTName.Focus()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Loads five lookup editors, each with a code column and a name column. The upper-case aliases
    ''' are the column names that the LostFocus handlers read, such as "CREGIONNAME" for
    ''' leRegionCode.
    ''' </summary>
    Private Sub FillComboBox()
        Dim mStrError As String
        Dim mStrQuery As String = ""
        '******* To Fill The Region Combo Box *************
        mStrQuery = ""
        mStrQuery += " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        mStrQuery += " from tblidbiregion tblidbiregion "

        mStrError = LD_FillLookUpCombo(leRegionCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        '** To Fill The City Combo Box *********
        mStrQuery = ""
        mStrQuery += " Select tblidbicity.cCityCode as CCITYCODE, tblidbicity.cCityName as CCITYNAME "
        mStrQuery += " from tblidbicity tblidbicity "

        mStrError = LD_FillLookUpCombo(leCityCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        '** To Fill Branch Code Combo Box ********************************************************
        mStrQuery = ""
        mStrQuery += " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME "
        mStrQuery += " from tblidbisourceBr tblidbisourceBr "

        mStrError = LD_FillLookUpCombo(leBranchCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = ""
        ' The city table is loaded a second time into leCityMast, this time with the name column
        ' aliased as CCITY rather than CCITYNAME.
        mStrQuery += " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        mStrQuery += " from tblIdbicity tblIdbicity"
        mStrError = LD_FillLookUpCombo(leCityMast, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = ""
        mStrQuery += " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        mStrQuery += " from tblidbistate tblidbistate"

        mStrError = LD_FillLookUpCombo(leStateMast, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)

    End Sub
    ''' <summary>
    ''' Copies the region name of the selected lookup row into ctxtRegionName, then disables that
    ''' box so the name can only come from the lookup.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As System.Object, e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtRegionName.Text = CStr(leRegionCode.GetColumnValue("CREGIONNAME"))
        'CORRECTION OF DISABLING THE CONTROL AFTER SELECTING DATA FROM LOOKUP
        ctxtRegionName.Enabled = False
    End Sub
    Private Sub leCityCode_LostFocus(sender As System.Object, e As System.EventArgs) Handles leCityCode.LostFocus
        ctxtCityDescription.Text = CStr(leCityCode.GetColumnValue("CCITYNAME"))
        'CORRECTION OF DISABLING THE CONTROL AFTER SELECTING DATA FROM LOOKUP
        ctxtCityDescription.Enabled = False
    End Sub
    Private Sub leBranchCode_LostFocus(sender As System.Object, e As System.EventArgs) Handles leBranchCode.LostFocus
        ctxtBranchName.Text = CStr(leBranchCode.GetColumnValue("CSBRNAME"))
        'CORRECTION OF DISABLING THE CONTROL AFTER SELECTING DATA FROM LOOKUP
        ctxtBranchName.Enabled = False
    End Sub
    ''' <summary>
    ''' IsExiting short-circuits the check so no blank-field message pops up while the form is
    ''' closing. Outside "I" and "U" modes an empty region code is accepted.
    ''' </summary>
    Private Sub leRegionCode_Leave(sender As System.Object, e As System.EventArgs) Handles leRegionCode.Leave
        If IsExiting = True Then
            Exit Sub
        End If
        If IsExiting = False Then
            If leRegionCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leRegionCode.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the region check: an empty city code is refused only in "I" or
    ''' "U" mode, and focus is returned to the lookup.
    ''' </summary>
    Private Sub leCityCode_Leave(sender As System.Object, e As System.EventArgs) Handles leCityCode.Leave
        If IsExiting = True Then
            Exit Sub
        End If
        If leCityCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("City Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leCityCode.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern for the branch lookup, refusing a blank branch code during "I" or
    ''' "U".
    ''' </summary>
    Private Sub leBranchCode_Leave(sender As System.Object, e As System.EventArgs) Handles leBranchCode.Leave
        If IsExiting = True Then
            Exit Sub
        End If
        If leBranchCode.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leBranchCode.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs Code_NoJunk on the pin code during "I" or "U". On a True result it shows the message
    ''' and refocuses the box, but it does not exit early.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(sender As System.Object, e As System.EventArgs) Handles ctxtPinCode.Leave
        If mCucat = "I" Or mCucat = "U" Then
            If Code_NoJunk(ctxtPinCode.Text) = True Then
                XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPinCode.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The quoted aliases become the spreadsheet column headers, and the rows are ordered by DST
    ''' code. When the query yields Nothing or no rows, no sheet is shown. Any exception is handed
    ''' to CatchOperations with this form.
    ''' </summary>
    Private Sub frmidbidstmast_frmExcel() Handles Me.frmExcel
        Try
            Dim mStrSQLQuery As String = ""
            Dim mStrError As String = ""
            Dim mDtExcel As DataTable = Nothing

            'Query For Fetching All NORBENO DST Information
            mStrError = ""
            mStrSQLQuery = ""
            mStrSQLQuery += " Select tblidbiDST.cDstcode as ""DST-Code"",tblidbiDST.cDstname as ""DST-Name"", "
            mStrSQLQuery += " tblidbiDST.cRegioncode as ""Region Code"",tblidbiDST.cCitycode as ""City Code"", "
            mStrSQLQuery += " tblidbiDST.cBranchcode as ""Branch Code"",tblidbiDST.cAddress1 as ""Address-1"", "
            mStrSQLQuery += " tblidbiDST.cAddress2 as ""Address-2"",tblidbiDST.cAddress3 as ""Address-3"", "
            mStrSQLQuery += " tblidbiDST.cCountry as ""Country"",tblidbiDST.cState as ""State"", "
            mStrSQLQuery += " tblidbiDST.cCity as ""City"",tblidbiDST.cPin as ""PinCode"", "
            mStrSQLQuery += " tblidbiDST.cPhonenumber as ""Phone Number"",tblidbiDST.cFaxnumber as ""Fax Number"", "
            mStrSQLQuery += " tblidbiDST.cMobilenumber as ""Mobile Number"",tblidbiDST.cSendsms as ""Send SMS"", "
            mStrSQLQuery += " tblidbiDST.cEmailaddress as ""Email ID"",tblidbiDST.cContactperson as ""Contact Person"" "
            mStrSQLQuery += " From tblidbiDST tblidbiDST Order by tblidbiDST.cDstcode "
            mDtExcel = GetDataTable(mStrSQLQuery)

            If mDtExcel IsNot Nothing Then
                If mDtExcel.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(mDtExcel, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When this form is maximized, the logo, its panel and the motto label on frmMenu are sent
    ''' behind other controls. Minimized and normal states currently change nothing.
    ''' </summary>
    Private Sub frmidbidstmast_SizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then

            With My.Forms.frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With My.Forms.frmMenu
            End With
        End If
    End Sub
    ''' <summary>
    ''' Returns immediately in "I" or "U" mode, so typing P or N during data entry does not move the
    ''' record. Otherwise P and N click the navigator's Prev and Next buttons, and F1 opens
    ''' ZENSATRO.chm from the startup folder at the given topic id.
    ''' </summary>
    Private Sub frmidbidstmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        If e.KeyCode = Keys.P Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2996")
        End If
    End Sub
    Private Sub GrpSAMInformation_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles GrpSAMInformation.Paint

    End Sub
End Class
