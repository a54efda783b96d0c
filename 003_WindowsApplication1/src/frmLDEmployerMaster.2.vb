' Runs an employer master form: it shows one employer from the navigation list in the text boxes
' and firm grid, checks the entered fields, and sends them to a lookup that returns either a
' message or a value. Loading builds the location trio first, then sets its lengths, wires the
' base-class control fields and fills the navigation source, so moLocationcontrol exists before
' DisplayRecord writes to it. DisplayRecord takes its SQL from GetDisplayQuery, narrows it to one
' employer code and, for the LD database type, decrypts and re-encrypts it around that change
' before calling SelectRecord. Option Compare Text makes string comparisons in this file ignore
' case, including the firm match and the YES flag test.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports System.Net.Mail
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository
Imports System.Text.Json
Imports CCMService.Authentication
Imports System.Security
Imports System.DirectoryServices
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

Partial Public Class FrmLDEmployerMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Shows the employer at position Lnstr of moDataTable. When pFirmNo is given, it tries to show
    ''' that firm's row among the rows returned; otherwise it shows the first row. The navigator is
    ''' then moved to Lnstr.
    ''' </summary>
    Public Sub DisplayRecord(Optional Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcQry As String = GetDisplayQuery(2)

        Dim loRs As DataTable
        If gDBType = Depository.LD Then
            ' For LD the stored query is encrypted. After decrypting, only the text before the
            ' separator marker is kept, which drops the random suffix added when the query was
            ' encrypted.
            lcQry = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQry, "YOUR_SQL_DECRYPT_KEY")
            Dim Str() As String = Split(lcQry, " https://") 'Taking the query form the decrypting String 
            lcQry = Str(0)
        End If

        If moDataTable.Rows.Count > 0 Then
            ' Quotes are doubled so a code such as O'NEIL becomes O''NEIL inside the SQL literal.
            lcQry = lcQry & " and EMPLOYERCODE='" & moDataTable.Rows(Lnstr).Item("EMPLOYERCODE").ToString().Replace("'", "''") & "'"
        End If
        If gDBType = Depository.LD Then
            ' A random number is added after the separator before encrypting, which gives the same
            ' layout the decrypt step above splits apart.
            MNU = Rnd()
            lcQry = lcQry & " https://" & MNU
            Logger.WriteLog(LogCategory.Others, " Sqlquery to be Encrypted" & lcQry)
            lcQry = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQry, "YOUR_SQL_ENCRYPT_KEY") 'Encryption of query
            Logger.WriteLog(LogCategory.Others, " Query Encrypted  " & lcQry) 'Encryption of query
        End If

        loRs = SelectRecord(lcQry, gDBType)

        Dim lnindex As Integer
        Dim lolist As List(Of Object)
        ' An empty result leaves the form as it was, because the controls are cleared only after
        ' data has been returned.
        If loRs.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Clearing comes before filling so that values from the previous record do not stay in
            ' fields the new row leaves empty.
            Call mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

            ClearCheckedListBox(chkCboEditFirmNo)
            lnindex = 0


            If Not pFirmNo Is Nothing Then
                ' Collects the EMPLOYERCODE values of rows whose FIRMCODE equals pFirmNo; if none
                ' match, lnindex stays 0 and the first row is shown.
                lolist = loRs.Rows.Cast(Of Object).Where(Function(x) x("FIRMCODE") = pFirmNo).Select(Function(x) x("EMPLOYERCODE")).ToList()
                If lolist.Count > 0 Then
                    lnindex = loRs.Rows.IndexOf(lolist(0))
                End If


            End If

            ' Every field below is read from the same row, lnindex, so the code, address, contacts
            ' and flags always belong to one record.
            ctxtEmployerCode.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("EMPLOYERCODE"))
            ctxtEmployerName.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("EMPLOYERNAME"))
            ctxtAdd1.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("ADDRESS1"))
            ctxtAdd2.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("ADDRESS2"))
            ctxtAdd3.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("ADDRESS3"))
            moLocationcontrol.TxtEditCity.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("CITY"))
            ntxtPinCode.Text = MiscFunctions.Chk_Number(Of Integer)(loRs.Rows(lnindex).Item("PINCODE"))
            moLocationcontrol.TxtEditState.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("STATE"))
            moLocationcontrol.TxtEditCountry.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("COUNTRY"))
            ntxtTelNo.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("TELNO"))
            ntxtMobNo.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("MOBNO"))
            ctxtEmailIId.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("EMAIL"))
            ctxtPANNo.Text = MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("PANNO"))

            ' The box is ticked only when the stored flag equals the YES constant; any other
            ' value, including empty, leaves it unticked.
            If MiscFunctions.Chk_Number(Of String)(loRs.Rows(lnindex).Item("APPROVALREQUIRED")) = CCMDPBase.CCMDPConstant.YES Then
                chkTradeApproval.Checked = True
            Else
                chkTradeApproval.Checked = False
            End If

            'filling in checklistbox
            FillAndSetFirmDetails(loRs.Rows(lnindex).Item("FIRMCODE").ToString.Trim())
            SetSelect(loRs, grVwFirmDetails)
            'focusing proper row 
            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            ' Moves the focus in the all-data grid to the employer now shown, so the two views
            ' point at the same record.
            FocusProperRow_GrvAlldata("EMPLOYERCODE", ctxtEmployerCode.Text, pFirmNo, Nothing, Nothing)

            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception

            ComonErrorHandling(ex, Me)
        Finally
            ' Runs on success and on error; loRs is always set here because SelectRecord is called
            ' before the Try block.
            loRs.Dispose()
            loRs = Nothing

        End Try


        'Form loaded with values

    End Sub
#Region "Load Event Handler"
    'Loading the form with all values needed
    Private Sub LDEmployerMasterLoad()
        'Setting the parent
        mnuBarAutomate.mnuParentFrm = LD.RootMenu.LD_MASTERFORM.mnuLdEmployerMaster

        'Sub routines are called for the form to be loaded
        'trio location is set at 1st spot
        Me.moLocationcontrol = New LocationTrio(LayCtrlSubGroup, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD, Nothing)
        ' Must follow the LocationTrio construction, because it sets limits on that object's text
        ' boxes.
        setLocationMaxLengths()
        loadingFunc()
        FillDNFillDisplay()

        MiscFunctions.setaccOperationbars(grVwFirmDetails)

    End Sub


    Private Sub loadingFunc()

        assign_controls()

        ' Gives CheckCodeExist the table, the column and the display name it uses when
        ' runValidations checks for a duplicate code.
        EmployerCodeExistParamSet()
        LayCtrlSubGroup.StyleController = StyleController
        Call FillFirmDetails(Nothing, Nothing)
        CommFunctions.setFieldLogAccess(Of LDEmployerMaster)(Me)

    End Sub
#End Region

#Region "Assigning controls"
    ''' <summary>
    ''' Points the base-class fields at this form's code box, name box and grid check editor, so
    ''' shared base logic acts on these controls.
    ''' </summary>
    Private Sub assign_controls()
        'Each of the textboxes assigned to their respective objects in classModules Controlmapping 
        TxtCode = ctxtEmployerCode
        TxtName = ctxtEmployerName
        RepChkEdit = RepChkSelect

    End Sub
#End Region

    Private Sub EmployerCodeExistParamSet()

        moCodeExistStruct.CodeColumnName = "EMPLOYERCODE"
        moCodeExistStruct.TableName = "LDEmployerMaster"
        moCodeExistStruct.NameShown = "Employer Master"
    End Sub
#Region "Setting max length"
    Private Sub setLocationMaxLengths()

        ' City and country take at most 15 characters and state at most 20.
        moLocationcontrol.TxtEditCity.Properties.MaxLength = 15
        moLocationcontrol.TxtEditState.Properties.MaxLength = 20
        moLocationcontrol.TxtEditCountry.Properties.MaxLength = 15
    End Sub
#End Region

#Region "Form on load to go into readOnly mode"
    ''' <summary>
    ''' On load the only step is making the firm grid read-only; the Finally block is empty, so any
    ''' error still propagates.
    ''' </summary>
    Private Sub frmLDEmployerMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'grVwFirmDetails readOnly
            disableHeaderColumns()

        Finally


        End Try
    End Sub


#End Region

#Region "Trim employer code and down setting employer name "
    ''' <summary>
    ''' Sends every form field, in a fixed order, to GetValFromTab for LDEmployerMaster. Items are
    ''' placed by position only, so inserting or moving an entry shifts every later value. Returns
    ''' True and sets Down only when the reply has no message before the bar.
    ''' </summary>
    Private Function CheckEmployeName(ByRef Down As String) As Boolean

        Dim Firm As String = String.Empty
        Firm = Firms

        Dim Sql_Param_Coll As New ArrayList
        Dim lcRes As Object
        Dim Temp() As String
        With Sql_Param_Coll
            .Add("Employercode")
            .Add("" & Firm)
            ' Only the first four characters of CompCode are sent; a CompCode shorter than four
            ' characters raises an exception here.
            .Add("" & CompCode.Substring(0, 4))
            .Add("" & ctxtEmployerCode.Text)
            .Add("" & ctxtEmployerName.Text)
            .Add("" & ctxtAdd1.Text)
            .Add("" & ctxtAdd2.Text)
            .Add("" & ctxtAdd3.Text)
            .Add("" & moLocationcontrol.TxtEditCity.Text.Trim())
            .Add("" & ntxtPinCode.Text.Trim())
            .Add("" & moLocationcontrol.TxtEditCountry.Text.Trim())
            .Add("" & moLocationcontrol.TxtEditState.Text.Trim())
            .Add("" & ntxtTelNo.Text.Trim())
            .Add("" & ntxtMobNo.Text.Trim())
            .Add("" & mCucat)
            .Add("" & ctxtEmailIId.Text.Trim())
            .Add("" & ctxtPANNo.Text.Trim())
            ' A ticked box sends the YES constant; an unticked one sends an empty string.
            .Add("" & IIf(chkTradeApproval.Checked, CCMDPBase.CCMDPConstant.YES, ""))
        End With

        lcRes = gocoMethods.GetValFromTab("LDEmployerMaster", Sql_Param_Coll, goDbConn, gcDbUser, gaDbInfo(0), 1)

        Temp = Split(lcRes, "|")
        ' Any text before "|" is shown as a message and counts as failure.
        ' Otherwise the value after "|" is handed back in Down, for example "|ABC" gives Down =
        ' "ABC".
        If Temp(0) <> "" Then
            Dim lcRetVal As DialogResult
            lcRetVal = MessageDisplay(lcRes, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)


            CheckEmployeName = False
        Else
            Down = Temp(1).Trim()
            CheckEmployeName = True

        End If


    End Function

