' Registers terminal machines against one or more firms, reading rows of tblneatterminal and
' tblfirmcreation over the cmldlink database link and writing through the stored procedure
' ZENSATRO.sp_LDNeatTerminalMaster. Construction loads the firm grid and the machine list. The
' browse, find and focused-row paths pass a machine filter and a firm number to FindIndex, and
' DisplayRecord then fills the edit fields. Save and delete build the same parameter list from the
' fields, the mode code mCucat and the firm held in mcFirm, and treat a reply starting with "99"
' as success. Option Compare Text makes every string comparison here case-insensitive, so mCucat =
' "i" also matches "I".
Option Compare Text
Imports CCMService.Entity
Imports System.Xml
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Public Class FrmNeatTerminalRegistration
    Implements IZensatroOperation
    Implements IOperationRole
    Implements IMenuDetails

    ''' <summary>
    ''' Full firm list bound to the firm grid; GetFirmNumberGrid sets its Select column to 1 for
    ''' firms already registered to the current machine.
    ''' </summary>
    Dim moAllFirm As New DataTable
    ''' <summary>
    ''' Firms registered for the machine last passed to GetFirmNumberGrid, used to tick matching
    ''' rows in moAllFirm.
    ''' </summary>
    Dim moDTFirmNumber As New DataTable
    ''' <summary>
    ''' Firm number of the record last shown by DisplayRecord; sent as the firm parameter whenever
    ''' mCucat is not "I".
    ''' </summary>
    Dim mcFirm As String
    Dim lcDeleteRow As String = ""

    ''' <summary>
    ''' OnInitialise must run after InitializeComponent because it binds data to controls the
    ''' designer creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()
    End Sub
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd

        chkCboEditFirmNo.Focus()


    End Sub

    ''' <summary>
    ''' Locks the firm selector and machine name so the record key cannot change during an edit,
    ''' while the firm grid becomes editable.
    ''' </summary>
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit

        Try
            chkCboEditFirmNo.Enabled = False
            cTxtNeatTerminalMachine.Enabled = False
            CmbSegment.Focus()
            grVwFirmDetails.OptionsBehavior.Editable = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' CallProcedure shows its own message box; lcReturnMsg is only shown here if it comes back
    ''' non-empty.
    ''' </summary>
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete

        Try

            grVwFirmDetails.FocusedRowHandle = grVwFirmDetails.RowCount

            Dim lcReturnMsg As String = String.Empty
            If (CallProcedure(lcReturnMsg)) Then
                CommonAfterOperation(grVwFirmDetails)
            End If
            If Not (lcReturnMsg.Equals(String.Empty)) Then
                ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Branches on the answer stored in mnuBarAutomate.msgBoxResult: Yes submits, No resets the
    ''' form, Cancel leaves it unchanged for further editing.
    ''' </summary>
    Public Sub frmSave() Implements IZensatroOperation.frmSave

        Try

            If (mnuBarAutomate.msgBoxResult = DialogResult.Yes) Then
                GetProcedure()
            ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.No) Then
                CommonAfterOperation(Nothing)
            ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.Cancel) Then

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Each parameter is a "name¥direction¥type¥value" string, with oResult as the output slot;
    ''' returns True when the procedure reply starts with "99".
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean

        Try

            Dim alParameter As New ArrayList
            Dim lcValue As String = ""
            With alParameter
                .Add("oResult¥O¥C¥")
                ' In "I" mode the firms come from the check combo, whose EditValue joins values
                ' with ", "; collapsing that and adding a trailing comma turns "F1, F2" into
                ' "F1,F2,". Other modes send the single mcFirm, such as "F1,".
                If mCucat = "I" Then
                    .Add("icfirmnumber¥I¥C¥" + DirectCast(Me.chkCboEditFirmNo.EditValue, Object).ToString().Replace(", ", ",") + ",")
                Else

                    .Add("icfirmnumber¥I¥C¥" + mcFirm + ",")

                End If
                .Add("iccomputer¥I¥C¥" + cTxtNeatTerminalMachine.Text)
                .Add("iccashderivatives¥I¥C¥" + CmbSegment.Text)
                .Add("icuserid¥I¥C¥" + cTxtTerminalID.Text)
                .Add("icuact¥I¥C¥" + mCucat)

            End With

            lcValue = LD_ExecProcedure("ZENSATRO.sp_LDNeatTerminalMaster", alParameter, gcUserId, gcUserPass, gcDataString(0), 1)

            ' The reply needs at least two characters; Replace blanks every "99" in it, so "99
            ' Saved" is shown as "  Saved".
            If (lcValue.Substring(0, 2) <> "99") Then
                XtraMessageBox.Show(lcValue, "ZENSATRO - Terminal Registrtion Master")
            Else

                XtraMessageBox.Show(lcValue.Replace("99", " "), "ZENSATRO - Terminal Registrtion Master")
                Return True
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Function

    ''' <summary>
    ''' Builds the same parameters as CallProcedure; on success it switches mCucat to "R", resets
    ''' the form, re-enables the display list and locks the grid, while on failure the form keeps
    ''' its mode so the entry can be corrected.
    ''' </summary>
    Private Sub GetProcedure()

        Dim alParameter As New ArrayList
        With alParameter

            .Add("oResult¥O¥C¥")
            If mCucat = "I" Then
                .Add("icfirmnumber¥I¥C¥" + DirectCast(Me.chkCboEditFirmNo.EditValue, Object).ToString().Replace(", ", ",") + ",")
            Else
                .Add("icfirmnumber¥I¥C¥" + mcFirm + ",")

            End If
            .Add("iccomputer¥I¥C¥" + cTxtNeatTerminalMachine.Text)
            .Add("iccashderivatives¥I¥C¥" + CmbSegment.Text)
            .Add("icuserid¥I¥C¥" + cTxtTerminalID.Text)
            .Add("icuact¥I¥C¥" + mCucat)

        End With
        Dim lcValue As String = ""

        lcValue = LD_ExecProcedure("ZENSATRO.sp_LDNeatTerminalMaster", alParameter, gcUserId, gcUserPass, gcDataString(0), 1)


        If (lcValue.Substring(0, 2) <> "99") Then
            XtraMessageBox.Show(lcValue, "ZENSATRO - Terminal Registrtion Master")
        Else
            XtraMessageBox.Show(lcValue.Replace("99", " "), "ZENSATRO - Terminal Registrtion Master")
            mCucat = "R"
            CommonAfterOperation(Nothing)
            mnuBarAutomate.DNFillDisplay.Enabled = True
            grVwFirmDetails.OptionsBehavior.Editable = False
            alParameter = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Excel export has no body beyond the exception handler.
    ''' </summary>
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        Try
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try

    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()

    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse

        OnBrowse()

    End Sub

    ''' <summary>
    ''' Exit and refresh need no form-specific work.
    ''' </summary>
    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub
    ''' <summary>
    ''' Ties the form to its menu item, loads the firm grid with no machine selected, fills the
    ''' machine display list and shows the Excel menu entry.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuNeatTerminalRegistration
        FillFirmDetails(Nothing, Nothing)
        FillDNFillDisplay()
        mnuBarAutomate.ShowExcelMenu()

    End Sub

    ''' <summary>
    ''' Grouping by ccomputer yields one entry per distinct machine name, even when a machine has
    ''' several firm rows.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()

        Dim lcQuery As String = ""
        lcQuery = " select tblneatterminal.ccomputer as ""NeatTerminalMachine"" from tblneatterminal@cmldlink group by tblneatterminal.ccomputer"
        Dim lcFieldName As String() = New String() {"NeatTerminalMachine"}
        FillDNFillDisplay(lcQuery, lcFieldName, chkCboEditFirmNo)

    End Sub
    ''' <summary>
    ''' Passes the focused machine as a "NeatTerminalMachine='name'" filter plus its firm number to
    ''' FindIndex.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)

        Dim drw As DataRow = CType(grVWAllData, GridView).GetFocusedDataRow
        Dim lcNeatTerminalMachine As String = drw.Item("NeatTerminalMachine").ToString
        Dim lcFirmNumber As String = drw.Item("FirmNumber").ToString
        FindIndex(String.Format("NeatTerminalMachine='{0}'", lcNeatTerminalMachine), lcFirmNumber, True, True)

    End Sub
    ''' <summary>
    ''' Lnstr is a row index into the form-level moDataTable; the Me. qualifier is required because
    ''' a local of the same name, holding the query result, is declared in the same block.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Try

            Dim lcQuery As String = ""

            lcQuery = GetDisplayQuery(2)
            ' Doubling single quotes keeps the name a valid SQL literal, so O'Neil becomes
            ' O''Neil.
            lcQuery &= "   where tblneatterminal.ccomputer= '" & Me.moDataTable.Rows(Lnstr).Item("NeatTerminalMachine").ToString().Replace("'", "''") & "' "
            Dim moDataTable As DataTable = GetDataTable(lcQuery)


            ' Only the first matching row is shown; with no match the fields keep their previous
            ' values.
            If moDataTable.Rows.Count > 0 Then
                mcFirm = moDataTable.Rows(0).Item("FirmNumber").ToString.Trim()
                cTxtNeatTerminalMachine.Text = moDataTable.Rows(0).Item("NeatTerminalMachine").ToString
                CmbSegment.Text = moDataTable.Rows(0).Item("Segment").ToString
                cTxtTerminalID.Text = moDataTable.Rows(0).Item("UserID").ToString.Trim
                FillAndSetFirmDetails((moDataTable.Rows(0).Item("FirmNumber").ToString.Trim))
                SetSelect(moDataTable, grVwFirmDetails)

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' lnQuerySeq does not change the result; callers append their own where clause, and the column
    ''' aliases must match the names DisplayRecord and FocusRowChanged read.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String


        Dim lcQuery As String = ""

        lcQuery += " select tblneatterminal.ccomputer as ""NeatTerminalMachine"","
        lcQuery += " tblneatterminal.cfirmnumber as ""FirmNumber"","
        lcQuery += " tblneatterminal.ccashderivatives as ""Segment"","
        lcQuery += " tblneatterminal.cuserid as ""UserID"""
        lcQuery += " from tblneatterminal@cmldlink"
        Return lcQuery


    End Function
    ''' <summary>
    ''' The multi-value browse returns a comma-separated row, where element 0 is the machine and
    ''' element 1 the firm number, which go to FindIndex.
    ''' </summary>
    Private Sub OnBrowse()

        Dim lcQuery As String = ""

        Dim lcStringArray As String()

        Dim lnBrowseForm As New FrmCommonBrowse
        lcQuery += " select tblneatterminal.ccomputer as ""NeatTerminalMachine"","
        lcQuery += " tblneatterminal.cfirmnumber as ""FirmNumber"","
        lcQuery += " tblneatterminal.ccashderivatives as ""Segment"","
        lcQuery += " tblneatterminal.cuserid as ""UserID"""
        lcQuery += " from tblneatterminal@cmldlink"

        With lnBrowseForm
            .pcBrowFormCap = " Browse : Neat Terminal Registration "
            .pcBrowQuery = lcQuery
            .mbmultivalue = True
            .ShowDialog()
        End With

        lcStringArray = Split(lnBrowseForm.pcBrowRetString, ",")

        If lnBrowseForm.pcBrowRetString <> "" Then

            Dim findCriteria As String = "NeatTerminalMachine ='" & lcStringArray(0) + "'"
            FindIndex(findCriteria, lcStringArray(1), True, False)

        End If

    End Sub
    ''' <summary>
    ''' SearchFiledsList pairs each display name with its column using §, separating pairs with ¥;
    ''' the selected row comes back ¥-separated, machine first, then firm.
    ''' </summary>
    Private Sub OnFind()

        Dim lcQuery As String = ""
        Dim lcStringArray As String()
        Dim lnFindForm As New frmCommonSearch
        lcQuery += " select tblneatterminal.ccomputer as ""NeatTerminalMachine"","
        lcQuery += " tblneatterminal.cfirmnumber as ""FirmNumber"""
        lcQuery += " from tblneatterminal@cmldlink"


        With lnFindForm
            .pcSearchFormCap = " Find : Neat Terminal Registration"
            .SearchFiledsList = "NeatTerminalMachine§tblneatterminal.ccomputer¥FirmNumber§tblneatterminal.cfirmnumber"
            .SearchSQL = lcQuery
            .ShowDialog()
        End With

        lcStringArray = Split(lnFindForm.pcSearchRetString, "¥")

        If lnFindForm.pcSearchRetString <> "" Then
            Dim findCriteria As String = "NeatTerminalMachine='" & lcStringArray(0) + "'"
            FindIndex(findCriteria, lcStringArray(1), True, False)
        End If

    End Sub
    ''' <summary>
    ''' The combo gets its own query result, so its rows are not shared with the grid's moAllFirm
    ''' table; the constant 0 starts every Select cell unticked.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        Dim lcQuery As String = ""
        Dim lcReturnMsg As String = ""

        lcQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
        moAllFirm = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturnMsg)
        grconFirmDetails.DataSource = moAllFirm
        With chkCboEditFirmNo
            .Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturnMsg)
            .Properties.DisplayMember = "Firm"
            .Properties.ValueMember = "FirmNumber"
        End With
    End Sub
    ''' <summary>
    ''' Reloads all firms unticked, then, if a machine name is given, loads the firms registered to
    ''' it, optionally narrowed to one firm, and ticks those rows.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal TerminalMachin As String, Optional Firm As String = Nothing)

        Try
            Dim lcQuery As String = ""
            Dim lcReturnMsg As String = ""

            lcQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturnMsg)
            grconFirmDetails.DataSource = moAllFirm



            If (TerminalMachin <> "") Then
                Dim lcQuery1 As String = ""

                Dim lcReturnMsg1 As String = ""

                lcQuery1 = " select distinct 0  as ""Select"", tblneatterminal.cfirmnumber  as ""FirmNumber"", tblfirmcreation.cfirmname as ""Firm""  from ldbo.tblneatterminal@cmldlink, ldbo.tblfirmcreation@cmldlink where tblneatterminal.cfirmnumber = tblfirmcreation.cuserfirmcode and tblneatterminal.ccomputer = '" & TerminalMachin.Replace("'", "''") & "' "
                If Firm <> "" Then
                    lcQuery1 = lcQuery1 + " and tblneatterminal.cfirmnumber ='" & Firm.Replace("'", "''") & "'"
                End If
                moDTFirmNumber = LD_DataTable(lcQuery1, gcUserId, gcUserPass, gcDataString(0), lcReturnMsg1)
                If moDTFirmNumber IsNot Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then
                        For i As Integer = 0 To moDTFirmNumber.Rows.Count
                            ' The checkbox editor maps 1 to checked and 0 to unchecked, treating
                            ' grayed and null cells as unchecked too.
                            With RepChkSelect
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With
                            ' Joins on FirmNumber so only rows of moAllFirm present in
                            ' moDTFirmNumber are ticked; setting them to 1 alters the table
                            ' already bound to the grid.
                            Dim linq = From dt As DataRow In moAllFirm.Rows Join mt In moDTFirmNumber On dt("FirmNumber") Equals mt("FirmNumber") Select dt

                            For Each row As DataRow In linq.ToList
                                row("Select") = 1
                            Next
                            grconFirmDetails.DataSource = moAllFirm
                            grVwFirmDetails.Columns("Select").ColumnEdit = RepChkSelect
                        Next
                        ' The combo shows the name of the first registered firm returned.
                        chkCboEditFirmNo.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    Private Sub CmbSegment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbSegment.KeyDown
        ' Space opens the segment drop-down from the keyboard.
        If e.KeyCode = Keys.Space Then
            CmbSegment.ShowPopup()
        End If
    End Sub

    Private Sub cTxtNeatTerminalMachine_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtNeatTerminalMachine.Validating
        ' In "I" or "U" mode a blank machine name shows a tooltip and cancels the focus change,
        ' keeping the cursor in the field.
        If mCucat = "I" Or mCucat = "U" Then
            If cTxtNeatTerminalMachine.Text = "" Then
                moCcmTooltip.ShowToolTip(cTxtNeatTerminalMachine, "Neat Terminal Machine Cannot be left Blank.", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub chkCboEditFirmNo_EditValueChanged(sender As Object, e As EventArgs) Handles chkCboEditFirmNo.EditValueChanged
        ' After the firm selection changes, focus moves on to the machine name field.
        cTxtNeatTerminalMachine.Focus()

    End Sub
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Supplies the add, edit and delete permission names checked for this form.
        Return New CCMRole("LDNEATTerminalMasterAdd", "LDNEATTerminalMasterEdit", "LDNEATTerminalMasterDel", Me)
    End Function
    Private ReadOnly Property Menu1 As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the same menu item that OnInitialise assigns as the menu bar's parent.
            Return frmMenu.mnuNeatTerminalRegistration
        End Get
    End Property

End Class
