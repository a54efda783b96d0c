' Generates letters for the date range and filter chosen on the form. It validates the form and
' both date pickers, then uses mnACti to pick one letter query on clsletter and keeps the returned
' rows in mdtLet. If rows exist, it sizes the shared progress counters by the number of distinct
' letter numbers, shows a progress form, and empties the GenLet folder under the upload path. It
' then starts gmLetReGenerate on a background thread and turns on a 500 ms timer. Option Compare
' Text makes the string comparisons in this file ignore case.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports WindowsApplication1.SAMLIB
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports System.Web.UI

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    Private objRpt As clsReport
    Private objLet As clsletter
    ''' <summary>
    ''' Chooses which letter query runs; only values 14 to 24 are handled. Any other value leaves
    ''' mdtLet as it was before this click.
    ''' </summary>
    Private mnACti As Integer
    ''' <summary>
    ''' Letter rows for the current run. It is set to Nothing when the query returns no usable table
    ''' or no rows.
    ''' </summary>
    Private mdtLet As DataTable
    Private pccFile As String
    ''' <summary>
    ''' Background thread that runs gmLetReGenerate, started once per successful click.
    ''' </summary>
    Private thdLetReprint As System.Threading.Thread
    Private dsletter As DataSet

    Private Sub btnEmail_Click(sender As Object, e As EventArgs) Handles btnEmail.Click
        Dim lsMessage As String = "", lccFromDate As String = "", lccToDate As String = ""
        Dim lnLeno As Long = 0, lnCno As Long = 0

        Dim lccRegdNo As String = "", lccCnt As String = "", lccAdd As String = ""

        Dim lsAssignTo As String = String.Empty
        Dim lsDPId As String = String.Empty

        Try
            ' A failed form check ends the click without showing any message here.
            If Not gmFormValidation() Then Return
            If (XtraMessageBox.Show("Do you want to generate the letters?", "Confirmation-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No) Then Return
            If gUserInfo(16) = "####" Then
                Dim lsDPAssignTo As String = PopulateDPAssignTo(lsDPId)
            End If

            ' gfnCheckValidDateInput returns the text it is given plus any problem with the date.
            ' A non-blank trimmed result means the date is invalid, so the error icon is shown on
            ' that picker and the click stops.
            lsMessage = gfnCheckValidDateInput(ddpFromdate, lsMessage)
            If lsMessage.Trim() <> "" Then
                ddpFromdate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpFromdate.ErrorText = lsMessage.Trim()
                ddpFromdate.Focus()
                Return
            End If

            ' lsMessage is still blank at this point, because any earlier error already returned.
            ' This keeps the two date checks independent of each other.
            lsMessage = gfnCheckValidDateInput(ddpTodate, lsMessage)
            If lsMessage.Trim() <> "" Then
                ddpTodate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpTodate.ErrorText = lsMessage.Trim()
                ddpTodate.Focus()
                Return
            End If

            objRpt = New clsReport
            ' Cases 14, 20, 22, 23 and 24 get a DataSet and use its first table. The other cases
            ' get a DataTable directly. Each Exit Sub inside the Try skips all of the progress and
            ' thread setup.
            Select Case mnACti
                Case 14
                    objLet = New clsletter
                    dsletter = objLet.EvlaLia_Wellet("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                    If dsletter.Tables(0) Is Nothing Then
                        mdtLet = Nothing
                        Exit Sub
                    Else
                        mdtLet = dsletter.Tables(0)
                    End If
                Case 15
                    objLet = New clsletter
                    mdtLet = objLet.Modification_Bank("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                Case 16
                    objLet = New clsletter
                    mdtLet = objLet.Modification_Address("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                Case 17
                    objLet = New clsletter
                    mdtLet = objLet.RENRIZA_Letter("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                Case 18
                    objLet = New clsletter
                    mdtLet = objLet.LDClosure_Letter("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                Case 19
                    objLet = New clsletter
                    mdtLet = objLet.DPClosure_Letter("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                Case 20
                    objLet = New clsletter
                    dsletter = objLet.LDSegment_Letter("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                    If dsletter.Tables(0) Is Nothing Then
                        mdtLet = Nothing
                        Exit Sub
                    Else
                        mdtLet = dsletter.Tables(0)
                    End If
                Case 21
                    objLet = New clsletter
                    mdtLet = objLet.NSDLClosure_Letter("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0))
                Case 22
                    objLet = New clsletter
                    dsletter = objLet.DalvezoPCR_ModifyLet("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0), "")
                    If dsletter.Tables(0) Is Nothing Then
                        mdtLet = Nothing
                        Exit Sub
                    Else
                        mdtLet = dsletter.Tables(0)
                    End If
                Case 23
                    objLet = New clsletter
                    dsletter = objLet.DalvezoPCR_ModifyLet("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0), "")
                    If dsletter.Tables(0) Is Nothing Then
                        mdtLet = Nothing
                        Exit Sub
                    Else
                        mdtLet = dsletter.Tables(0)
                    End If
                Case 24
                    objLet = New clsletter
                    dsletter = objLet.Stock_ClmastModifyLet("", pnMenuIndex, "", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, gsUploadPath, gsUploadPath, gUserID, gSession, gClientLevel(0), "")
                    If dsletter.Tables(0) Is Nothing Then
                        mdtLet = Nothing
                        Exit Sub
                    Else
                        mdtLet = dsletter.Tables(0)
                    End If
            End Select

            ' If no case matched and mdtLet is Nothing, reading Rows throws here. The Catch then
            ' logs the error.
            If mdtLet.Rows.Count > 0 Then
                Dim arrColName() As String = {"Letno"}
                Dim dtDistinct As DataTable
                ' The button is disabled before the thread starts, so a second click cannot start
                ' another run. Nothing in this handler re-enables it.
                btnEmail.Enabled = False
                ' Progress is counted per letter, not per row. For example, rows with Letno 101,
                ' 101, 102, 103, 103 give 3 distinct values, so gnPBMaxValue becomes 3.
                dtDistinct = mdtLet.DefaultView.ToTable(True, arrColName)

                Dim liProccessChklist As Integer = dtDistinct.Rows.Count
                gnPBMaxValue = liProccessChklist
                gnPBMinValue = 0
                gnPBCurrent = 0

                Dim frmProcess As New frmProcessStatus
                frmProcess.MdiParent = My.Forms.frmMain
                With frmProcess
                    .Text = "Process To Generate letter ..."
                    .StartPosition = FormStartPosition.Manual
                    ' In VB, / is floating-point division, and the result is rounded to an Integer
                    ' with banker's rounding. For example, X=100 and Width=802 give 100 + 200.5 =
                    ' 300.5, which rounds to 300.
                    Dim LeftPos As Integer = Me.Location.X + (Me.Width / 4)
                    Dim TopPos As Integer = Me.Location.Y + (Me.Height / 4)
                    .Location = New Point(LeftPos, TopPos)
                End With
                frmProcess.Show()

                ' Kept in a field rather than a local, so the path stays available after this
                ' handler returns.
                pccFile = gsUploadPath & "\GenLet\"
                ' When given a folder path ending in a backslash, Dir returns the first file name
                ' in that folder. Kill therefore runs only when at least one file exists, which
                ' matters because Kill raises an error if nothing matches.
                If Dir(pccFile, FileAttribute.Normal) <> "" Then
                    Kill(pccFile & "*.*")
                End If

                ' gmLetReGenerate takes no arguments, so any input it needs must come from fields.
                ' That is why mdtLet and pccFile are set before Start.
                thdLetReprint = New System.Threading.Thread(AddressOf gmLetReGenerate)
                thdLetReprint.Start()

                ' The timer starts polling every half second while the thread runs. This handler
                ' does not wait for the thread to finish.
                lotimernew.Enabled = True
                lotimernew.Interval = 500
            Else
                ' With no rows, nothing is generated and no message is shown. The button also
                ' stays enabled.
                mdtLet = Nothing
            End If
        Catch ex As Exception
            ' Every exception in the handler, including ones from the letter queries, is logged
            ' against this form rather than raised.
            gmFileErrorLog(ex, Me)
        End Try
    End Sub

End Class
