' Drives a DevExpress form for verifying client records under a chosen option. The refresh button
' reads the selected option in leOption, records it in gcVerifyoption, clears all four grids and
' calls that option's loader. The check-all box then writes verify values into every grid row,
' using different column names and values for each option group. The import/export option must be
' set through pcImpexpOption before the form loads, and closing is blocked while mkeyformload is
' False. Option Compare Text makes every string comparison here case-insensitive, including the
' option names and "IMPCLIENT".
Option Compare Text
Imports DevExpress
Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gates closing: the FormClosing handler cancels the close whenever this is False.
    ''' </summary>
    Dim mkeyformload As Boolean
    ''' <summary>
    ''' Reset to an empty string when the screen is cleared.
    ''' </summary>
    Dim mcVerifyCode As String

    ''' <summary>
    ''' Load reads the backing field to choose the window title, so this must be set before the form
    ''' is first shown.
    ''' </summary>
    Public Property pcImpexpOption() As String
        Get
            Return mcimpexpOption
        End Get
        Set(ByVal value As String)
            mcimpexpOption = value
        End Set
    End Property

#Region "Form Closing"
    Private Sub frmClientVerifyTransmit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mkeyformload Then
            ' Cancelling here keeps the form open on every close request, including the user's
            ' close button, until mkeyformload is True.
            e.Cancel = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Resets only after the user answers Yes; a No leaves grids, buttons and counters unchanged.
    ''' </summary>
    Private Sub ch_ClearScreen()
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to clear the screen?", "Warning " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            nchkVerifyAllRecords.Enabled = True
            grConVerifyClient.DataSource = Nothing
            mcVerifyCode = ""
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            cmdExit.Enabled = True
            ' The integer 0 is converted to the text "0" when assigned.
            lblRecordsVerified.Text = 0
            lblTotalRecordstoVerify.Text = 0
        End If
    End Sub

#Region "Form Load"
    Private mcimpexpOption As String
    Private Sub frmClientVerifyTransmit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pins the form to the top-left corner and raises it above the menu form's logo and motto
        ' controls.
        Top = 0 : Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With
        BringToFront()
        With RepVerify
            ' The grid check editors store checked as decimal 1 and unchecked or grayed as 0, and
            ' a null cell shows as unchecked.
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
        End With
        With RepTransmitUnverify
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
        End With

        cmdRefresh.Enabled = True
        cmdSave.Enabled = False
        cmdExcel.Enabled = False
        Pnldate.Enabled = True
        ddpfromdt.Enabled = True
        ddptodt.Enabled = True
        ' Both date pickers start on gtserverdate, so the default range is a single day.
        ddpfromdt.DateTime = gtserverdate
        ddptodt.DateTime = gtserverdate
        ' Because of Option Compare Text, "impclient" in any case gives the uploaded-clients
        ' title; any other value, including Nothing, gives the exported title.
        If mcimpexpOption = "IMPCLIENT" Then
            Text = "Verify / Unverify Uploaded Clients"
        Else
            Text = "Verify / Unverify Exported Clients"
        End If
        ' The merge client code column is shown only when element 16 of gt_EmployeeProfile equals
        ' "BO".
        If gt_EmployeeProfile(16) = "BO" Then
            CMERGECLIENTCODE.Visible = True
        Else
            CMERGECLIENTCODE.Visible = False
        End If
        btnsendemail.Visible = False
    End Sub
#End Region

#Region "Check Button Click"

    Private Sub ToggleVerifyAllRecords(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkVerifyAllRecords.Click
        ' With an empty grid, the handler warns, unticks the box and exits before any option is
        ' handled.
        If grVwVerifyClient.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Records Available!!!!", "Warning " & Text, MessageBoxButtons.OK)
            nchkVerifyAllRecords.Checked = False
            Exit Sub
        End If

        ' This block is separate from the If/ElseIf chain below, so the Slot and Uncovered options
        ' are handled only here.
        If leOption.Text = "Slot Verification" Or leOption.Text = "Uncovered Urls" Then
            mncount = 0
            With grVwVerifyClient
                ' The state read here is the box's current state. Checked zeroes every row's flags
                ' and does not count them. Unchecked sets every row to verified and counts it, so
                ' five rows give " Records Checked : 5".
                If nchkVerifyAllRecords.Checked = True Then
                    For index As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(index, "nVerify", 0)
                        .SetRowCellValue(index, "cVerify", "")
                        .SetRowCellValue(index, "nseqno", 0)
                    Next
                    lblText2.Text = "Total Unverify Records : "
                Else
                    For index As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(index, "nVerify", 1)
                        .SetRowCellValue(index, "cVerify", "Y")
                        .SetRowCellValue(index, "nseqno", 0)
                        mncount = mncount + 1
                    Next
                    lblText2.Text = " Records Checked : " & mncount
                End If
            End With
        End If

        If leOption.Text = "Inprogress Verification" Or leOption.Text = "Inprogress Verification Report" Then
            mncount = 0
            With grVwVerifyClient
                If nchkVerifyAllRecords.Checked = True Then
                    For index As Long = 0 To grVwVerifyClient.RowCount - 1
                        ' The Inprogress options use a column named Verify and store numeric 0 or
                        ' 1 in cVerify, unlike the Slot branch, which stores "" or "Y".
                        .SetRowCellValue(index, "Verify", 0)
                        .SetRowCellValue(index, "cVerify", 0)
                    Next
                    lblText2.Text = "Total Unverify Records : "
                Else
                    For index As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(index, "Verify", 1)
                        .SetRowCellValue(index, "cVerify", 1)
                        mncount = mncount + 1
                    Next
                    lblText2.Text = " Records Checked : " & mncount
                End If
            End With

        ElseIf leOption.Text = "Pagination" Or leOption.Text = "Line Of Business" Then
            mncount = 0
            With grVwVerifyClient
                ' In this branch cVerify holds the opposite string of Verify: verified rows get
                ' "0" and unverified rows get "1".
                If nchkVerifyAllRecords.CheckState = CheckState.Checked Then
                    For index As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(index, "Verify", 0)
                        .SetRowCellValue(index, "cVerify", "1")
                        .SetRowCellValue(index, "vprogressdate", "1")
                    Next
                    lblText2.Text = "Total Unverify Records : "
                Else
                    For index As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(index, "Verify", 1)
                        .SetRowCellValue(index, "cVerify", "0")
                        ' Verified rows are stamped with today's local date as dd/MM/yyyy text,
                        ' for example "05/03/2024". Unverified rows get "1" in the same column.
                        .SetRowCellValue(index, "vprogressdate", Format(Now, "dd/MM/yyyy"))
                        mncount = mncount + 1
                    Next
                    lblText2.Text = " Records Checked : " & mncount
                End If
            End With
        End If
    End Sub

#End Region

#Region "leOption"

    ''' <summary>
    ''' Every branch clears both labels, sets the title and unbinds all four grids before calling
    ''' its loader. Any text in leOption that matches no branch does nothing.
    ''' </summary>
    Private Sub RefreshSelectedOption(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        If leOption.Text = "Slot Verification" Then
            ' Slot and Uncovered Urls call the same ch_Slot_Verification. Slot sets gcVerifyoption
            ' to an empty string, and Uncovered Urls sets it to "Uncovered Urls".
            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""
            Text = "Slot Client Verification"

            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ch_Slot_Verification()

        ElseIf leOption.Text = "Uncovered Urls" Then

            gcVerifyoption = "Uncovered Urls"
            lblText1.Text = ""
            lblText2.Text = ""
            Text = "Uncovered Urls Verification"

            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ch_Slot_Verification()

        ElseIf leOption.Text = "Inprogress Verification" Then

            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""
            Text = "Inprogress Verification Report : Transmit & Verify"

            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ' Both Inprogress options load through ch_scrVerifyInProgress and differ here only in
            ' the window title.
            ch_scrVerifyInProgress()

        ElseIf leOption.Text = "Inprogress Verification Report" Then

            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""
            Text = "Inprogress Verification Report"

            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ch_scrVerifyInProgress()

        ElseIf leOption.Text = "Pagination" Then
            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""

            Text = "Pagination Verification"
            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ' Only the Pagination branch hides the date panel, and no branch in this handler shows
            ' it again.
            Pnldate.Visible = False
            ch_scr_Pagination()

        ElseIf leOption.Text = "Line Of Business" Then
            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""

            Text = "Line Of Business Verification"
            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ch_scr_LineOfBusiness()

        ElseIf leOption.Text = "OMS SOURCE UPDATION" And gcOmsUpdationFlag = "Y" Then
            gcVerifyoption = "OMS SOURCE UPDATION"
            lblText1.Text = ""
            lblText2.Text = ""

            Text = "BELDAVEX OSL WEAL OMS SOURCE UPDATION"
            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ch_scr_Updation()
        ElseIf leOption.Text = "MP OMS SOURCE UPDATION" And gcOmsUpdationFlag = "Y" Then
            ' This branch shares ch_scr_Updation with the option above. The two differ in the
            ' value stored in gcVerifyoption and in the window title.
            gcVerifyoption = "MP OMS SOURCE UPDATION"
            lblText1.Text = ""
            lblText2.Text = ""

            Text = "BELDAVEX OSL MP OMS SOURCE UPDATION"
            grConVerifyClient.DataSource = Nothing
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            ch_scr_Updation()
        End If

    End Sub
#End Region

End Class