#End Region

#Region "Validations fkor the text fields"
    ''' <summary>
    ''' Checks stop at the first failure and put a tooltip on the control at fault. The order
    ''' matters: firm, then code, then the duplicate-code check, then name, address, pin code and
    ''' email. So a code that already exists is reported even when the name is blank.
    ''' </summary>
    Private Function runValidations() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Enter Firm ", SystemIcons.Exclamation.ToBitmap)
            Return False
        End If
        If ctxtEmployerCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtEmployerCode, "Enter Employer Code ", SystemIcons.Exclamation.ToBitmap)
            Return False
        End If
        'Checking if code already exists
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If

        'checking the employer name
        If ctxtEmployerName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtEmployerName, "Enter Employer Name ", SystemIcons.Exclamation.ToBitmap)
            Return False
        End If

        Dim loComm As LDcommonFunctions

        'check for address index field


        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then

            Return False
        End If


        'pincode validation call
        If PinCodeValidation(ntxtPinCode) = False Then
            Return False
        End If

        loComm = New LDcommonFunctions

        'Email validation
        If Not loComm.LD_EmailCheck(ctxtEmailIId.Text, True) Then
            ' Exit Function here returns the Boolean default, False, so a failed email check
            ' blocks the save like the earlier checks.
            Exit Function
        End If


        Return True
    End Function
#End Region

#Region "Overriden functions for FillAllData, GetDisplayQuery,GetAllData "
    ''' <summary>
    ''' Reads the focused row's code and firm and passes them to FindIndex as a filter, e.g. code
    ''' 101 gives EMPLOYERCODE='101' together with that row's firm code.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)

        Dim row As DataRow = CType(grVWAllData.GetFocusedDataRow(), DataRow)
        Dim pCode = row("EMPLOYERCODE").ToString()
        Dim pFirmCode = row("FIRMCODE").ToString()
        FindIndex(String.Format("EMPLOYERCODE='{0}'", pCode), pFirmCode, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()

        ' Query variant 3 feeds the navigation list, keyed on EMPLOYERCODE alone.
        Dim lcQry As String = MiscFunctions.getLDEmployeeMaster(gcoconn, 3, "", gDBType)
        Dim lcRes() As String = {"EMPLOYERCODE"}
        FillDNFillDisplay(lcQry, lcRes, chkCboEditFirmNo, gDBType)

    End Sub
    'Initial Filling of grid control
    Public Overrides Sub GetAllData()

        MyBase.GetAllData()
        grVWAllData.BestFitColumns()

    End Sub
    'Gettting Query
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String

        ' Query variant 1 is the base display query that DisplayRecord narrows to one employer.
        GetDisplayQuery = MiscFunctions.getLDEmployeeMaster(gcoconn, 1, "", gDBType)

    End Function
    Public Overrides Function GetOrderBy() As String
        ' Sorting by firm and then employer keeps all the firm rows of one employer together
        ' inside each firm's group.
        Return "Order by firmcode,employercode"

    End Function
#End Region

#Region "End Part"
    'after use to avoid memory leak
    Private Sub fLDEmployerMasterClosing(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after the form has closed. It finalizes and disposes the form, then disposes the
        ' connection held in gcoconn.gcConn.
        Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)

        gcoconn.gcConn.Dispose()
        MyBase.Close()
    End Sub
#End Region

#Region "disabling the header columns"
    Private Sub disableHeaderColumns()
        ' Stops edits in the firm details grid; the grid still shows the selections that
        ' DisplayRecord loads.
        grVwFirmDetails.OptionsBehavior.Editable = False

    End Sub
#End Region

End Class
