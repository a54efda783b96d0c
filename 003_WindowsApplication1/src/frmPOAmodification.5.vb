' Lets a user move through and search POA records on this form, and sends the grid's POA rows as a
' file to the LD transmission routine. The key handler confirms cancels while mcoption is "1" or
' "2", and otherwise maps P and N to the navigator and F10 to a client quick search. The transmit
' handler writes one tilde-separated line per grid row, then a "99999" trailer, and passes the
' file to file_IN_LD_transmission. Afterwards it can record the run through ExecuteProcedure and
' reset the screen with DisplayControlInfo. Option Compare Text makes string tests such as mcBulk
' = "TRUE" ignore case.
Option Compare Text
Imports System.Text.RegularExpressions
Imports CCMService.Entity
Imports DevExpress.XtraEditors

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Mode flag read by both handlers; the values "1" and "2" block navigation and make Escape ask
    ''' for confirmation.
    ''' </summary>
    Private mcoption As String
    ''' <summary>
    ''' Timestamp-based file name, day-month-year then hour-minute-second plus ".mwd", rebuilt on
    ''' every transmit so earlier files are not overwritten unless two runs share the same second.
    ''' </summary>
    Private mcdateedit As String
    ''' <summary>
    ''' Buffer for the current output record, rebuilt from empty for each grid row.
    ''' </summary>
    Private mcremarks As String
    ''' <summary>
    ''' Only read here, as the third value passed to ExecuteProcedure.
    ''' </summary>
    Private mnLastSno As Integer
    ''' <summary>
    ''' Relative path under "MWD/" handed both to the transmission call and to the stored procedure,
    ''' so both refer to the same file name.
    ''' </summary>
    Private mcdestinationfilepath As String

    Private Sub frmPOAmodification_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim l_objQuickSearchForm As frmQuickSearch
        Dim l_nFormLeft, l_nFormTop As Integer

        Try
            ' Escape does nothing unless mcoption is "1" or "2", and DisplayControlInfo runs only
            ' if the user answers Yes.
            If e.KeyCode = Keys.Escape Then
                If mcoption = "1" Or mcoption = "2" Then
                    If (XtraMessageBox.Show("Are You Sure You Want to CANCEL", "POA Law Clear CCMS- " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                        Call DisplayControlInfo()
                    End If
                End If
            End If
            ' While mcoption is "1" or "2", every other key is ignored, so navigation and search
            ' cannot leave a record half entered.
            If mcoption = "1" Or mcoption = "2" Then Exit Sub

            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F10 Then
                ' F10 opens the quick search as a modal dialog in client-details mode and feeds
                ' the chosen client code to controlselected.
                l_objQuickSearchForm = New frmQuickSearch
                l_objQuickSearchForm.SendToBack()
                l_objQuickSearchForm.mcloption = "src_clientdtls"

                l_objQuickSearchForm.MdiParent = Nothing
                l_objQuickSearchForm.StartPosition = FormStartPosition.Manual
                ' Location is half this form's size, e.g. an 800 by 600 form places the dialog at
                ' 400, 300.
                l_nFormLeft = CInt(Me.Width / 2)
                l_nFormTop = CInt(Me.Height / 2)
                l_objQuickSearchForm.Location = New Point(l_nFormLeft, l_nFormTop)


                Dim drs As System.Windows.Forms.DialogResult = l_objQuickSearchForm.ShowDialog(Me)
                ' An empty client code, as when the dialog is closed without a pick, ends the
                ' handler without calling controlselected.
                If l_objQuickSearchForm.mcclientcode = "" Then
                    Exit Sub
                End If
                Call controlselected(l_objQuickSearchForm.mcclientcode)
            End If


        Catch objException As Exception
            Dim l_nIndex As Integer
            If Regex.IsMatch(objException.StackTrace, "line [0-9]*", RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                If Val(Regex.Match(objException.StackTrace, "line [0-9]*", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    l_nIndex = CInt(Val(Regex.Match(objException.StackTrace, "line [0-9]*", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5)))
                End If
            End If
            XtraMessageBox.Show(Me, "An error occured! Please report the problem to your software supplier immediately. " + vbCrLf + vbCrLf + "Message - " + objException.Message() + " Module Name - " + System.Reflection.MethodBase.GetCurrentMethod.Name + " Line No " & l_nIndex, "POA Law Clear CCMS")
        Finally
            ' Disposes the search form on every path, including the early exit for an empty client
            ' code.
            If l_objQuickSearchForm IsNot Nothing Then l_objQuickSearchForm.Dispose()

        End Try
    End Sub

    Private Sub DNFillDisplay_TransmitInLD() Handles Me.TransmitRequested
        Dim mclivefilepath As String
        Dim mcreason As String
        Dim mresult As String
        Dim l_arrparameters As ArrayList
        Dim l_arrvalues As ArrayList
        Dim objwrite As System.IO.StreamWriter = Nothing
        Try
            mclivefilepath = ""
            ' The same timestamp names both the local file and the destination path.
            mcdateedit = Format(Now(), "ddMMyyyyHHmmss") & ".mwd"
            mclivefilepath = "MWDread_" & mcdateedit
            mcdestinationfilepath = "MWD/MWDread_" & mcdateedit
            ' Opens with append set to False in the system default encoding, replacing any file of
            ' the same name on gcLocalDrive.
            objwrite = New System.IO.StreamWriter(gcLocalDrive & mclivefilepath, False, System.Text.Encoding.Default)
            ' Commits any cell still being edited so the loop reads its value.
            grvwcdslmasterpoa.CloseEditor()
            Dim bln As Boolean = grvwcdslmasterpoa.ValidateEditor()

            With grvwcdslmasterpoa
                Dim lnmasterpoarows As Integer
                ' Writing stops at the first row whose taken-on-record flag is missing or blank;
                ' later rows are never written, even if they are filled in.
                For lnmasterpoarows = 0 To .RowCount - 1
                    If .GetRowCellValue(lnmasterpoarows, "cdslpoatakenonrecordflag") Is Nothing Then
                        Exit For
                    End If
                    If .GetRowCellValue(lnmasterpoarows, "cdslpoatakenonrecordflag").ToString.Trim = "" Then
                        Exit For
                    End If
                    ' The mandatory checks apply only when the GPA/BPA flag is 0 and a To DPID is
                    ' entered; a failed check closes the writer and leaves without transmitting.
                    If .GetRowCellValue(lnmasterpoarows, "cdslpoagpabpaflag") = 0 Then
                        If Not .GetRowCellValue(lnmasterpoarows, "tocdslpoadpmisid").ToString.Trim = "" Then
                            If .GetRowCellValue(lnmasterpoarows, "fromcdslpoadpmisid").ToString.Trim = "" Then
                                Dim dlgresult As DialogResult = XtraMessageBox.Show("From DPID is Mandatory", "POA Law Clear CCMS- ")
                                objwrite.Close()
                                Exit Sub
                            End If
                            If .GetRowCellValue(lnmasterpoarows, "cdslpoaoperatoracflag").ToString.Trim = "" Then
                                Dim dlgresult As DialogResult = XtraMessageBox.Show("ACID is Mandatory", "POA Law Clear CCMS- ")
                                objwrite.Close()
                                Exit Sub
                            End If
                            If .GetRowCellValue(lnmasterpoarows, "cdslpoaeffectiveupto").ToString.Trim = "" Then
                                Dim dlgresult As DialogResult = XtraMessageBox.Show("Effective Upto is Mandatory", "POA Law Clear CCMS- ")
                                objwrite.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Builds ten value fields, each ending in "~", then two empty fields, then the
                    ' first character of the operator AC flag, e.g. "Yes" gives "Y~"; every record
                    ' therefore ends with "~".
                    mcremarks = ""
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "cdslpoatakenonrecordflag").ToString & "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "tocdslpoadpmisid") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "tocdslpoacustbenaccnumber") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "fromcdslpoaisin") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "tocdslpoacmbpid") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "fromcdslpoacmbpid") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "cdslpoaeffectiveupto") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "cdslpoaeffectivefrom") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "cdslpoaoremarks") + "~"
                    mcremarks &= .GetRowCellValue(lnmasterpoarows, "fromcdslpoadpmisid") + "~"
                    mcremarks &= "~~"
                    If .GetRowCellValue(lnmasterpoarows, "cdslpoaoperatoracflag").ToString.Trim = "" Then
                        mcremarks &= "~"
                    Else
                        mcremarks &= .GetRowCellValue(lnmasterpoarows, "cdslpoaoperatoracflag").ToString.Substring(0, 1) & "~"
                    End If
                    objwrite.WriteLine(mcremarks)
                Next lnmasterpoarows
            End With
            ' The trailer marks the end of the records, and closing here flushes the file before
            ' it is transmitted.
            objwrite.WriteLine("99999")
            objwrite.Close()

            'Call sub to do the transmission in LD

            If Not file_IN_LD_transmission(gcLocalDrive, mcdestinationfilepath) Then Exit Sub
            ' Yes records the run and resets the screen, No keeps the screen as it is, and Cancel
            ' resets it without recording.
            mresult = XtraMessageBox.Show("POA Transmission Done. Do You want to Clear Screen?", "POA Law Clear CCMS - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If mresult = vbYes Then
                ' Exactly thirteen values are passed in a fixed order, so their positions must
                ' match what ExecuteProcedure expects.
                l_arrparameters = New ArrayList
                l_arrvalues = New ArrayList
                With l_arrparameters
                    .Add("")
                    .Add("" & mcoption)
                    .Add("" & mnLastSno)
                    .Add("" & ddpcdslpoasetupdate.Text.ToString.Trim)
                    .Add("" & ctxtcdslsetuppoaid.Text.Trim)
                    .Add("" & ctxtcdslpoaoperatoracflag.Text.ToString.Trim)
                    .Add("" & ddpcdslpoaeffectivefrom.Text.ToString.Trim)
                    .Add("" & ddpcdslpoaeffectiveupto.Text.ToString.Trim)
                    .Add("" & ctxtcdslpoagpabpaflag.Text.ToString.Trim)
                    .Add("" & ctxtcdslpoaoremarks.Text.ToString.Trim)
                    .Add("" & mcdestinationfilepath)
                    .Add("" & gcUserId)
                    .Add("")
                End With
                mcreason = CStr(ExecuteProcedure("", l_arrparameters, gcConnectionString, gcDatabaseType, gcCompanyCodes(0), 1L))
                ' The result is split at index 2: the first two characters gate the failure path,
                ' and the text after them is the message in both cases.
                If mcreason.Substring(0, 2) <> "" Then
                    Dim dlgfailed As DialogResult = XtraMessageBox.Show(mcreason.Substring(2), "POA Law Clear CCMS - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim dlgdone As DialogResult = XtraMessageBox.Show(mcreason.Substring(2), "POA Law Clear CCMS - " & Me.Text, MessageBoxButtons.OK)
                l_arrparameters.Clear()
                Call DisplayControlInfo()
                ' After a successful run, the transmit button stays disabled when mcBulk is "TRUE"
                ' in any case, and is enabled otherwise.
                If mcBulk = "TRUE" Then
                    btnTransmitInLD.Enabled = False
                Else
                    btnTransmitInLD.Enabled = True
                End If
            ElseIf mresult = vbNo Then
                Exit Sub
            ElseIf mresult = vbCancel Then
                Call DisplayControlInfo()
            End If

        Catch objException As Exception
            Dim lnIndex As Integer
            If Regex.IsMatch(objException.StackTrace, "line [0-9]*", RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                If Val(Regex.Match(objException.StackTrace, "line [0-9]*", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lnIndex = CInt(Val(Regex.Match(objException.StackTrace, "line [0-9]*", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5)))
                End If
            End If
            Dim dlgResult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(Me, "An error occured! Please report the problem to your software supplier immediately. " + vbCrLf + vbCrLf + "Message - " + objException.Message() + " Module Name - " + System.Reflection.MethodBase.GetCurrentMethod.Name + " Line No " & lnIndex, "POA Law Clear CCMS")
        Finally
            ' Closes the writer when an exception occurs after it was opened; closing an already
            ' closed StreamWriter has no effect.
            If objwrite IsNot Nothing Then objwrite.Close()

        End Try

    End Sub

End Class
