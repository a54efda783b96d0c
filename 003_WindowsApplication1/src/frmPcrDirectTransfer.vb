' Loads records for a date range and status into a grid, lets the user tick rows, and posts each
' ticked row as a transaction, with gSettings(16) choosing between two modes: "True" (client
' level) and "False" (cluster level). The mode decides which table is queried, which status list
' the lookup shows, which transaction code is posted and whether double-click editing is offered.
' Load fills the status lookup, Refresh and Save reload the grid through PcrGrid, and Save first
' posts through UpdateData, which leaves the last server reply in REnoCode for the caller to read.
' Double-click copies the focused row into pScanUpdate, pairs it with exclusion metadata from
' pScanUpdate2 and hands both to frmPcrEntry through ShowDialog. Option Compare Text makes every =
' and <> on strings case-insensitive, so "bc" and "BC" match alike.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports DevExpress
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Public Class frmPcrDirectTransfer
    ''' <summary>
    ''' Last reply from modTransaction.PostTransaction, set in UpdateData and read by CmdSave_Click,
    ''' which shows it and clears it after a successful post.
    ''' </summary>
    Dim REnoCode As String = ""
    ''' <summary>
    ''' Check editor for the PSELECT column; it stores the strings "1" and "0", which chkSelectAll
    ''' writes and UpdateData compares against 1.
    ''' </summary>
    Private chkSelect As New RepositoryItemCheckEdit
    ''' <summary>
    ''' Focused row's values keyed by grid field name, plus one entry keyed by KeyControl that holds
    ''' the ExclusionField for that row.
    ''' </summary>
    Dim pScanUpdate As Hashtable = Nothing
    ''' <summary>
    ''' Exclusion metadata keyed by field name; it is rebuilt before each double-click because
    ''' Exclusion_Header uses Hashtable.Add, which throws on a key that already exists.
    ''' </summary>
    Dim pScanUpdate2 As Hashtable = Nothing
    ''' <summary>
    ''' Key under which RowDoubleClick stores the row's ExclusionField in pScanUpdate; ShowDialog
    ''' returns it so the caller can find that entry.
    ''' </summary>
    Dim KeyControl As String = String.Empty
    Dim pcrdirSql As String = ""
    ''' <summary>
    ''' Table currently bound to the grid; UpdateData declares a local of the same name, so its
    ''' lookups never replace this one.
    ''' </summary>
    Dim dtUpdate As New DataTable
    Friend objExclusionField As ExclusionField = Nothing
    Dim _PcrRefNo As String = String.Empty
    Private _REnocodeout As String = String.Empty
    ''' <summary>
    ''' Caption for this form's message boxes, set per mode on load.
    ''' </summary>
    Dim gvTitle As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns a value in [0, 1) with 24 random bits: 4 bytes form a UInt32, the shift by 8 keeps
    ''' the top 24 bits (0 to 16777215) and dividing by 2^24 scales them, so the maximum is
    ''' 16777215/16777216, about 0.99999994.
    ''' </summary>
    Private Shared Function NextRandomKey() As Single
        Dim bytes(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0)
    End Function

    ''' <summary>
    ''' Builds the grid query for the current mode, date pickers and status, optionally encrypts it,
    ''' binds the result to the grid and sets up its columns; any error, including a missing column
    ''' name, is passed to LogError.
    ''' </summary>
    Private Function PcrGrid(ByVal pstatus As String, Optional ByVal pREnoCode As String = "") As Object
        Try
            If modGlobal.gSettings(16) = "True" Then               'Client Level Control
                pcrdirSql = ""
                pcrdirSql = pcrdirSql & " SELECT * FROM CCMEXCEP.PCRDIRECT "
                ' Both ends of the range are inclusive because BETWEEN is used, and each date is
                ' sent as day, abbreviated month name and four-digit year.
                pcrdirSql = pcrdirSql & " WHERE TRANDATE Between '" & ddpFromDate.DateTime.ToString("dd/MMM/yyyy") & "' "
                pcrdirSql = pcrdirSql & " and '" & ddpTodate.DateTime.ToString("dd/MMM/yyyy") & "' "
                ' With physical reject ticked, client mode ignores pstatus and the lookup and
                ' lists only deleted, approved records.
                If chkPhysicalreject.Checked = True Then
                    pcrdirSql = pcrdirSql & " AND IS_DELETED='Y' "
                    pcrdirSql = pcrdirSql & " AND cfstatus='APPROVED' "
                Else
                    ' A VERIFIED lookup value selects rows with no cfstatus yet; any other value
                    ' filters on pstatus.
                    If lestatus.EditValue = "VERIFIED" Then
                        pcrdirSql = pcrdirSql & " AND (cfstatus IS NULL or cfstatus ='') "
                    Else
                        pcrdirSql = pcrdirSql & " AND cfstatus ='" & pstatus & "'"
                    End If
                End If
            ElseIf modGlobal.gSettings(16) = "False" Then          'Cluster Level control 
                pcrdirSql = ""
                pcrdirSql = pcrdirSql & " SELECT * FROM SECUVAULT.VARDAN "
                pcrdirSql = pcrdirSql & " WHERE TRANDATE Between '" & ddpFromDate.DateTime.ToString("dd/MMM/yyyy") & "' "
                pcrdirSql = pcrdirSql & " and '" & ddpTodate.DateTime.ToString("dd/MMM/yyyy") & "' "
                pcrdirSql = pcrdirSql & " AND UPDATION_STATUS = '" & pstatus & "' "
            End If

            ' In encryption mode 1, a fresh random key is appended after the "DES" marker before
            ' the whole text goes through EncryptSql; GetDataTable receives the same mode.
            If modGlobal.gEncryptionMode = "1" Then
                modGlobal.gRandomKey = NextRandomKey()
                pcrdirSql = pcrdirSql & "DES" & modGlobal.gRandomKey
                Logger.WriteLog(LogCategory.Critical, "Before Encrypted sql :" & pcrdirSql)
                pcrdirSql = CommonCryptoEngine.EncryptSql(pcrdirSql, "PcrGrid")
                Logger.WriteLog(LogCategory.Critical, "After Encrypted sql :" & pcrdirSql)
            End If
            dtUpdate = modGlobal.GetDataTable(pcrdirSql, modGlobal.gEncryptionMode)
            grconPcrTransfer.DataSource = dtUpdate
            ' RowCount is read after rebinding, so it reflects the new result.
            If grvwpcrScanUpdate.RowCount = 0 Then
                Dim result As DialogResult = XtraMessageBox.Show("No Pending Records", " " & Text)
            End If
            ' PSELECT uses the check editor and is the only editable column the code turns on; the
            ' key columns are set read-only so they cannot change between loading and posting.
            chkSelect.ValueChecked = "1"
            chkSelect.ValueUnchecked = "0"
            grvwpcrScanUpdate.Columns("PSELECT").ColumnEdit = chkSelect
            grvwpcrScanUpdate.Columns("CHKPCR").Visible = False
            grvwpcrScanUpdate.Columns("CHKBOX").Visible = False
            grvwpcrScanUpdate.OptionsBehavior.Editable = True
            grvwpcrScanUpdate.Columns("PSELECT").OptionsColumn.AllowEdit = True
            grvwpcrScanUpdate.Columns("NAME2").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns("DATE2").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns("TIME").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns("PCRID").OptionsColumn.AllowEdit = False

            If modGlobal.gSettings(16) = "True" Then
                grvwpcrScanUpdate.Columns("EXCEPCODE").OptionsColumn.AllowEdit = False
                grvwpcrScanUpdate.Columns("STATUS").OptionsColumn.AllowEdit = False
            End If
            grvwpcrScanUpdate.Columns("PCRID").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns("CHKBOX").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns("PCREXPLE").OptionsColumn.AllowEdit = False

        Catch Exp As Exception
            modGlobal.LogError(Exp, Me)
        End Try
    End Function

    ''' <summary>
    ''' Posts each ticked grid row through PostTransaction and stops at the first reply it does not
    ''' accept. blnCeck is set True only when the BOPM check below halts the save, and CmdSave then
    ''' returns at once.
    ''' </summary>
    Private Function UpdateData(ByRef blnCeck As Boolean) As Object
        Dim words As String()
        Try
            Dim a As New ArrayList
            Dim i As Integer = 0
            Dim location As String = String.Empty
            _PcrRefNo = ""
            _REnocodeout = ""
            If modGlobal.gSettings(16) = "True" Then                 '--- Client Level Control
                ' In client mode with VERIFIED chosen, a single ticked row whose STATUS is
                ' BOPM-APPROVE stops the whole save before any row is posted; the message is shown
                ' but its answer is not used.
                If lestatus.Text = "VERIFIED" Then
                    For rowIndex As Integer = 0 To grvwpcrScanUpdate.RowCount - 1
                        If grvwpcrScanUpdate.GetRowCellValue(rowIndex, "PSELECT") = 1 Then
                            If grvwpcrScanUpdate.GetRowCellValue(rowIndex, "STATUS") = "BOPM-APPROVE" Then
                                Dim result As DialogResult = XtraMessageBox.Show("Trying to VERIFY a record which has been already APPROVED in BOPM, Certain details with respect to which can be visible during regular user defined entries" _
                                                                                     & Chr(13) & "Transaction will continue for Branch level control Entities" & Chr(13) & "Are you wish to proceed ? ", gvTitle)
                                blnCeck = True
                                Exit Function
                            End If
                        End If
                    Next
                End If
            End If

            ' i holds the CHKBOX of the last ticked row handled, so a ticked row with the same
            ' CHKBOX as the one before it is skipped; ticked CHKBOX values 5, 5, 7 post twice, for
            ' 5 and 7. Because i starts at 0, a first ticked row with CHKBOX 0 is also skipped.
            For rowIndex As Integer = 0 To grvwpcrScanUpdate.RowCount - 1
                If grvwpcrScanUpdate.GetRowCellValue(rowIndex, "PSELECT") = 1 Then
                    If i <> grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKBOX") Then
                        Dim Status As String
                        ' Each posting list is framed by "@@@" markers and holds key=value pairs
                        ' from the row; Location is always empty here.
                        a.Add("@@@")
                        a.Add("UpdStatus=" & lestatus.EditValue)            ' UpDateStatus
                        a.Add("SrNo=" & grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKBOX"))                      ' Serial No    
                        a.Add("pEno=" & grvwpcrScanUpdate.GetRowCellValue(rowIndex, "PCRID"))
                        a.Add("pcno=" & grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKPCR"))
                        a.Add("padds=" & grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKBOX"))       ' User Code 
                        a.Add("pname=" & Val("0"))
                        a.Add("Location=" & location & "@@@")
                        Status = String.Empty
                        _PcrRefNo = grvwpcrScanUpdate.GetRowCellValue(rowIndex, "PCRID")
                        _REnocodeout = grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKBOX")
                        ' The transaction code depends only on the mode, not on the row.
                        If modGlobal.gSettings(16) = "True" Then             '--- Client Level Control
                            Status = "BC03*8"
                        Else                                                    '--- Cluster Level Control
                            Status = "BC1204*1093"
                        End If
                        ' When the lookup value is "True", the row is first checked by a request
                        ' built from its CHKBOX, PCRID and CHKPCR; it is posted only if that
                        ' request returns rows, otherwise its parameters are dropped and it is
                        ' remembered in i.
                        If lestatus.EditValue = "True" Then
                            Dim pcrUpdate = "UPDs" & _REnocodeout & "ee" & _PcrRefNo & "ex" & grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKPCR") & "u"
                            If modGlobal.gEncryptionMode = "1" Then
                                modGlobal.gRandomKey = NextRandomKey()
                                pcrUpdate &= "DES" & modGlobal.gRandomKey
                                Logger.WriteLog(LogCategory.Critical, "Before Encrypted sql :" & pcrUpdate)
                                pcrUpdate = CommonCryptoEngine.EncryptSql(pcrUpdate, "PcrGrid")
                                Logger.WriteLog(LogCategory.Critical, "After Encrypted sql :" & pcrUpdate)
                            End If
                            Dim dtUpdate As New DataTable
                            dtUpdate = modGlobal.GetDataTable(pcrUpdate, modGlobal.gEncryptionMode)
                            If dtUpdate.Rows.Count > 0 Then
                                REnoCode = modTransaction.PostTransaction(Status, a, modGlobal.gDatabase, modGlobal.gUserCode, modGlobal.gBranchCodes(0), 1)
                                ' The reply is split on carriage returns; for a "43" reply the
                                ' second line is the text shown to the user.
                                words = Split(REnoCode, vbCr, -1, CompareMethod.Text)
                            Else
                                a.Clear()
                                i = grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKBOX")
                                Continue For
                            End If
                        Else
                            REnoCode = modTransaction.PostTransaction(Status, a, modGlobal.gDatabase, modGlobal.gUserCode, modGlobal.gBranchCodes(0), 1)
                            words = Split(REnoCode, vbCr, -1, CompareMethod.Text)
                        End If
                        ' "43" and any reply not starting with "BC" end the loop and leave
                        ' REnoCode set; a "BC" reply clears the parameter list so the next row
                        ' starts empty. A reply shorter than two characters throws and is logged.
                        If REnoCode.Substring(0, 2) = "43" Then
                            XtraMessageBox.Show(words(1), Text)
                            Return False
                        ElseIf REnoCode.Substring(0, 2) <> "BC" Then
                            Dim result As DialogResult = XtraMessageBox.Show(REnoCode, Text)
                            Return False
                        Else
                            a.Clear()
                        End If
                    End If
                    i = grvwpcrScanUpdate.GetRowCellValue(rowIndex, "CHKBOX")
                End If
            Next

        Catch Exp As Exception
            modGlobal.LogError(Exp, Me)
        End Try

    End Function

    ''' <summary>
    ''' Fills pScanUpdate2 with one exclusion entry per field name, each with two numbers; Hashtable
    ''' keys are case-sensitive, so "Date2" here is a different key from the grid's "DATE2".
    ''' </summary>
    Private Sub Exclusion_Header()

        pScanUpdate2.Add("ENO", New ExclusionField(1, 3))
        pScanUpdate2.Add("NAME2", New ExclusionField(2, 3))
        pScanUpdate2.Add("Staffname", New ExclusionField(3, 2))
        pScanUpdate2.Add("Date2", New ExclusionField(4, 2))
        pScanUpdate2.Add("TIME", New ExclusionField(5, 4))
        pScanUpdate2.Add("PCRID", New ExclusionField(6, 4))
        pScanUpdate2.Add("Pcrgroup", New ExclusionField(7, 4))
        pScanUpdate2.Add("Locationcode", New ExclusionField(8, 5))
        pScanUpdate2.Add("CHKPCR", New ExclusionField(9, 10))
        pScanUpdate2.Add("PCRCLNO", New ExclusionField(10, 3))
        pScanUpdate2.Add("PCRDATE", New ExclusionField(11, 5))
        pScanUpdate2.Add("Pcrexplanatn", New ExclusionField(12, 1))
        pScanUpdate2.Add("Outcome", New ExclusionField(13, 0))
        pScanUpdate2.Add("carryforwardrm", New ExclusionField(14, 5))
        pScanUpdate2.Add("Currentstatus", New ExclusionField(15, 0))
        pScanUpdate2.Add("AAZCTCA81CTZ193C1DTCXC2CTTTC", New ExclusionField(16, 5))
        pScanUpdate2.Add("Status", New ExclusionField(17, 5))
        pScanUpdate2.Add("RejRemark", New ExclusionRemarkField(18, 4))
        pScanUpdate2.Add("TransferremarksA", New ExclusionField(19, 2))
        pScanUpdate2.Add("TransferremarksB", New ExclusionField(20, 1))
        pScanUpdate2.Add("Measurement", New ExclusionRemarkField(21, 4))

    End Sub

    ''' <summary>
    ''' Copies the focused row into a new pScanUpdate and attaches the exclusion entry for it under
    ''' KeyControl; a negative handle, as for a group row, leaves pScanUpdate as it was.
    ''' </summary>
    Private Sub RowDoubleClick()
        Try

            Dim rowhandle As Integer = grvwpcrScanUpdate.FocusedRowHandle

            If rowhandle < 0 Then
                Return
            End If

            pScanUpdate = New Hashtable()

            Dim dataRow = TryCast(grvwpcrScanUpdate.GetRow(rowhandle), DataRowView).Row

            Dim index As Integer = 0
            ' Pairs each grid column with the data row value at the same position, so it relies on
            ' the grid columns being in the same order as the table columns.
            For Each column As DevExpress.XtraGrid.Columns.GridColumn In grvwpcrScanUpdate.Columns
                pScanUpdate.Add(column.FieldName, dataRow.ItemArray(index))
                index += 1
            Next

            Dim Gridcolumns = grvwpcrScanUpdate.Columns
            Dim firstBoundColumn = Gridcolumns.Select(Function(c) c).FirstOrDefault

            Exclusion_Header()

            Dim objExclusion As ExclusionField = Nothing

            ' firstBoundColumn is non-null whenever the grid has any column.
            If firstBoundColumn IsNot Nothing Then                   '     used for finding first column  in grid
                KeyControl = String.Format("Trancode@PCRID={0}", pScanUpdate("PCRID"))
                ' The exclusion entry is looked up by the row's PCRID value, with single quotes
                ' doubled; if no entry has that key, objExclusion is Nothing, setting KeyValue
                ' throws and the error is logged.
                objExclusion = pScanUpdate2(pScanUpdate("PCRID").ToString.Replace("'", "''"))
                objExclusion.KeyValue = pScanUpdate("CHKBOX")
                pScanUpdate.Add(KeyControl, objExclusion)

            End If
        Catch Exp As Exception
            modGlobal.LogError(Exp, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Sets both date pickers to today, loads the status lookup for the mode and selects its first
    ''' row; an empty lookup table throws on Rows(0) and is logged.
    ''' </summary>
    Private Sub frmPcrScanUpdate_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim mLookuptable As String
        Try
            Me.ddpFromDate.DateTime = Date.Today
            Me.ddpTodate.DateTime = Date.Today
            Dim dtCombo As New System.Data.DataTable
            If modGlobal.gSettings(16) = "True" Then                 '--- Client Level Control

                gvTitle = "PCR Direct Transfer Redemption"
                Me.Text = "PCR Direct Transfer Redemption Re-Initiation "
                chkPhysicalreject.Visible = True
                mLookuptable = ""
                ' Client mode reads status codes from the global code table, limited to the listed
                ' statuses and the PCRTRANS code system.
                mLookuptable = mLookuptable & "SELECT STATUS CODE,  DESCRIPTION DESCRIPTION  FROM CCMEXCEP.GLOBALCODE  WHERE STATUS IN ('Y','CONVERTED','REJECTED','PROCESSED','MADE DIRECT','PENDING') "
                mLookuptable = mLookuptable & " AND CODESYSTEM = 'PCRTRANS' "
                If modGlobal.gEncryptionMode = 1 Then
                    modGlobal.gRandomKey = NextRandomKey()
                    mLookuptable = mLookuptable & "DES" & modGlobal.gRandomKey
                    Logger.WriteLog(LogCategory.Critical, "Before Encrypted sql :" & mLookuptable)
                    mLookuptable = CommonCryptoEngine.EncryptSql(mLookuptable, "PcrGrid")
                End If

            ElseIf modGlobal.gSettings(16) = "False" Then            '--- Cluster Level Control
                Me.Text = "Vardan Transfer Redemption Status Update"
                gvTitle = "Vardan Transfer Redemption"
                chkPhysicalreject.Visible = False

                mLookuptable = ""
                mLookuptable = mLookuptable & "SELECT STATUS_CODE CODE,  STATUS_DESCRIPTION DESCRIPTION  FROM SECUVAULT.VARDANSTATUS "
                If modGlobal.gEncryptionMode = 1 Then
                    modGlobal.gRandomKey = NextRandomKey()
                    mLookuptable = mLookuptable & "DES" & modGlobal.gRandomKey
                    Logger.WriteLog(LogCategory.Critical, "Before Encrypted sql :" & mLookuptable)
                    mLookuptable = CommonCryptoEngine.EncryptSql(mLookuptable, "PcrGrid")
                End If

            End If

            With lestatus
                .Properties.DataSource = modGlobal.GetDataTable(mLookuptable, modGlobal.gEncryptionMode)
                ' CODE is hidden and used as the value, DESCRIPTION is shown; cmdRefresh maps CODE
                ' values "True", "False" and "9" to grid statuses.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 10, "vCODE"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 20, "Status"))
                .Properties.Columns(0).Visible = False
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
            End With
            lestatus.EditValue = lestatus.Properties.DataSource.Rows(0).Item("CODE").ToString()
        Catch Exp As Exception
            modGlobal.LogError(Exp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks access, asks for confirmation and runs UpdateData; on a "BC" reply it shows the text
    ''' after the first three characters, reloads the grid for the mode and clears REnoCode. No
    ''' makes no change and Cancel returns.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave.Click
        Dim p_User As String = "YOUR_USER"
        Dim p_Pass As String = "YOUR_PASSWORD"
        If Not modGlobal.CheckAccess(p_User, p_Pass) = True Then
            Return
        End If
        Try
            Dim result As String = XtraMessageBox.Show("Do you wish to Save Changes?", gvTitle, MessageBoxButtons.YesNoCancel)
            If result = vbYes Then
                Dim blnCheck As Boolean = False
                Dim objUpdate = UpdateData(blnCheck)
                If blnCheck = True Then
                    Return
                End If
                ' Unticking select-all fires its CheckedChanged handler, which sets every PSELECT
                ' back to "0", but only if the box was ticked before.
                Me.chkSelectAll.Checked = False
                ' REnoCode is still empty here when no row was posted, so the user is told there
                ' is nothing to save.
                If REnoCode <> "" Then
                    If REnoCode.Substring(0, 2) = "BC" Then
                        Dim NewREnoCode As String = REnoCode.Substring(3)
                        Dim results As DialogResult = XtraMessageBox.Show(NewREnoCode, gvTitle)
                        If modGlobal.gSettings(16) = "True" Then               'Client Level Control
                            Dim pcrRefresh = PcrGrid("APPROVED")
                        Else                                                                'Cluster Level Control 
                            PcrGrid("VERIFIED")
                        End If
                        REnoCode = ""
                    End If
                Else
                    Dim result2 As DialogResult = XtraMessageBox.Show("There is no record to save", gvTitle)
                End If
            ElseIf result = vbCancel Then
                Return
            End If
        Catch Exp As Exception
            modGlobal.LogError(Exp, Me)
        End Try
    End Sub

    Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdExit.Click
        Dim result As String = XtraMessageBox.Show("Do you wish to Exit?", gvTitle, MessageBoxButtons.YesNo)
        If result = vbYes Then
            Me.Close()
            ' The main form's menu item is enabled again after the form closes.
            My.Forms.frmMain.mnuPcrScanUpdate.Enabled = True
        ElseIf result = vbNo Then
        End If
    End Sub

    ''' <summary>
    ''' Maps the lookup value to the status passed to PcrGrid; any other value runs no query. The
    ''' wait form flag is set for the duration of the reload.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        WaitForm.Instance.SetResult = True
        If Convert.ToString(lestatus.EditValue) = "True" Then
            Dim PcrRefresh As Object = PcrGrid("APPROVED")
        ElseIf Convert.ToString(lestatus.EditValue) = "False" Then
            Dim PcrRefresh As Object = PcrGrid("REJECTED")
        ElseIf Convert.ToString(lestatus.EditValue) = "9" Then
            Dim PcrRefresh As Object = PcrGrid("VERIFIED")
        End If
        WaitForm.Instance.SetResult = False
    End Sub
    ''' <summary>
    ''' Writes "1" or "0" into PSELECT on every visible row, the same strings the check editor uses.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAll.CheckedChanged
        Try
            If chkSelectAll.Checked = True Then
                For vis As Integer = 0 To grvwpcrScanUpdate.RowCount - 1
                    grvwpcrScanUpdate.SetRowCellValue(vis, "PSELECT", "1")
                Next
            Else
                For vis As Integer = 0 To grvwpcrScanUpdate.RowCount - 1
                    grvwpcrScanUpdate.SetRowCellValue(vis, "PSELECT", "0")
                Next
            End If
        Catch Exp As Exception
            modGlobal.LogError(Exp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Client mode only: rebuilds pScanUpdate2, captures the focused row, opens frmPcrEntry as an
    ''' MDI child and passes it the row's ENO, CHKPCR and CHKBOX along with the exclusion entry
    ''' stored under the returned key.
    ''' </summary>
    Private Sub grvwpcrScanUpdate_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grvwpcrScanUpdate.DoubleClick
        Try

            If modGlobal.gSettings(16) = "True" Then               '--- CLient Level Control
                pScanUpdate2 = New Hashtable()
                Call RowDoubleClick()

                Dim result As Tuple(Of Hashtable, String) = ShowDialog(0)
                My.Forms.frmPcrEntry.MdiParent = My.Forms.frmMain
                My.Forms.frmPcrEntry.Show()
                ' Item1 is Nothing only if no row was ever captured, for example when the first
                ' double-click lands on a negative row handle.
                If result.Item1 IsNot Nothing Then
                    Dim pEno = result.Item1("ENO")
                    Dim pcno = result.Item1("CHKPCR")
                    Dim padds = result.Item1("CHKBOX")
                    objExclusionField = result.Item1(result.Item2)

                    Dim UpdateStatus = My.Forms.frmPcrEntry.SearchClientCode(CStr(pEno), False, CStr(pcno), False, CStr(padds), objExclusionField.KeyValue, objExclusionField, True)

                End If
            End If
        Catch Exp As Exception
            modGlobal.LogError(Exp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+R, Ctrl+S and Ctrl+X act as clicks on Refresh, Save and Exit.
    ''' </summary>
    Private Sub frmPcrDirectTransfer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Control And e.KeyCode = Keys.R Then
            cmdRefresh.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.S Then
            CmdSave.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.X Then
            CmdExit.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Ignores its argument and returns the row values and key stored by RowDoubleClick, so it must
    ''' be called after that method.
    ''' </summary>
    Public Function ShowDialog(ByVal pAnything As Integer) As Tuple(Of Hashtable, String)
        Return New Tuple(Of Hashtable, String)(pScanUpdate, KeyControl)
    End Function
End Class
