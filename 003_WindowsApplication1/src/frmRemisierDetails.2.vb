' Handles the toolbar actions of the remisier detail form: add, browse, save, undo and close. Add
' and undo set the entry state through ld_cchrge and ld_toolbar, then enable or disable menu items
' by their Tag, which Option Compare Text compares without regard to case. Browse opens a common
' browse dialog on a query string from objCCMService and passes the chosen row to setRemmisier.
' Save sends every field as a "name=value" string to the RemisierUpd API and reads a "#S" prefix
' in the reply as success. Each action first sets mainCCM_Code, so it holds the last action taken.
Option Compare Text
Imports CCMService.Entity
Imports System.Drawing.Printing
Imports System.Math
Imports DevExpress.XtraEditors.Mask
Imports System.Net.Http
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports Chilkat
Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Private events, so only this class can raise them; each is bound to one handler below
    ''' through its Handles clause.
    ''' </summary>
    Private Event SaveToolClick As SaveToolClickEventHandler
    Private Event CloseToolClick As CloseToolClickEventHandler
    Private Event BrowseToolClick As BrowseToolClickEventHandler
    Private Event DeleteToolClick As DeleteToolClickEventHandler

    Private Sub frmRemisierDetails_AddEvent() Handles Me.AddToolClick
        Try
            ' Controls are cleared before editing is enabled, so a new record starts empty.
            ld_cchrge.LD_ClearControls(Me)
            mainCCM_Code = "REMISIER_ADD"
            ld_cchrge.LD_EnableChange(Me, True)
            ld_toolbar.LD_EnableDisableToolBar(brMainMenu, "Add")
            cmbOption.Focus()


            ' This loop runs after the toolbar update, so the Save&Add item ends up disabled
            ' whatever state that call gave it.
            For Each mnuItems In brMainMenu.Items
                If mnuItems.Tag = "Save&Add" Then mnuItems.Enabled = False
            Next

        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub
    Private Sub frmRemisierDetails_BrowEvent() Handles Me.BrowseToolClick
        Dim br As New FrmCommonBrowse
        Dim qrystr As String = ""
        Dim response As String = ""
        Try
            ' The returned string is not run here; it becomes the browse dialog's query.
            qrystr = objCCMService.getRemmisierDeails(mainFirmCode, 1, "", mainUserCode)
            With br
                ' Five comma-separated widths, one per browse column.
                .pcColWidth = "100,350,300,200,300"
                .pcBrowFormCap = "Remmisier"
                .Height = 348
                .pcBrowQuery = qrystr
                .pcBrowseInputString = "Remmisier"
                .ShowDialog(Me)
                ' An empty return string means no row was chosen, and the form is left unchanged.
                If br.pcBrowRetString = "" Then
                    Exit Sub
                Else
                    Call setRemmisier(br.pcBrowRetString)
                End If
            End With
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Try block, so an exception from building the list or from the post call
    ''' goes to its caller.
    ''' </summary>
    Private Sub frmRemisierDetails_SaveEvent() Handles Me.SaveToolClick
        mainCCM_Code = "REMISIER_SAVE"
        Dim msg_response As String
        msg_response = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save?", "Remmisier Details - " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNoCancel)
        ' Only Yes saves; No exits at the ElseIf below and Cancel falls through, so both end
        ' without saving.
        If msg_response = vbYes Then
            WaitForm.Instance("Please wait...", Me) = True

            Dim ParamArrayList As New ArrayList()
            Dim tmp_response As String
            With ParamArrayList
                ' The list starts with the bare "PCCMCall" entry, followed by name=value pairs in
                ' a fixed order.
                .Add("PCCMCall")
                .Add("pnCCMCode" & "=" & mainCCM_Code)
                .Add("pcOption" & "=" & cmbOption.Text.Trim())
                .Add("pcFirmName" & "=" & leFirm.Text)
                .Add("pcRemCode" & "=" & ctxtRemisierCode.Text.Trim())
                .Add("pcBrCode" & "=" & ctxtBranchhead.Text.Trim())
                .Add("pcParentBrCode" & "=" & ctxtParentBranch.Text.Trim())
                .Add("pcName" & "=" & ctxtRemisierName.Text.Trim())
                .Add("pcRemisierAddLine1" & "=" & ctxtRemisierAddLine1.Text.Trim())
                .Add("pcRemisierAddLine2" & "=" & ctxtRemisierAddLine2.Text.Trim())
                .Add("pcRemisierAddLine3" & "=" & ctxtRemisierAddLine3.Text.Trim())
                ' Pin code and both phone numbers are sent untrimmed, spaces included, unlike most
                ' other fields.
                .Add("pcRemisierPinCode" & "=" & ctxtRemisierPinCode.Text)
                .Add("pcRemisierPhone1" & "=" & ctxtRemisierPhone1.Text)
                .Add("pcRemisierPhone2" & "=" & ctxtRemisierPhone2.Text)
                .Add("pcRemisierMobileNo" & "=" & ctxtRemisierMobileNo.Text.Trim())
                .Add("pcRemisierFaxNo" & "=" & ctxtRemisierFaxNo.Text.Trim())
                .Add("pcRemisierEmailId" & "=" & ctxtRemisierEmailId.Text.Trim())
                .Add("pcParentAddLine1" & "=" & ctxtParentAddLine1.Text.Trim())
                .Add("pcParentAddLine2" & "=" & ctxtParentAddLine2.Text.Trim())
                .Add("pcParentAddLine3" & "=" & ctxtParentAddLine3.Text.Trim())
                .Add("pcParentPinCode" & "=" & ctxtParentPinCode.Text.Trim())
                .Add("pcParentPhone1" & "=" & ctxtParentPhone1.Text.Trim())
                .Add("pcParentPhone2" & "=" & ctxtParentPhone2.Text.Trim())
                .Add("pcParentMobileNo" & "=" & ctxtParentMobileNo.Text.Trim())
                .Add("pcParentFaxNo" & "=" & ctxtParentFaxNo.Text.Trim())
                .Add("pcParentEmailId" & "=" & ctxtParentEmailId.Text.Trim())
                ' A lookup with no selection has an EditValue of Nothing, which & turns into an
                ' empty string, so "pcHoliday1=" is sent.
                .Add("pcHoliday1" & "=" & leHoliday1.EditValue)
                .Add("pcHoliday2" & "=" & leHoliday2.EditValue)
                ' Only the first ten characters of the date text are sent, and text shorter than
                ' ten characters is sent whole.
                .Add("pdDOJ" & "=" & Microsoft.VisualBasic.Strings.Left(Me.dtStartdate.Text.Trim().ToString(), 10))
                .Add("pcRemisierRef1" & "=" & ctxtRemisierRef1.Text.Trim())
                .Add("pcRemisierRef2" & "=" & ctxtRemisierRef2.Text.Trim())
                .Add("pcBranchRef3" & "=" & ctxtBranchRef3.Text.Trim())
                .Add("pcBranchStampDuty" & "=" & Me.cmbBranchStampDuty.Text.Trim())
                .Add("pcState" & "=" & leStateName.EditValue)
                .Add("pcRemisierNumber" & "=" & ctxtRemisiernumber.Text.Trim())
                .Add("pcBankName" & "=" & leBankName.EditValue)
                .Add("pcBankACNo" & "=" & ctxtBankACNo.Text.Trim())
                .Add("pcBankACMicr" & "=" & ctxtbankmicrcode.Text.Trim())
                .Add("pcBankACIFSCCode" & "=" & ctxtifscrtgscd.Text.Trim())
                .Add("pcBackOfficeCode" & "=" & Me.cmbBranchBackOffice.Text.Trim())
                .Add("pcBranchZone" & "=" & Me.ctxtBranchZone.Text.Trim())
                .Add("pcBranchRegion" & "=" & Me.ctxtBranchRegion.Text.Trim())
            End With
            ' The wait form is hidden before the post call, so it is not shown while the API is
            ' waiting on the network.
            WaitForm.Instance("Please wait...", Nothing) = False
            tmp_response = CallPostApi("RemisierUpd", ParamArrayList, mainAPIURL, mainAPIToken, mainAPIServer(0), 1L)
            ' The first two characters are the status and the rest is the message; for example
            ' "#SSaved" shows "Saved" and takes the success branch.
            If tmp_response.Substring(0, 2) <> "#S" Then
                Dim msg_response1 As String
                msg_response1 = DevExpress.XtraEditors.XtraMessageBox.Show(tmp_response.Substring(2), "Remmisier Details - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(tmp_response.Substring(2), "Remmisier Details - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                ' On success the toolbar goes to its saved state and the form is cleared and
                ' locked; on failure the entries stay for correction.
                ld_toolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                ld_cchrge.LD_ClearControls(Me)
                ld_cchrge.LD_EnableChange(Me, False)
            End If

        ElseIf msg_response = 7 Then : Exit Sub : End If
    End Sub
    Private Sub frmRemisierDetails_UndoEvent() Handles Me.UndoToolClick
        Try
            ' Undo re-enables editing without clearing, so the current values stay in the
            ' controls.
            mainCCM_Code = "REMISIER_UNDO"
            ld_cchrge.LD_EnableChange(Me, True)
            ld_toolbar.LD_EnableDisableToolBar(brMainMenu, "Undo")
            cmbOption.Focus()

            ' Only items tagged Save stay enabled; every other menu item is disabled.
            For Each mnuItems In brMainMenu.Items
                If mnuItems.Tag = "Save" Then
                    mnuItems.Enabled = True
                Else
                    mnuItems.Enabled = False
                End If
            Next
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub frmRemisierDetails_CloseEvent() Handles Me.CloseToolClick
        Try
            Dim response As Integer
            response = XtraMessageBox.Show("Are you sure want to Close?", "Form Close - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = vbYes Then
                ' These flags are set before Me.Close, so they are already in place when the form
                ' closes.
                doClose = True
                DetailFormOpen = True
                ' Re-enables the menu entry that opens this form.
                frmMenu.mnuRemisierDetails.Enabled = True
                ' The helpers are released here, so any later handler on this form that uses them
                ' would find them Nothing.
                ld_cchrge = Nothing
                ld_toolbar = Nothing
                ld_general = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub
End Class
