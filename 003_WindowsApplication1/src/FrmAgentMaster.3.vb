' Loads one agent record into the form's editors, binds the lookup editors to their lists, exports
' the agent query to a spreadsheet, proposes the next agent code, and handles keyboard navigation
' and closing. Each query string comes from getAgentMaster, getCityLookup or getStateLookup with a
' numeric selector. It is then run by fpSelectData, fpMstComboBind or fpSelectdatatable with the
' shared session values. The Escape handler calls Fill_data with the first column of the
' grdvwFillDisplay row at DNFillDisplay's position, so the navigator and that table must share row
' order. Option Compare Text makes the save-mode string comparisons below case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports TORVEDOR

Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Form Level Variable"


#End Region


#Region "User Defined Function"

    ''' <summary>
    ''' Fills the editors from the first row the selector-2 query returns for AgentCode. On any
    ''' early return the editors keep their old values. An exception is logged through WriteExcepLog
    ''' and not raised, so a failure partway leaves some editors updated and others not.
    ''' </summary>
    Private Sub Fill_data(ByVal AgentCode As String)
        Try
            Dim lcSqlstr As String = ""
            ' With VB string comparison, an empty string also equals Nothing, so "" returns here
            ' as well as a null reference.
            If AgentCode = Nothing Then
                Return
            End If
            Dim lcerrstate As String = ""
            ' Trim is safe here because the Nothing check above has already returned for a null
            ' code.
            lcSqlstr = getAgentMaster(gbytOpMode, 2, AgentCode.Trim, "", "", gstrConnectionString)
            'Reading Contact Master Information
            Dim p_Data As DataTable = fpSelectData(lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), lcerrstate, gstrConnectionString)

            ' Both a null table and an empty one end the fill quietly, with no message shown.
            If p_Data Is Nothing Then Return
            If p_Data.Rows.Count = 0 Then Return


            ctxtAgentcode.Text = Trim(p_Data(0)(COLUMN_AGENCECODE).ToString())
            ctxtAgentFirstName.Text = Trim(p_Data(0)(COLUMN_AGENTFIRSTNAME).ToString())
            ctxtAgentMiddleName.Text = Trim(p_Data(0)(COLUMN_AGENTMIDDLENAME).ToString())
            ctxtAgentLastName.Text = Trim(p_Data(0)(COLUMN_AGENTLASTNAME).ToString())
            ctxtAgentAddress1.Text = Trim(p_Data(0)(COLUMN_AGENTADDRESS1).ToString())
            ctxtAgentAddress2.Text = Trim(p_Data(0)(COLUMN_AGENTADDRESS2).ToString())
            ctxtAgentAddress3.Text = Trim(p_Data(0)(COLUMN_AGENTADDRESS3).ToString())
            leCityMast.Text = Trim(p_Data(0)(COLUMN_AGENTCITY_CODE).ToString())
            ctxtAgentPinCode.Text = Trim(p_Data(0)(COLUMN_AGENTPINCODE).ToString())
            leStateMast.Text = Trim(p_Data(0)(COLUMN_AGENTSTATE).ToString())
            ctxtAgentTeleNo.Text = Trim(p_Data(0)(COLUMN_AGENTTELENO).ToString())
            ctxtAgentMobile.Text = Trim(p_Data(0)(COLUMN_AGENTMOBILE).ToString())
            ctxtPermanentEmailid.Text = Trim(p_Data(0)(COLUMN_AGENTEMAIL).ToString())


            ctxtCorrespondenceAddress1.Text = Trim(p_Data(0)(COLUMN_AGENTCORRESPONDENCEADDRESS1).ToString())
            ctxtCorrespondenceAddress2.Text = Trim(p_Data(0)(COLUMN_AGENTCORRESPONDENCEADDRESS2).ToString())
            ctxtCorrespondenceAddress3.Text = Trim(p_Data(0)(COLUMN_AGENTCORRESPONDENCEADDRESS3).ToString())
            leCorrCity.Text = Trim(p_Data(0)(COLUMN_AGENTCORRESPONDENCECITY).ToString())
            ctxtCorrespondencePinCode.Text = Trim(p_Data(0)(COLUMN_AGENTCORRESPONDENCEPINCODE).ToString())
            leCorrState.Text = Trim(p_Data(0)(COLUMN_AGENTCORRESPONDENCESTATE).ToString())
            ctxtCorrespondenceEmailId.Text = Trim(p_Data(0)(COLUMN_AGENTCORRESPONDENCEEMAIL).ToString())
            ctxtBankName.Text = Trim(p_Data(0)(COLUMN_AGENTBANKNAME).ToString())
            ctxtBankBranch.Text = Trim(p_Data(0)(COLUMN_AGENTBANKBRANCH).ToString())
            ctxtBankAccount.Text = Trim(p_Data(0)(COLUMN_AGENTBANKACCOUNTNO).ToString())
            ctxtAccountType.Text = Trim(p_Data(0)(COLUMN_AGENTACCOUNTTYPE).ToString())
            ctxtPANNumber.Text = Trim(p_Data(0)(COLUMN_AGENTPANNO).ToString())
            ctxtEmployeeAddressProof.Text = Trim(p_Data(0)(COLUMN_AGENTADDRESSPROOF).ToString())
            ctxtQualification.Text = Trim(p_Data(0)(COLUMN_AGENTQUALIFICATION).ToString())
            ' A DBNull date clears the editor with Nothing instead of passing DBNull to EditValue;
            ' the birth date below follows the same rule.
            If Not (IsDBNull(p_Data(0)(COLUMN_AGENTISSUEDDATE))) Then
                dtxtIsueDate.EditValue = p_Data(0)(COLUMN_AGENTISSUEDDATE)
            Else
                dtxtIsueDate.EditValue = Nothing
            End If
            If Not (IsDBNull(p_Data(0)(COLUMN_AGENTDOB))) Then
                dtxtDateofBirth.EditValue = p_Data(0)(COLUMN_AGENTDOB)
            Else
                dtxtDateofBirth.EditValue = Nothing
            End If
            leSmCode.Text = Trim(p_Data(0)(COLUMN_SMCODE).ToString())
            ctxtSMName.Text = Trim(p_Data(0)(COLUMN_SMNAME).ToString())
            ctxtEmployeeBranch.Text = Trim(p_Data(0)(COLUMN_AGENTBRANCH).ToString())
            ctxtEmployeeZone.Text = Trim(p_Data(0)(COLUMN_AGENTZONE).ToString())
            leRSMCode.Text = Trim(p_Data(0)(COLUMN_RSMCODE).ToString())
            ctxtRSMName.Text = Trim(p_Data(0)(COLUMN_RSMNAME).ToString())
        Catch ex As Exception
            WriteExcepLog(ex, Me)
        End Try
    End Sub

#End Region

#Region "User Defined Subs"

    ''' <summary>
    ''' Binds six lookup editors. Selectors 3 and 4 feed the SM and RSM lookups. The permanent and
    ''' correspondence city editors share one city query, and the two state editors share one state
    ''' query, so both addresses offer the same lists.
    ''' </summary>
    Private Sub PopulateMastCombo()

        Dim lcSqlstr As String = String.Empty

        'Retrieve SP Master_List
        lcSqlstr = getAgentMaster(gbytOpMode, 3, "", "", "", gstrConnectionString)
        Dim lcErrstate As String = fpMstComboBind(leSmCode, lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), Nothing, gstrConnectionString)

        'Retrieve SP Master_List
        lcSqlstr = getAgentMaster(gbytOpMode, 4, "", "", "", gstrConnectionString)
        lcErrstate = fpMstComboBind(leRSMCode, lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), Nothing, gstrConnectionString)

        'Retrieve SP Master_List
        lcSqlstr = getCityLookup(gbytOpMode, 1, gstrConnectionString)
        lcErrstate = fpMstComboBind(leCityMast, lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), Nothing, gstrConnectionString)

        'Retrieve SP Master_List
        lcSqlstr = getStateLookup(gbytOpMode, 4, "", gstrConnectionString)
        lcErrstate = fpMstComboBind(leStateMast, lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), Nothing, gstrConnectionString)


        'Retrieve SP Master_List
        lcSqlstr = getCityLookup(gbytOpMode, 1, gstrConnectionString)
        lcErrstate = fpMstComboBind(leCorrCity, lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), Nothing, gstrConnectionString)


        'Retrieve SP Master_List
        lcSqlstr = getStateLookup(gbytOpMode, 4, "", gstrConnectionString)
        lcErrstate = fpMstComboBind(leCorrState, lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), Nothing, gstrConnectionString)

    End Sub

    ''' <summary>
    ''' Runs selector 2 with a blank agent code through fpSelectdatatable, which takes only the
    ''' connection string. The resulting table goes to fpShowExcelSheet under the name
    ''' "AgentMasterCCM".
    ''' </summary>
    Public Sub Create_Excelfile() Implements IMenuDetails.Create_Excelfile

        Dim strSqlQry As Object
        strSqlQry = getAgentMaster(gbytOpMode, 2, "", "", "", gstrConnectionString)
        Dim dtrends As DataTable = fpSelectdatatable(strSqlQry, gstrConnectionString)
        fpShowExcelSheet(dtrends, Me, True, Nothing, "AgentMasterCCM", False, True, False)

    End Sub


    ''' <summary>
    ''' The proposed code is written into ctxtAgentcode. Nothing is assigned to the function result,
    ''' so callers get 0 and must read the text box. A null table leaves the box unchanged.
    ''' </summary>
    Public Function GetNew_AgentId() As Integer
        Dim lcSqlstr As String
        Dim lcErrstate As String = ""
        lcSqlstr = getAgentMaster(gbytOpMode, 5, "", "", "", gstrConnectionString)
        Dim p_Data As DataTable = fpSelectData(lcSqlstr, gstrUserID, gstrSessionID, gobjAuth(0), lcErrstate, gstrConnectionString)
        If Not p_Data Is Nothing Then


            If p_Data.Rows.Count = 0 Then
                ' An empty result starts numbering at 10000.
                ctxtAgentcode.Text = "10000"

            Else
                ' Takes the first column of the first row and adds one, e.g. "10457" gives 10458.
                ' Val turns a non-numeric value into 0, which gives 1.
                ctxtAgentcode.Text = CInt(Val(p_Data(0)(0).ToString()) + 1)

            End If

        End If

    End Function
#End Region

#Region "Form Events"

    Private Sub FrmUsermapmenus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled unless blnFormClose is True, so that flag must be set before Close
        ' is called.
        If Not blnFormClose Then e.Cancel = True
    End Sub

    Private Sub FrmUsermapmenus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
    Private Sub FrmAgentMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim iCurRowPos As Integer
        ' The position is read first; the range check below keeps an out-of-range position, such
        ' as -1, from indexing the table.
        iCurRowPos = DNFillDisplay.Position
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            ' Outside the two add modes, Escape reloads the current row from the database,
            ' discarding unsaved edits in the editors, and then shows message A_1891.
            If gstrSaveMode <> gc_strSnapAdd And gstrSaveMode <> gc_strEditAdd AndAlso iCurRowPos >= 0 AndAlso iCurRowPos < grdvwFillDisplay.Rows.Count Then

                Fill_data(grdvwFillDisplay.Rows(iCurRowPos)(0).ToString())
                Dim dg As DialogResult
                dg = XtraMessageBox.Show(ApplicationMsgReader.GetMessageText("A_1891"), gstrCaption & Me.Text, MessageBoxButtons.OK)

            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            ' F1 opens the compiled help file next to the executable at the given topic id.
            Help.ShowHelp(Me, Application.StartupPath + "\CCMHelpFile.chm", HelpNavigator.TopicId, "1069")
        End If
        ' P and N step the navigator back and forward only outside the two add modes, so a record
        ' being added is not replaced by navigation.
        If gstrSaveMode <> gc_strSnapAdd And gstrSaveMode <> gc_strEditAdd Then
            If e.KeyCode = Windows.Forms.Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Windows.Forms.Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        End If
    End Sub

#End Region

End Class
