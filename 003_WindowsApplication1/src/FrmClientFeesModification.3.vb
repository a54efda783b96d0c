' Handles a client-fee form that writes the NSDL and CDSL fee grids to dated comma-separated text
' files, passes each file to DownloadFile and CF_ExecuteScalar_With_Heading, and shows the reply.
' HoldStatus is state shared across the methods: the key handler and the grid auto-fill check it,
' and a finished apply clears it. Load builds the toolbar, locks editing and can show the first
' dsResults record. The navigator then moves through dsResults by ClientFeeID, and toolbar clicks
' become events chosen by item name.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Wcf
Imports CCMService.Authentication
Imports System.ServiceModel
Imports TORVEDOR
Imports System.IO
Imports System.Data.OleDb
Imports clientlevel.LDFee_ClientFeesAutoMaxAddressMailed
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors


Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Handles each grid that has rows in the same way: write its file, submit it with a
    ''' seven-entry heading list, then read the replies below. Each reply is read as a two-character
    ''' code followed by text from the fourth character on, so a non-empty reply needs at least
    ''' three characters.
    ''' </summary>
    Private Sub Btn_Apply_ClickNew(ByVal ProcessType As Char)
        Dim Destination As String = LD_CreateDirectory()
        ' ImpDate begins with whatever LD_CreateDirectory returns, so both file names hold that
        ' value ahead of a dd-MMM-yyyy day stamp and the .txt extension.
        Dim ImpDate As String = Destination & Format(Now, "dd-MMM-yyyy") & ".txt"
        Dim Str As String = ""
        Dim strCDSL As String = ""
        CDSLFileName = "CDSL_TRANSMISSION_FEES_" & ImpDate
        NSDLFileName = "NSDL_TRANSMISSION_FEES_" & ImpDate
        ' Append is False, so any existing file with this name is overwritten.
        Dim sw As New StreamWriter(LDDirectroy & "\" & NSDLFileName, False, System.Text.Encoding.Default)
        Dim AL As New ArrayList

        If grVwNSDLFeesDetails.RowCount > 0 Then

            With grVwNSDLFeesDetails
                For i As Integer = 0 To .RowCount - 1
                    Dim Str1 As String = ""
                    ' Each NSDL line has the form BillingFeeID,FromDate,ToDate, with no trailing
                    ' comma.
                    Str1 = Str1 & .GetRowCellValue(i, "BillingFeeID") & ","
                    Str1 = Str1 & .GetRowCellValue(i, "FromDate") & ","
                    Str1 = Str1 & .GetRowCellValue(i, "ToDate")
                    sw.WriteLine(Str1)
                Next
            End With

            ' An "EOF," line ends the file, and the writer is closed before DownloadFile so the
            ' whole content has been flushed to disk.
            sw.WriteLine("EOF,")
            sw.Close()
            Dim sFileMoved As Boolean
            sFileMoved = DownloadFile(LDDirectroy, NSDLFileName)

            ' The list is passed by position. Its seventh entry is the ProcessType character
            ' turned into a one-character string.
            AL.Add("ISIN")
            AL.Add("Issuer Name")
            AL.Add("Billing Fee ID" & vbTab & "From Date" & vbTab & "To Date" & CurrentClientFeeID)
            AL.Add("Batch No - " & NSDLFileName)
            AL.Add("EOF- " & Username)
            AL.Add("")
            AL.Add("" & CStr(ProcessType))
            ' Str stays empty when the NSDL grid has no rows, and the reply handling below relies
            ' on that.
            Str = CStr(CF_ExecuteScalar_With_Heading("", AL, GL_ConnectionString, Password, GL_HT_Company(0), 1))

            ' Once submitted, both grids become read-only.
            grVwNSDLFeesDetails.OptionsBehavior.Editable = False
            grVwCDSLFeesDetails.OptionsBehavior.Editable = False

        End If

        If grVwCDSLFeesDetails.RowCount > 0 Then
            ' Each CDSL line is BillingFeeID,ISIN,TransmissionFees. These cells are read through
            ' GridColumn objects rather than field-name strings.
            sw = New StreamWriter(LDDirectroy & "\" & CDSLFileName, False, System.Text.Encoding.Default)
            With grVwCDSLFeesDetails
                For i As Integer = 0 To .RowCount - 1
                    Dim Str1 As String = ""
                    Str1 = Str1 & .GetRowCellValue(i, .Columns("BillingFeeID")) & ","
                    Str1 = Str1 & .GetRowCellValue(i, .Columns("ISIN")) & ","
                    Str1 = Str1 & .GetRowCellValue(i, .Columns("TransmissionFees"))
                    sw.WriteLine(Str1)
                Next
            End With
            sw.WriteLine("EOF,")
            sw.Close()
            Dim sFileMoved As Boolean
            sFileMoved = DownloadFile(LDDirectroy, CDSLFileName)

            ' A new list is built so that no NSDL entries go into the CDSL submission.
            AL = New ArrayList
            AL.Add("ISIN")
            AL.Add("Issuer Name")
            AL.Add("Billing Fee ID" & vbTab & "From Date" & vbTab & "To Date" & CurrentClientFeeID)
            AL.Add("Batch No - " & CDSLFileName)
            AL.Add("EOF- " & Username)
            AL.Add("")
            AL.Add("" & CStr(ProcessType))
            strCDSL = CStr(CF_ExecuteScalar_With_Heading("", AL, GL_ConnectionString, Password, GL_HT_Company(0), 1))
            grVwCDSLFeesDetails.OptionsBehavior.Editable = False
            grVwCDSLFeesDetails.OptionsBehavior.Editable = False
            AL.Clear()
        End If

        ' The NSDL reply is checked first. Its text is always shown, but the sub returns early
        ' unless its code is "41" and the CDSL reply is empty. For example, Str = "41 Saved" with
        ' an empty strCDSL shows "Saved" and goes on to re-enable the toolbar. The CDSL reply is
        ' handled the same way only when Str is empty, and two empty replies skip straight to the
        ' re-enable step.
        If Str <> "" Then
            If Str.Substring(0, 2) = "41" And strCDSL = "" Then
                XtraMessageBox.Show(Str.Substring(3), "Display Message")
            Else
                XtraMessageBox.Show(Str.Substring(3), "Display Message")
                Exit Sub
            End If
        ElseIf strCDSL <> "" Then
            If strCDSL.Substring(0, 2) = "41" And Str = "" Then
                XtraMessageBox.Show(strCDSL.Substring(3), "Display Message")
            Else
                XtraMessageBox.Show(strCDSL.Substring(3), "Display Message")
                Exit Sub
            End If
        Else
            If Str <> "" And strCDSL <> "" Then
                If strCDSL.Substring(0, 2) <> "41" And Str.Substring(0, 2) <> "41" Then
                    XtraMessageBox.Show(strCDSL.Substring(3), "Display Message")
                    Exit Sub
                Else
                    XtraMessageBox.Show(strCDSL.Substring(3), "Display Message")
                End If
            End If
        End If

        ' An empty HoldStatus turns off grid auto-fill and lets F10 open quick search again.
        HoldStatus = ""
        LD_EnableDisableToolBar(LDBarManager, "btnApply")
        dnFillDisplay.Enabled = True
        LD_EnableDisableToolBar(LDBarManager, "Display Message")
        btnTransmitInLD.Enabled = True

    End Sub



    ''' <summary>
    ''' Escape always leaves through btnExit_Click. Other keys are ignored while HoldStatus is BUSY
    ''' or ADMIN. Otherwise F10 stores HoldStatus in omodule and opens an MDI quick-search child
    ''' tagged "FEEMOD".
    ''' </summary>
    Private Sub FrmClientFeesModification_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnExit_Click()
        ElseIf HoldStatus = "BUSY" Or HoldStatus = "ADMIN" Then
            Exit Sub
        Else
            If e.KeyCode = Keys.F10 Then
                omodule = HoldStatus
                Dim Quicksec As New frmQuickSearch
                Quicksec.SendToBack()
                Quicksec.mcloption = "FEEMOD"
                Quicksec.MdiParent = My.Forms.MDIMain1
                Me.BringToFront()
                Quicksec.Show()
            End If
        End If
    End Sub

    Private Sub FrmClientFeesModification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        GC.Collect()
        Me.Top = 0
        Dim sDefaultPermissions As New ArrayList
        ' These permission codes decide which toolbar items LD_ToolBar builds.
        sDefaultPermissions.Add("PADD")
        sDefaultPermissions.Add("PACK")
        sDefaultPermissions.Add("HOLD")
        sDefaultPermissions.Add("RPRINT")
        sDefaultPermissions.Add("QUIT")

        LD_ToolBar(Me, LDBarManager, Bar1, sDefaultPermissions)
        FillRadioButton()

        LD_EnableDisableToolBar(LDBarManager, "btnApply")

        LD_EnableChange(Me, False)
        ' When parameter 16 is "999", no record is shown at load. Otherwise dsResults must already
        ' hold at least one row, because row 0 is read directly.
        If GL_HT_Param(16) <> "999" Then
            DisplayRecords(dsResults.Rows(0).Item("ClientFeeID").ToString)
        End If

        coldisplaysort()

        dnFillDisplay.Enabled = True
        WaitForm.Instance.CancelStatus = False
        btnTransmitInLD.Enabled = False


    End Sub

    Private Sub grVwNSDLFeesDetails_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwNSDLFeesDetails.CellValueChanged
        Try

            ' This only applies when the focused row's Fee is "Annual Fee", the grid has more than
            ' one row and the focus is on the last row. The user may then delete that row, and the
            ' newly focused row gets the open-ended ToDate.
            If grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "Fee").ToString = "Annual Fee" And grVwNSDLFeesDetails.RowCount.ToString <> 1 Then
                If grVwNSDLFeesDetails.FocusedRowHandle = grVwNSDLFeesDetails.RowCount.ToString - 1 Then
                    If XtraMessageBox.Show("Do you want to Delete empty row", "Display Message", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        grVwNSDLFeesDetails.DeleteRow(grVwNSDLFeesDetails.FocusedRowHandle)
                        grVwNSDLFeesDetails.SetFocusedRowCellValue("ToDate", "31-Mar-2099")
                    End If
                End If

            End If



        Catch ex As Exception
            LD_SaveErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwNSDLFeesDetails_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwNSDLFeesDetails.FocusedColumnChanged
        Dim Time As DateTime

        Try

            ' Auto-fill runs only while HoldStatus is non-empty. The Select Case block just exits.
            If HoldStatus = "" Then
                Select Case 1
                    Case Else
                        Exit Sub
                End Select
            End If

            Dim RowHandle As Integer = grVwNSDLFeesDetails.FocusedRowHandle
            With grVwNSDLFeesDetails
                ' A row with no BillingFeeID is left untouched.
                If Not IsDBNull(.GetRowCellValue(RowHandle, "BillingFeeID")) Then
                    If IsDBNull(.GetRowCellValue(RowHandle, "FromDate")) Then
                        ' Fills FromDate only when there is a previous row and its ToDate is before
                        ' the open-ended 31-Mar-2099 end. The new FromDate is the day after the
                        ' previous ToDate, for example 31-Mar-2024 gives 01-Apr-2024.
                        If RowHandle > 0 AndAlso CDate(.GetRowCellValue(RowHandle - 1, "ToDate")) < New Date(2099, 3, 31) Then
                            .OptionsBehavior.Editable = True
                            Time = .GetRowCellValue(RowHandle - 1, "ToDate")
                            Time = Time.AddDays(1)
                            ' Only the date part is kept, with no time of day.
                            .SetRowCellValue(RowHandle, "FromDate", Time.Date)
                        End If
                    End If
                    ' A missing ToDate defaults to 31-Mar-2099, the date the FromDate check above
                    ' treats as open-ended.
                    If IsDBNull(.GetRowCellValue(RowHandle, "ToDate")) Then
                        .SetRowCellValue(RowHandle, "ToDate", "31-Mar-2099")
                    End If
                    ' ValidateEditor runs validation on the active editor after the cells are
                    ' filled in.
                    Dim Text As Boolean = .ValidateEditor()
                End If
            End With

        Catch ex As Exception
            LD_SaveErrorMessage(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Each toolbar item is matched by Name to one form event. Any other item name does nothing.
    ''' </summary>
    Private Sub LDProcess(ByVal MAdmin As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        If e.Item.Name = "btnNew" Then
            RaiseEvent NewClicked()
        ElseIf e.Item.Name = "btnApply" Then
            RaiseEvent ApplyClicked()
        ElseIf e.Item.Name = "btnHold" Then
            RaiseEvent HoldClicked()
        ElseIf e.Item.Name = "btnReprint" Then
            RaiseEvent ReprintClicked()
        ElseIf e.Item.Name = "btnQuit" Then
            RaiseEvent QuitClicked()
        End If
    End Sub

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick

        ' The target index starts from the navigator's current Position. Button types not listed
        ' below keep that index and redisplay the same record.
        Dim arrStr As Integer = dnFillDisplay.Position

        If e.Button.ButtonType = NavigatorButtonType.First Then
            arrStr = 0
        ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
            arrStr = arrStr + 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
            arrStr = arrStr - 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
            arrStr = dsResults.Rows.Count - 1
        End If

        ' An index outside dsResults does nothing. For example, Prev at position 0 gives -1 and no
        ' record is loaded.
        If arrStr >= 0 And arrStr <= (dsResults.Rows.Count - 1) Then

            DisplayRecords(dsResults.Rows(arrStr).Item("ClientFeeID"))

        End If

    End Sub



End Class
