' Registers terminal machines against one or more firms and lets the user view, edit or delete
' those registrations. The form loads the firm list into a grid and a checked combo, and it uses
' browse and search dialogs to find a registration, which is then shown on the form. Saves and
' deletes are sent as name/value pairs to GetDataFromDatabase. When the connection type is OLEDB,
' each request string is first given a random salt, which is also stored in c_DBCommon.CipherSalt,
' and the string is then encrypted. The shared mode flag mCucat decides which firm list is sent
' and whether blank-field checks apply. With Option Compare Text, every string comparison with =
' or <> in this form ignores case.
Option Compare Text

Imports CCMService.Entity
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports System.Text
Imports CCMService.Common
Imports CCMService.Authentication
Imports System.ServiceModel
Imports System.ServiceModel.Channels

Public Class FrmNeatTerminalRegistration

    Implements IZensatroOperation, IOperationRole, IMenuDetails
    ''' <summary>
    ''' Holds the full firm list, bound to grconFirmDetails; FillAndSetFirmGrid sets its "Select"
    ''' column to 1 for the firms linked to the shown terminal.
    ''' </summary>
    Dim mTerminalDatatable As DataTable = New DataTable
    ''' <summary>
    ''' Holds the firm rows that GETSELECTEDFIRMS returns for the displayed terminal; these rows are
    ''' joined on FIRM_NO to tick rows in mTerminalDatatable.
    ''' </summary>
    Dim memailDatatable As DataTable = New DataTable
    ''' <summary>
    ''' Set by DisplayRecord from the shown record; outside add mode, VerifyData and SaveWork send
    ''' it as the firm list in place of the combo's checked values.
    ''' </summary>
    Dim mFirmNo As String
    Dim mCboFirmList As String = ""

    Public Sub New()
        InitializeComponent()
        ' The load routine is called straight from the constructor, so the firm grid and the
        ' record index are filled before the form is first shown.
        FrmNeatTerminalRegistration_Load()
    End Sub

