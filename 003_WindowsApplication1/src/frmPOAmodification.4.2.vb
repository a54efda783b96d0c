' Maintains a client's CDSL POA (power of attorney) details through toolbar events: Edit unlocks
' the grid, Save exports the grid rows to a CSV, then transfers it and stores the header fields
' through a stored procedure, and Refresh or Exit reset or close the form. The mode string mcUact
' ("U" while editing, "R" after Refresh, "" after refreshForm) is shared by these handlers and
' decides, for example, whether navigation keys work. Helpers moLdcommFunc and moLDToolBar clear,
' enable and disable controls and toolbar items. Option Compare Text makes every string "=" here
' case-insensitive, so checks such as mnc.name = "Save" or mcclientstatus = "V" also match lower
' case.
Option Compare Text
Imports System.Collections.CollectionBase
Imports System.Collections.Generic
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer
Imports System.Math
Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub frmPOAmodification_frmEdit() Handles Me.frmEdit
        Dim lcFuncKey As String = "POAMODIFICATION"
        Dim lcAction As String = "Change POA Details"
        ' The role check runs before anything else, so a user without the "Change POA Details"
        ' right gets no edit mode at all.
        If (Checkrole(lcFuncKey, lcAction) = False) Then Exit Sub
        Try
            ' An empty client code means no client is loaded, and a status of "V" (verified)
            ' blocks editing; both leave mcUact unchanged.
            If ctxtclientcode.Text = "" Then
                XtraMessageBox.Show("Nothing to Edit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If mcclientstatus = "V" Then
                XtraMessageBox.Show("Record can not be edited as it is verified", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            mcUact = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

            ' Refresh and Exit are turned off while editing, so the user must leave edit mode
            ' through Save or the Escape key.
            For Each mnc As Object In brMainMenu.Items
                If mnc.name = "Refresh" Or mnc.name = "Exit" Then
                    mnc.enabled = False
                End If
            Next
            ' LD_EnableChange enabled every control; these header fields, client identity fields
            ' and the navigator are locked again, so the POA ID box that receives focus and the
            ' grid remain editable.
            ddpcdslpoasetupdate.Enabled = False
            ctxtcdslsetuppoaid.Enabled = False
            ctxtcdslpoagpabpaflag.Enabled = False
            ddpcdslpoaeffectivefrom.Enabled = False
            ddpcdslpoaeffectiveupto.Enabled = False
            ctxtcdslpoaoperatoracflag.Enabled = False
            ctxtcdslpoaoremarks.Enabled = False
            leAcType.Enabled = False
            ctxtclientcode.Enabled = False
            ctxtClientName.Enabled = False
            btnTransmitInLD.Enabled = False
            ctxtLdCode.Enabled = False
            ctxtCdslBoId.Enabled = False
            ctxtNsdlBoId.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtcdslpoaid.Focus()
        Catch lexcp As Exception
            CatchOperations(lexcp, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The flags are set before Close, and the parent menu items are re-enabled, so the
                ' POA modification entry and the other menu options can be opened again.
                IsExiting = True
                mbFormClose = True
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuPOAmodification.Enabled = True
                End With
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch lexcp As Exception
            CatchOperations(lexcp, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_frmRefresh() Handles Me.frmRefresh
        Try
            ' Clears and locks the controls, leaves only Save disabled, then reloads the navigator
            ' and the current client.
            WaitForm.Instance("Refreshing...", Me) = True
            mcUact = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each mnc As Object In brMainMenu.Items
                If (mnc.name = "Save") Then
                    mnc.enabled = False
                Else
                    mnc.enabled = True
                End If
            Next
            FillDNFillDisplay()
            DNFillDisplay.Enabled = True
            showClientDetails(mcclientcode)
            WaitForm.Instance("Loading...") = False
        Catch lexcp As Exception
            CatchOperations(lexcp, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_frmSave() Handles Me.frmSave
        Dim ties As String
        Dim swritefile As IO.StreamWriter = Nothing
        Try
            Dim lctextfilename As String = ""
            Dim lcfilename As String
            ' The "ss" specifier appears twice, so at 14:05:09 the name is
            ' "Cdslbopoa14050909.csv"; mfileCDSLBoPOA keeps the bare name for the transfer and the
            ' procedure call.
            ltmstring = Format(Now, "HHmmssss") & ".csv"
            lctextfilename = "\Cdslbopoa" & ltmstring
            mfileCDSLBoPOA = "Cdslbopoa" & ltmstring

            lcfilename = gcLocalOutPutFolder & lctextfilename
            swritefile = New System.IO.StreamWriter(lcfilename, False, System.Text.Encoding.Default)
            ' Closing and validating the active editor commits a cell still being typed into, so
            ' its value reaches the export.
            grvwcdslmasterpoa.CloseEditor()
            grvwcdslmasterpoa.ValidateEditor()
            Dim nnrow As Integer
            With grvwcdslmasterpoa
                For nnrow = 0 To .RowCount - 1
                    ' The export stops at the first row whose NHOLDER is missing or blank; later
                    ' rows are not written.
                    If .GetRowCellValue(nnrow, "NHOLDER") Is Nothing Then Exit For
                    If .GetRowCellValue(nnrow, "NHOLDER").ToString.Trim = "" Then Exit For
                    ' Only rows with DEL = 0 and a non-blank master POA ID must have remarks,
                    ' upload status and effective-from date; any failure closes the writer and
                    ' ends Save before the transfer or the procedure runs.
                    If .GetRowCellValue(nnrow, "DEL") = 0 Then
                        If .GetRowCellValue(nnrow, "CMASTERPOAID").ToString.Trim <> "" Then
                            If .GetRowCellValue(nnrow, "CREMARKS").ToString.Trim = "" Then
                                XtraMessageBox.Show("CDSL POA Remark cannot be left blank", "ZENSATRO - frmsave")
                                swritefile.Close()
                                Exit Sub
                            End If
                            If .GetRowCellValue(nnrow, "CCDSLSTATUS").ToString.Trim = "" Then
                                XtraMessageBox.Show("CDSL POA Upload Status cannot be left blank", "ZENSATRO - frmsave")
                                swritefile.Close()
                                Exit Sub
                            End If
                            If .GetRowCellValue(nnrow, "DEFFECTIVEFROMDATE").ToString.Trim = "" Then
                                XtraMessageBox.Show("CDSL Effective From Date cannot be left blank", "ZENSATRO - frmsave")
                                swritefile.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Each row becomes one CSV line of ten grid values, a fixed "N", and the first
                    ' letter of CCDSLSTATUS (a single space if blank), each followed by a comma;
                    ' for example, a status of "Pending" contributes "P,".
                    lcgeneratefile = ""
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "NHOLDER").ToString & ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "CMASTERPOAID") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "CPOAID") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "CPOATOOPERATEACCOUNT") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "CGPABPAFLAG") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "DPOASETUPDATE") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "DEFFECTIVEFROMDATE") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "DEFFECTIVEENDDATE") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "CPOASTATUS") + ","
                    lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "CREMARKS") + ","
                    lcgeneratefile = lcgeneratefile & "N,"
                    If .GetRowCellValue(nnrow, "CCDSLSTATUS").ToString.Trim = "" Then
                        lcgeneratefile = lcgeneratefile & " ,"
                    Else
                        lcgeneratefile = lcgeneratefile & .GetRowCellValue(nnrow, "CCDSLSTATUS").ToString.Substring(0, 1) & ","
                    End If
                    swritefile.WriteLine(lcgeneratefile)
                Next
                ' A line of four commas is written after the data rows, and the file is closed
                ' before the transfer reads it.
                swritefile.WriteLine(",,,,")
                swritefile.Close()
            End With
            ' If Ftptransfer reports failure, Save stops here and the database is not updated; the
            ' CSV remains in the local output folder.
            If Not Ftptransfer(gcLocalOutPutFolder, mfileCDSLBoPOA) Then Exit Sub
            ties = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If ties = Windows.Forms.DialogResult.Yes Then
                Dim lcParameter As New ArrayList
                Dim lcError As New ArrayList
                With lcParameter
                    ' Each parameter string packs a name, two flag letters and a value separated
                    ' by "¥"; the values come from the header controls, the mode in mcUact and the
                    ' generated file name.
                    .Add("oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" & mcUact)
                    .Add("incommonclientnumber¥I¥N¥" & mncomclnumber)
                    .Add("idpoasetupdate¥I¥C¥" & ddpcdslpoasetupdate.Text.ToString.Trim)
                    .Add("icclpoaid¥I¥C¥" & ctxtcdslsetuppoaid.Text.Trim)
                    .Add("icpoatooperateaccount¥I¥C¥" & ctxtcdslpoaoperatoracflag.Text.ToString.Trim)
                    .Add("ideffectivefromdate¥I¥C¥" & ddpcdslpoaeffectivefrom.Text.ToString.Trim)
                    .Add("ideffectiveenddate¥I¥C¥" & ddpcdslpoaeffectiveupto.Text.ToString.Trim)
                    .Add("icgpabpaflag¥I¥C¥" & ctxtcdslpoagpabpaflag.Text.ToString.Trim)
                    .Add("icremarks¥I¥C¥" & ctxtcdslpoaoremarks.Text.ToString.Trim)
                    .Add("icfilename1¥I¥C¥" & mfileCDSLBoPOA)
                    .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                    .Add("icpoadelflag¥I¥C¥N")
                End With
                Dim lcResult As String
                lcResult = LD_ExecProcedure("ZENSATRO.PK_MODIFICATIONMASTER.sp_CDSLPoadetails", lcParameter, gcUserId, gcUserPass, gcDataString(0), 1L)
                ' The procedure result starts with a two-character code: "99" is treated as
                ' success and the rest of the string is the message shown either way; on any other
                ' code the form stays in edit mode.
                If lcResult.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                refreshForm()
                btnTransmitInLD.Enabled = True
            ElseIf ties = Windows.Forms.DialogResult.No Then
                Exit Sub
            ElseIf ties = Windows.Forms.DialogResult.Cancel Then
                refreshForm()
            End If
        Catch lexcp As Exception
            ' The writer may still be open if the failure happened during export, so it is closed
            ' before the shared error handler runs.
            If swritefile IsNot Nothing Then swritefile.Close()
            CatchOperations(lexcp, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape only offers to clear the form while inserting or editing; any other mode
                ' ignores it.
                If mcUact = "I" Or mcUact = "U" Then
                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then refreshForm()
                End If
            End If
            ' In edit or insert mode the P, N and F10 shortcuts are ignored, so typing those
            ' letters into fields does not move the navigator.
            If mcUact = "I" Or mcUact = "U" Then Exit Sub
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F10 Then
                Dim frmoptions As New frmQuickSearch
                frmoptions.SendToBack()
                frmoptions.mcloption = "BANKMASTER"
                frmoptions.MdiParent = Nothing
                frmoptions.StartPosition = FormStartPosition.Manual
                ' Integer conversion rounds the half size, e.g. a width of 801 gives 400.5, which
                ' becomes 400, placing the dialog's corner near the form's centre.
                Dim x As Integer = Me.Width / 2
                Dim y As Integer = Me.Height / 2
                frmoptions.Location = New Point(x, y)
                frmoptions.ShowDialog(Me)
                ' An empty code from the search dialog means nothing was picked, so the displayed
                ' client is left as it was.
                If frmoptions.mcclientcode = "" Then Exit Sub
                showClientDetails(frmoptions.mcclientcode)
            End If
        Catch lexcp As Exception
            CatchOperations(lexcp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to browse mode: mode cleared, controls emptied and locked, Save disabled,
    ''' grid read-only and the client display reloaded.
    ''' </summary>
    Private Sub refreshForm()
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each mnc As Object In brMainMenu.Items
                If (mnc.name = "Save") Then
                    mnc.enabled = False
                Else
                    mnc.enabled = True
                End If
            Next
            grvwcdslmasterpoa.OptionsBehavior.Editable = False
            ' The navigator position is saved before FillDNFillDisplay and restored after it, so
            ' the user stays on the same record after the refill.
            mnrecpos = DNFillDisplay.Position
            FillDNFillDisplay()
            DNFillDisplay.Position = mnrecpos
            showClientDetails(mcclientcode)
            DNFillDisplay.Enabled = True
            btnTransmitInLD.Enabled = True
        Catch lexcp As Exception
            CatchOperations(lexcp, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The window's close button is disabled, leaving the toolbar Exit, with its confirmation
        ' and menu re-enabling, as the way to close the form.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0 : Me.Left = 0
        Try
            ' KeyPreview lets the form's KeyDown handler see Escape, P, N and F10 before the
            ' focused control does.
            Me.KeyPreview = True
            brMainMenu.Images = imgBankMaster
            Dim lcToolBar As ArrayList = New ArrayList
            Dim lcErr As String = ""
            With lcToolBar
                ' Each entry is a caption with its mnemonic and a number joined by cComma, which
                ' LD_ToolBar turns into the menu items named and enabled below.
                .Add("&Edit" & cComma & "0")
                .Add("&Save" & cComma & "1")
                .Add("&Refresh" & cComma & "3")
                .Add("&Browse" & cComma & "4")
                .Add("&Find" & cComma & "5")
                .Add("E&xit" & cComma & "6")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, lcToolBar)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each mnc As Object In brMainMenu.Items
                If (mnc.name = "Save") Then
                    mnc.enabled = False
                Else
                    mnc.enabled = True
                End If
                ' Each toolbar item's tooltip is set to its own name.
                mnc.hint = mnc.name
            Next
            FillDNFillDisplay()
            ' Each ImageComboBoxItem takes a display text, a stored value and an image index; the
            ' grid editors store "Y"/"N", "G"/"B" and "N"/"D"/"E".
            repoleYorN.Items.AddRange(New Object() {New ImageComboBoxItem("Yes", "Y", 0), New ImageComboBoxItem("No", "N", 1)})
            repoleGpabpa.Items.AddRange(New Object() {New ImageComboBoxItem("G", "G", 0), New ImageComboBoxItem("B", "B", 1)})
            repolepoastatus.Items.AddRange(New Object() {New ImageComboBoxItem("N", "N", 0), New ImageComboBoxItem("D", "D", 1), New ImageComboBoxItem("E", "E", 2)})
            ' Null cells in the check column display as unchecked, and the grayed state also maps
            ' to False.
            With repochkld
                .ValueChecked = True
                .ValueUnchecked = False
                .ValueGrayed = False
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = False
                .CheckStyle = CheckStyles.Standard
            End With
            Dim lcQuery As String = ""
            Dim lcDt As New DataTable
            lcQuery = ""
            ' The query has no ordering, so the client shown at startup is whichever row comes
            ' first; with no rows, no client is loaded and mcclientcode keeps its previous value.
            lcQuery += " SELECT TBLCLMAST.CClientcode from tblclmast"
            lcDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcDt.Rows.Count > 0 Then
                mcclientcode = lcDt.Rows(0)("CClientcode").ToString.Trim
                showClientDetails(mcclientcode)
            End If
            WaitForm.Instance("Loading...") = Nothing
            SetWorkingSet()
        Catch lexcp As Exception
            CatchOperations(lexcp, Me)
        End Try
    End Sub

End Class