#Region "Form Manisulation Code"
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        ' In add mode, focus starts on the firm selector because the firms are the first part of a
        ' new registration.
        Dim blnReturn As Boolean = chkCboEditFirmNo.Focus
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit

        Try
            ' The firm list and the machine ID are locked in edit mode, so an edit can change only
            ' the segment, the terminal ID and the grid's ticked rows.
            chkCboEditFirmNo.Enabled = False
            cTxtNeatTerminalMachine.Enabled = False
            CmbSegment.Focus()

            grVwFirmDetails.OptionsBehavior.Editable = True

        Catch ex As Exception
            ReturnError(ex, Me)
        End Try

    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        Try
            ' Moves the grid's focused row handle to RowCount before the delete request is built.
            grVwFirmDetails.FocusedRowHandle = grVwFirmDetails.RowCount

            Dim lstrDeleteErrMess As String = String.Empty
            ' The delete goes through the same PARI_SAVEDATA request as a save, and the server is
            ' told what to do by the MACTION value taken from mCucat. CommonAfterOperation runs
            ' only when the reply begins with c_ValidString.
            If VerifyData(lstrDeleteErrMess) Then
                CommonAfterOperation(grVwFirmDetails)
            End If
            ' VerifyData passes the server's success text back through the ByRef argument; on
            ' failure it has already shown the error itself, so this message box appears only
            ' after a successful delete.
            If Not lstrDeleteErrMess.Equals(String.Empty) Then
                ShowMessageBox(lstrDeleteErrMess, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If

        Catch ex As Exception
            ReturnError(ex, Me)
        End Try

    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        Try
            ' The Yes/No/Cancel answer is read from the menu bar's msgBoxResult, which must
            ' already be set when frmSave is called. No drops the changes, and Cancel keeps the
            ' form in its current mode.
            If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
                '---- Saving data, as user opt to save data permanently
                SaveWork()
                ' SaveWork sets mCucat to c_ViewMode only on success, so this branch runs only
                ' after a save that succeeded.
                If mCucat = c_ViewMode Then
                    CommonAfterOperation(Nothing)
                    mnuBarAutomate.DNFillDisplay.Enabled = True
                End If
            ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
                CommonAfterOperation(Nothing)
            ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        Catch ex As Exception
            ReturnError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the save request from the form fields, sends it, and returns True only when the first
    ''' two characters of the reply equal c_ValidString. The reply without that marker goes back to
    ''' the caller through the argument. A reply shorter than two characters throws at Substring, is
    ''' passed to ReturnError, and the function returns False.
    ''' </summary>
    Private Function VerifyData(ByRef lstrVerifyData As String) As Boolean
        Dim lbVerifyData As Boolean
        Try
            Dim lArLstr As New ArrayList
            Dim lstrErrMessage As String = ""
            lArLstr.Add("PROC" & c_streamBrak & "PARI_SAVEDATA!@#")
            If mCucat = c_AddMode Then
                ' In add mode, the checked combo's EditValue has each "|" turned into a comma and
                ' gets a trailing comma. For example, "A|B" becomes "A,B,", the same shape as
                ' mFirmNo & "," in the other branch.
                lArLstr.Add("FIRMLIST" & c_streamBrak & chkCboEditFirmNo.EditValue.ToString().Replace("|", ",") & ",")
            Else
                lArLstr.Add("FIRMLIST" & c_streamBrak & mFirmNo & ",")
            End If
            lArLstr.Add("MTERMINALMACHINE" & c_streamBrak & cTxtNeatTerminalMachine.Text)
            lArLstr.Add("MSEGMENT" & c_streamBrak & CmbSegment.Text)
            lArLstr.Add("MTERMINALID" & c_streamBrak & cTxtTerminalID.Text)


            lArLstr.Add("MACTION" & c_streamBrak & mCucat)
            ' The first argument describes the pack and its parameter layout, and lArLstr supplies
            ' the values. Each entry is a parameter name joined to its value by c_streamBrak.
            lstrErrMessage = GetDataFromDatabase("PACKSAVEDATA" & c_streamBrak & "@@PROC" & c_streamBrak & "PARI!@#@@FIRMLIST" & c_streamBrak & "PARI|" & c_streamBrak & "@@MACTION" & c_streamBrak _
                                                       & "PARI", lArLstr, c_ConSMSOLDB, c_ConDBStrOASYSOLEDB, c_ConStrings(0), c_FuncBooleanValue)
            If lstrErrMessage.Substring(0, 2) <> c_ValidString Then
                Dim losms As DialogResult = XtraMessageBox.Show(lstrErrMessage, c_SoftwareName)
            Else
                lstrVerifyData = lstrErrMessage.Replace(c_ValidString, c_Blank)
                lbVerifyData = True

            End If

        Catch ex As Exception
            ReturnError(ex, Me)
        End Try
        Return lbVerifyData
    End Function

    ''' <summary>
    ''' Builds and sends the same request as VerifyData. On success it shows the server text without
    ''' the c_ValidString marker, then returns the form to view mode with the grid read-only. On
    ''' failure it shows the raw reply and leaves the mode unchanged, so the user can correct the
    ''' data and save again.
    ''' </summary>
    Private Sub SaveWork()
        Dim lArLstr As New ArrayList
        Dim lstrSaveStatus As String = ""
        Dim litm As Integer
        litm = lArLstr.Add("PROC" & c_streamBrak & "PARI_SAVEDATA!@#")

        If mCucat = c_AddMode Then
            litm = lArLstr.Add("FIRMLIST" & c_streamBrak & chkCboEditFirmNo.EditValue.ToString().Replace("|", ",") & ",")
        Else
            litm = lArLstr.Add("FIRMLIST" & c_streamBrak & mFirmNo & ",")
        End If
        litm = lArLstr.Add("MTERMINALMACHINE" & c_streamBrak & cTxtNeatTerminalMachine.Text)
        lArLstr.Add("MSEGMENT" & c_streamBrak & CmbSegment.Text)
        litm = lArLstr.Add("MTERMINALID" & c_streamBrak & cTxtTerminalID.Text)
        litm = lArLstr.Add("MACTION" & c_streamBrak & mCucat)

        lstrSaveStatus = GetDataFromDatabase("PACKSAVEDATA" & c_streamBrak & "@@PROC" & c_streamBrak & "PARI!@#@@FIRMLIST" & c_streamBrak & "PARI|" & c_streamBrak & "@@MACTION" & c_streamBrak _
                                             & "PARI", lArLstr, c_ConSMSOLDB, c_ConDBStrOASYSOLEDB, c_ConStrings(0), c_FuncBooleanValue)
        If lstrSaveStatus.Substring(0, 2) <> c_ValidString Then
            Dim losms As DialogResult = XtraMessageBox.Show(lstrSaveStatus, c_SoftwareName)
        Else
            Dim losms As DialogResult = XtraMessageBox.Show(lstrSaveStatus.Replace(c_ValidString, c_Blank), c_SoftwareName)
            ' mCucat has to be set to view mode before CommonAfterOperation runs; frmSave also
            ' checks this value to tell whether the save succeeded.
            mCucat = c_ViewMode

            CommonAfterOperation(Nothing)
            mnuBarAutomate.DNFillDisplay.Enabled = True

            grVwFirmDetails.OptionsBehavior.Editable = False

            lArLstr = Nothing
        End If
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        Try

        Catch ex As Exception
            ReturnError(ex, Me)
        Finally

        End Try
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        Find()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Browse()
    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub
#End Region

#Region "Form Load Event"
    Private Sub FrmNeatTerminalRegistration_Load()
        ' Links the menu bar to this form's main-menu item before the data loads.
        mnuBarAutomate.mnuParentFrm = FrmMain.mnuNeatTerminalRegistration
        FillFirmDetails(Nothing, Nothing)
        FillDNFillDisplay()
        mnuBarAutomate.ShowExcelMenu()
    End Sub
    ''' <summary>
    ''' Loads the record index of registered terminals (the GETFIRMLIST procedure) that the base
    ''' class uses for navigation. "PROC" is the key column passed as the split column.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lstrQuery As String = ""
        lstrQuery = "PACKDISPLAYRECORDINDEX!@#@@PROC!@#GETFIRMLIST!@#"
        Dim lstrSplitColumns() As String = {"PROC"}
        If c_ConstrType = c_ConOledb Then
            ' The salt is created fresh for each request, appended after c_SaltSplitter, and
            ' stored in c_DBCommon.CipherSalt before the string is encrypted with c_ConStrCCM.
            ' Every OLEDB request in this form follows the same steps.
            c_DBCommon.CipherSalt = GenerateCipherSalt()
            lstrQuery = lstrQuery & c_SaltSplitter & c_DBCommon.CipherSalt
            Logger.WriteLog(LogCategory.Info, "Common Query before encrypt: " & lstrQuery)
            lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, c_ConStrCCM)
            Logger.WriteLog(LogCategory.Info, "Common Query after encrypt: " & lstrQuery)
        End If
        FillDNFillDisplay(lstrQuery, lstrSplitColumns, chkCboEditFirmNo, c_ConstrType)
    End Sub
#End Region

#Region "Grid View Row Change Event"
    ''' <summary>
    ''' When the focused row of grVWAllData changes, the row's PROC value becomes a filter
    ''' expression and its FIRM_NO goes to FindIndex to locate the matching record.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lDrv As DataRow = grVWAllData.GetFocusedDataRow
        Dim lstrFirmID As String = lDrv("PROC").ToString
        Dim lstrExportFolderName As String = lDrv("FIRM_NO").ToString
        FindIndex(String.Format("PROC = '{0}'", lstrFirmID), lstrExportFolderName, True, True)
    End Sub
#End Region

#Region " Display Records "
    ''' <summary>
    ''' Lnstr is the row index into moDataTable whose PROC value selects the terminal to show. When
    ''' the query returns no rows, the fields keep their earlier values.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Try
            Dim lstrSql As String = ""
            lstrSql = GetDisplayQuery()
            Dim dt As DataTable
            If c_ConstrType = c_ConOledb Then
                ' GetDisplayQuery returns an already encrypted and salted string under OLEDB. This
                ' step decrypts it and keeps only the part before c_SaltSplitter, so the MACHINEID
                ' parameter can be appended before a new salt is added and the string is encrypted
                ' again.
                lstrSql = CommonCryptoEngine.DecryptSql(lstrSql, c_ConStrCCM)
                Dim lstrTemp() As String = Split(lstrSql, c_SaltSplitter, , CompareMethod.Text)
                lstrSql = lstrTemp(0)
            End If
            lstrSql &= "@@MACHINEID!@#" & moDataTable.Rows(Lnstr).Item("PROC") & c_straingLocVar1
            If c_ConstrType = c_ConOledb Then
                c_DBCommon.CipherSalt = GenerateCipherSalt()
                lstrSql = lstrSql & c_SaltSplitter & c_DBCommon.CipherSalt
                Logger.WriteLog(LogCategory.Info, "Common Query before encrypt: " & lstrSql)
                lstrSql = CommonCryptoEngine.EncryptSql(lstrSql, c_ConStrCCM)
                Logger.WriteLog(LogCategory.Info, "Common Query after encrypt: " & lstrSql)
            End If
            dt = GetDisplayData(lstrSql, c_ConstrType)
            If dt.Rows.Count > 0 Then
                ' Only the first returned row fills the text fields. mFirmNo is trimmed here
                ' because VerifyData and SaveWork later send it unchanged.
                mFirmNo = dt.Rows(0).Item("FIRM_NO").ToString.Trim
                cTxtNeatTerminalMachine.Text = dt.Rows(0).Item("PROC").ToString
                CmbSegment.Text = dt.Rows(0).Item("SEGMENT").ToString
                cTxtTerminalID.Text = dt.Rows(0).Item("TERMINALID").ToString.Trim
                FillAndSetFirmDetails(dt.Rows(0).Item("FIRM_NO").ToString.Trim)
                ' Called after the firm grid has been refilled, so SetSelect works on the fresh
                ' grid data.
                SetSelect(dt, grVwFirmDetails)
            End If
        Catch ex As Exception
            ReturnError(ex, Me)
        End Try

    End Sub
#End Region

#Region " Display Query "
    ''' <summary>
    ''' Builds the GETTERMINALDETAILS request that is shared by display and browse. The lnQuerySeq
    ''' argument has no effect on the result.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lstrSql As String = ""
        lstrSql = lstrSql & "PACKDISPLAY!@#@@PROC!@#GETTERMINALDETAILS!@#"
        lstrSql = lstrSql & "@@FIRMNO" & c_straingLocVar1 & "@@STREAM"
        If c_ConstrType = c_ConOledb Then
            c_DBCommon.CipherSalt = GenerateCipherSalt()
            lstrSql = lstrSql & c_SaltSplitter & c_DBCommon.CipherSalt
            Logger.WriteLog(LogCategory.Info, "Common Query before encrypt: " & lstrSql)
            lstrSql = CommonCryptoEngine.EncryptSql(lstrSql, c_ConStrCCM)
            Logger.WriteLog(LogCategory.Info, "Common Query after encrypt: " & lstrSql)
        End If

        Return lstrSql
    End Function
#End Region

#Region "Browse Form"
    ''' <summary>
    ''' Opens the shared browse dialog in multi-value mode. The returned string is split on commas:
    ''' the first part becomes the PROC key and the second is passed to FindIndex. A reply that is
    ''' not empty must therefore hold at least two parts.
    ''' </summary>
    Private Sub Browse()
        Dim lstrKey As String = ""
        Dim LfrmBrowse As New FrmCommonBrowse

        lstrKey = lstrKey & "PACKDISPLAY!@#@@PROC!@#GETTERMINALDETAILS!@#"
        lstrKey = lstrKey & "@@FIRMNO" & c_straingLocVar1 & "@@STREAM"
        If c_ConstrType = c_ConOledb Then
            c_DBCommon.CipherSalt = GenerateCipherSalt()
            lstrKey = lstrKey & c_SaltSplitter & c_DBCommon.CipherSalt
            Logger.WriteLog(LogCategory.Info, "Common Query before encrypt: " & lstrKey)
            lstrKey = CommonCryptoEngine.EncryptSql(lstrKey, c_ConStrCCM)
            Logger.WriteLog(LogCategory.Info, "Common Query after encrypt: " & lstrKey)
        End If
        With LfrmBrowse
            .pcBrowFormCap = "Schedule Delivery Code!@#STREAM"
            .pcBrowQuery = lstrKey
            .mbmultivalue = True
            .ShowDialog()
        End With
        ' The split is done before the empty check. An empty reply gives a single element, and the
        ' If below keeps stemp(1) from being read in that case.
        Dim stemp() As String = Split(LfrmBrowse.pcBrowRetString, ",", , CompareMethod.Text)
        If LfrmBrowse.pcBrowRetString <> "" Then
            Dim lstrKey1 As String = "PROC" & c_straingLocVar1 & stemp(0) & "@@STREAM"
            FindIndex(lstrKey1, stemp(1), True, False)
        End If
    End Sub
#End Region

#Region "Find Text"
    ''' <summary>
    ''' Works like Browse, but the request string is passed to the search dialog without encryption,
    ''' and the reply is split on c_pStreamBreaker instead of a comma.
    ''' </summary>
    Private Sub Find()
        Dim lstrKey As String = ""
        Dim lfrmFind As New frmCommonSearch

        lstrKey = lstrKey & "PACKDISPLAY!@#@@PROC!@#GETTERMINALDETAILS!@#"
        lstrKey = lstrKey & "@@FIRMNO" & c_straingLocVar1 & "@@STREAM"
        With lfrmFind
            .pcSearchFormCap = "Pari Terminal Code!@#PROCESS_DELIVERY_SCHEDULE"
            .SearchFiledsList = "Pari Terminal Code!@#PROCESS_DELIVERY_SCHEDULE"
            .SearchSQL = lstrKey
            Dim lDrg As DialogResult = .ShowDialog()
        End With
        Dim stemp() As String = Split(lfrmFind.pcSearchRetString, c_pStreamBreaker, , CompareMethod.Text)
        If lfrmFind.pcSearchRetString <> "" Then
            Dim lstrKey1 As String = "PROC" & c_pStreamBreaker & stemp(0) & "@@STREAM"
            FindIndex(lstrKey1, stemp(1), True, False)
        End If
    End Sub
#End Region

#Region "Fill Firm Details"
    ''' <summary>
    ''' Loads the firm list twice: once into the grid with the current connection type, and once
    ''' into the checked combo with Nothing as the connection type. The combo shows and returns
    ''' FIRM_NO.
    ''' </summary>
    Private Sub FillFirmGrid()
        Dim lArlstrQueries As String = ""
        Dim lstrErrString As String = ""

        lArlstrQueries = "PACKFILLDATA!@#@@PROC!@#GETFIRMLIST!@#"
        If c_ConstrType = c_ConOledb Then
            c_DBCommon.CipherSalt = GenerateCipherSalt()
            lArlstrQueries = lArlstrQueries & c_SaltSplitter & c_DBCommon.CipherSalt
            Logger.WriteLog(LogCategory.Info, "Common Query before encrypt: " & lArlstrQueries)
            lArlstrQueries = CommonCryptoEngine.EncryptSql(lArlstrQueries, c_ConStrCCM)
            Logger.WriteLog(LogCategory.Info, "Common Query after encrypt: " & lArlstrQueries)
        End If
        mTerminalDatatable = GetDataFromOLD(lArlstrQueries, c_ConSMSOLDB, c_ConDBStrOASYSOLEDB, c_ConStrings(0), lstrErrString, c_ConstrType)
        grconFirmDetails.DataSource = mTerminalDatatable
        With chkCboEditFirmNo
            .Properties.DataSource = GetDataFromOLD(lArlstrQueries, c_ConSMSOLDB, c_ConDBStrOASYSOLEDB, c_ConStrings(0), lstrErrString, Nothing)
            .Properties.DisplayMember = "FIRM_NO"
            .Properties.ValueMember = "FIRM_NO"
        End With
    End Sub
#End Region

#Region "Fill and Set Firm Details"
    ''' <summary>
    ''' Reloads the firm grid, then ticks the firms already linked to pFirmNo (optionally narrowed
    ''' by pTerminalId). Because comparisons ignore case and Nothing compares equal to "", a Nothing
    ''' or empty pFirmNo only reloads the grid.
    ''' </summary>
    Private Sub FillAndSetFirmGrid(ByVal pFirmNo As String, Optional ByVal pTerminalId As String = Nothing)
        Dim lArlstrQueries As String
        Dim lstrErrString As String
        Dim lstrQuery As String
        Dim lstrQueryErr As String
        Dim lnCount As Integer
        Dim i As Integer
        Dim lMatchRows As IEnumerable(Of DataRow)
        Try
            lArlstrQueries = ""
            lstrErrString = ""
            lArlstrQueries = "PACKFILLDATA!@#@@PROC!@#GETFIRMLIST!@#"
            If c_ConstrType = c_ConOledb Then
                c_DBCommon.CipherSalt = GenerateCipherSalt()
                lArlstrQueries = lArlstrQueries & c_SaltSplitter & c_DBCommon.CipherSalt
                Logger.WriteLog(LogCategory.Info, "Common Query before encrypt: " & lArlstrQueries)
                lArlstrQueries = CommonCryptoEngine.EncryptSql(lArlstrQueries, c_ConStrCCM)
                Logger.WriteLog(LogCategory.Info, "Common Query after encrypt: " & lArlstrQueries)
            End If
            mTerminalDatatable = GetDataFromOLD(lArlstrQueries, c_ConSMSOLDB, c_ConDBStrOASYSOLEDB, c_ConStrings(0), lstrErrString, c_ConstrType)
            grconFirmDetails.DataSource = mTerminalDatatable
            If pFirmNo <> "" Then
                lstrQuery = ""
                lstrQueryErr = ""
                lstrQuery = "PACKFILLDATA!@#@@PROC!@#GETSELECTEDFIRMS!@#@@FIRMNO!@#" & pFirmNo & c_straingLocVar1
                If pTerminalId <> "" Then lstrQuery = lstrQuery & "@@TERMINALID!@#" & pTerminalId & "@@STREAM"
                If c_ConstrType = c_ConOledb Then
                    c_DBCommon.CipherSalt = GenerateCipherSalt()
                    lstrQuery = lstrQuery & c_SaltSplitter & c_DBCommon.CipherSalt
                    Logger.WriteLog(LogCategory.Info, "Common Query before encrypt: " & lstrQuery)
                    lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, c_ConStrCCM)
                    Logger.WriteLog(LogCategory.Info, "Common Query after encrypt: " & lstrQuery)
                End If
                memailDatatable = GetDataFromOLD(lstrQuery, c_ConSMSOLDB, c_ConDBStrOASYSOLEDB, c_ConStrings(0), lstrQueryErr, c_ConstrType)
                If memailDatatable IsNot Nothing Then
                    If memailDatatable.Rows.Count > 0 Then
                        lnCount = memailDatatable.Rows.Count
                        For i = 0 To lnCount
                            With RepChkSelect
                                ' Sets the repository checkbox to use 1 for checked and 0 for
                                ' unchecked or grayed, and to show null as unchecked, so the
                                ' numeric "Select" column appears as a tick box.
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = CStr(0D)
                            End With
                            ' Inner join on FIRM_NO: each firm row whose number also appears in
                            ' the selected-firm rows is returned, and its "Select" value is set to
                            ' 1. Firms that are not selected keep their loaded values.
                            lMatchRows = From lFirmRow As DataRow In mTerminalDatatable.Rows _
                                         Join lSelectedRow In memailDatatable.AsEnumerable() _
                                         On lFirmRow("FIRM_NO") Equals lSelectedRow("FIRM_NO") _
                                         Select lFirmRow
                            For Each lRow As DataRow In lMatchRows.ToList()
                                lRow("Select") = 1
                            Next
                            grconFirmDetails.DataSource = mTerminalDatatable
                            grVwFirmDetails.Columns("Select").ColumnEdit = RepChkSelect
                        Next
                        ' The combo text is set to the first selected firm only, even when several
                        ' firms are ticked in the grid.
                        chkCboEditFirmNo.Text = memailDatatable.Rows(0).Item("FIRM_NO").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            ReturnError(ex, Me)
        End Try
    End Sub
#End Region

#Region " Private Subs / Function"

    ''' <summary>
    ''' Produces a random number in the range 0 to 1 as text. Four random bytes become a UInt32,
    ''' which is shifted right by 8 to keep 24 bits and then divided by 2^24. For example,
    ''' 2147483648 &gt;&gt; 8 = 8388608, and 8388608 / 16777216 = 0.5, giving "0.5". The result is
    ''' cast to Single before it is converted to text.
    ''' </summary>
    Private Shared Function GenerateCipherSalt() As String
        Dim lSaltBytes(3) As Byte
        Using lRng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            lRng.GetBytes(lSaltBytes)
        End Using
        Return CStr(CSng((BitConverter.ToUInt32(lSaltBytes, 0) >> 8) / 16777216.0R))
    End Function

    Private Sub CmbSegment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbSegment.KeyDown
        ' Pressing Space opens the segment drop-down so the list can be used from the keyboard.
        If e.KeyCode = Keys.Space Then
            CmbSegment.ShowPopup()
        End If
    End Sub
    Private Sub cTxtNeatTerminalMachine_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtNeatTerminalMachine.Validating
        ' The blank check applies only in add and edit modes; in view mode the field can be left
        ' empty.
        If mCucat = c_AddMode Or mCucat = c_EditMode Then
            If cTxtNeatTerminalMachine.Text = "" Then
                moCcmTooltip.ShowToolTip(cTxtNeatTerminalMachine, "Neat Terminal Machine ID cannot be left blank", Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                ' Cancelling validation keeps focus in the machine ID box until a value is
                ' entered.
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub chkCboEditFirmNo_EditValueChanged(sender As Object, e As EventArgs) Handles chkCboEditFirmNo.EditValueChanged
        ' After the firm selection changes, focus moves to the machine ID, the next field to fill
        ' in.
        Dim lblnreturn As Boolean = cTxtNeatTerminalMachine.Focus
    End Sub
#End Region

#Region "Interface Methods "
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Uses the c_NeatTerminalRegistration code for all three role arguments and passes this
        ' form as the owner.
        Return New CCMRole(c_NeatTerminalRegistration, c_NeatTerminalRegistration, c_NeatTerminalRegistration, Me)
    End Function
    Private ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the same main-menu item that the load routine assigns to
            ' mnuBarAutomate.mnuParentFrm.
            Return FrmMain.mnuNeatTerminalRegistration
        End Get
    End Property

#End Region
End Class
