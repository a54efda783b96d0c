' Backs an SMS screen: it writes one send result to a database log procedure, lazily fills the SMS
' provider lookup, exports the message grid to a CSV file, and toggles check columns in the detail
' and log grids. A timer starts a new background thread running FillGridDetails on each tick, with
' the period set from a minutes spinner. Menu bar clicks are turned into form events, and the
' detail grid paints changed bank fields red. Fields shared with the rest of the class include
' mnsmsprovider (set when the provider lookup loses focus), lcfile (the last CSV name) and
' moThread. Option Compare Text makes every string = and <> here case-insensitive, so menu names
' and old/new cell texts match regardless of case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid

Imports System.IO
Imports System.IO.Compression

Imports System.ServiceModel
Imports System.Data.SqlClient
Imports CCMService.Common

Imports CCMService.Entity
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO
Imports System.Text

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Events"

#End Region

    ''' <summary>
    ''' Logs one send by calling SP_SMSLOG. Any failure, including a short result string or a
    ''' Nothing argument, goes to CatchOperations instead of the caller.
    ''' </summary>
    Private Sub SaveSMSLOG(lccomclno As String, lcclientcode As String, lcphoneno As String, lnsmsprovider As Integer, lcclientstatus As String, lnreturnstatus As Integer, lcmsgdesc As String, lnserialno As String, ldsenddate As DateTime, lcsendbyuser As String, lcreturnmsg As String, lnsmsoutputtype As Integer)
        Try
            ' Each entry holds four fields separated by ¥: the parameter name, a flag equal to the
            ' name's first letter (O or I), a C or N flag, then the value.
            Dim larParameters As New ArrayList         'create the arraylist for the parameter
            Dim lcResult As String

            With larParameters
                .Add("Oresult¥O¥C¥")
                .Add("icuact¥I¥C¥U")
                ' Val keeps only the leading numeric part, so "12A" gives 12 and an empty or
                ' non-numeric string gives 0.
                .Add("incomclno¥I¥N¥" & Val(lccomclno))
                .Add("icclientcode¥I¥C¥" & lcclientcode)
                .Add("icphoneno¥I¥C¥" & lcphoneno)
                .Add("insmsprovider¥I¥N¥" & lnsmsprovider)

                .Add("icclientstatus¥I¥C¥" & lcclientstatus)
                .Add("inreturnstatus¥I¥N¥" & lnreturnstatus)
                ' A Nothing description throws here and is handled by the Catch.
                .Add("icmsgdesc¥I¥C¥" & lcmsgdesc.ToString.Trim)
                .Add("inserialno¥I¥C¥" & lnserialno)
                ' Only the date part is passed: day, abbreviated month name and four-digit year.
                ' The month name follows the current culture.
                .Add("idsenddate¥I¥C¥" & ldsenddate.ToString("dd/MMM/yyyy"))

                .Add("icsendbyuser¥I¥C¥" & lcsendbyuser)
                .Add("icreturnmsg¥I¥C¥" & lcreturnmsg)
                .Add("insmsoutputtype¥I¥N¥" & lnsmsoutputtype)


            End With
            'call the procedure to update the fields
            lcResult = LD_ExecProcedure("zensatro.PK_SMSDETAIL.SP_SMSLOG", larParameters, gcUserId, gcUserPass, gcDataString(0), 1L)

            ' A result starting with "99" counts as success. Otherwise the text from the third
            ' character on is shown as the error message.
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResult.Substring(2), Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the lookup when its handle is first created. The Nothing check stops a recreated
    ''' handle from adding a second column and querying again.
    ''' </summary>
    Private Sub leSMSProvider_HandleCreated(sender As Object, e As EventArgs) Handles leSMSProvider.HandleCreated
        Dim lcQuery As String = ""
        Dim lcMessage As String = ""
        Try
            If leSMSProvider.Properties.DataSource Is Nothing Then
                lcQuery = lcQuery & "SELECT tblsmsprovider.nsmsprovider as ""NSMSPROVIDER"" "
                lcQuery = lcQuery & "FROM tblsmsprovider "
                lcQuery = lcQuery & "ORDER BY ""NSMSPROVIDER"" "

                With leSMSProvider.Properties
                    ' The column's field name must match the query's quoted alias NSMSPROVIDER,
                    ' because the display and value members also use it.
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NSMSPROVIDER", 40, "SMS Provider"))
                    .DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage).DefaultView
                    .DisplayMember = "NSMSPROVIDER"
                    .ValueMember = "NSMSPROVIDER"
                    .ShowPopupShadow = False
                    .BestFit()
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one "type,message" line for each leading message row into a new CSV in
    ''' gcLocalOutPutFolder. The name is kept in the lcfile field.
    ''' </summary>
    Private Sub GenerateFile()
        Dim lcmsg As String
        Dim lcfilename As String
        Dim lndesendsms As String = 0
        Dim lnSMSTYPE As Integer
        Dim lnCount As Integer
        Try
            lcmsg = ""

            ' Stops at the first row whose NSMSTYPE is blank, leaving its index in lnSMSTYPE. If
            ' no row is blank, the loop ends with lnSMSTYPE = RowCount. For example, with 5 rows
            ' and row 3 blank, rows 0 to 2 are written.
            For lnSMSTYPE = 0 To grvwMessage.RowCount - 1
                If grvwMessage.GetRowCellValue(lnSMSTYPE, "NSMSTYPE").ToString.Trim = "" Then
                    Exit For
                End If
            Next

            ' The name only has second precision. Two calls within the same second reuse the name,
            ' and the earlier file is deleted on the next line.
            lcfile = "Message" & Format(Now, "HHmmss") & ".csv"
            lcfilename = gcLocalOutPutFolder & "\" & lcfile
            If File.Exists(lcfilename) Then Kill(lcfilename)
            ' False overwrites rather than appends. Encoding.Default writes in the system's
            ' default code page.
            Dim objWriter As New System.IO.StreamWriter(lcfilename, False, Encoding.Default)

            For lnCount = 0 To lnSMSTYPE - 1
                lcmsg = ""
                ' Fields are joined with a bare comma and no quoting, so a comma inside a message
                ' becomes an extra CSV field.
                lcmsg = lcmsg & grvwMessage.GetRowCellValue(lnCount, "NSMSTYPE").ToString.Trim & ","
                lcmsg = lcmsg & grvwMessage.GetRowCellValue(lnCount, "Message").ToString.Trim

                objWriter.WriteLine(lcmsg)
            Next
            ' Every file ends with a row of four commas after the message lines.
            objWriter.WriteLine(",,,,")
            objWriter.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen provider into mnsmsprovider only when focus leaves the lookup, so the
    ''' field keeps its old value until then.
    ''' </summary>
    Private Sub leSMSProvider_Leave(sender As Object, e As EventArgs) Handles leSMSProvider.Leave
        Try
            mnsmsprovider = leSMSProvider.EditValue
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sets SENDSMS to 1 on every row when checked and to 0 when unchecked, overwriting any per-row
    ''' choices.
    ''' </summary>
    Private Sub chkSelectAllSend_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAllSend.CheckedChanged
        Dim lnCurrentLoop As Integer

        Try
            If chkSelectAllSend.Checked = True Then
                For lnCurrentLoop = 0 To grvwSMSDetail.RowCount - 1
                    grvwSMSDetail.SetRowCellValue(lnCurrentLoop, "SENDSMS", 1)
                Next
            Else
                For lnCurrentLoop = 0 To grvwSMSDetail.RowCount - 1
                    grvwSMSDetail.SetRowCellValue(lnCurrentLoop, "SENDSMS", 0)
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Same as the send toggle, but writes the "Resend SMS" column of the log grid.
    ''' </summary>
    Private Sub chkSelectAllResend_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAllResend.CheckedChanged
        Dim lnCurrentLoop As Integer

        Try
            If chkSelectAllResend.Checked = True Then
                For lnCurrentLoop = 0 To grvwViewLog.RowCount - 1
                    grvwViewLog.SetRowCellValue(lnCurrentLoop, "Resend SMS", 1)
                Next
            Else
                For lnCurrentLoop = 0 To grvwViewLog.RowCount - 1
                    grvwViewLog.SetRowCellValue(lnCurrentLoop, "Resend SMS", 0)
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only when checked. Unchecking leaves SENDSMS as it is.
    ''' </summary>
    Private Sub chkClearAllSend_CheckedChanged(sender As Object, e As EventArgs) Handles chkClearAllSend.CheckedChanged
        Dim lnCurrentLoop As Integer


        Try
            If chkClearAllSend.Checked = True Then
                For lnCurrentLoop = 0 To grvwSMSDetail.RowCount - 1
                    grvwSMSDetail.SetRowCellValue(lnCurrentLoop, "SENDSMS", 0)
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only when checked. It clears "Resend SMS" in the log grid, and unchecking changes
    ''' nothing.
    ''' </summary>
    Private Sub chkClearAllResend_CheckedChanged(sender As Object, e As EventArgs) Handles chkClearAllResend.CheckedChanged
        Dim lnCurrentLoop As Integer


        Try
            If chkClearAllResend.Checked = True Then
                For lnCurrentLoop = 0 To grvwViewLog.RowCount - 1
                    grvwViewLog.SetRowCellValue(lnCurrentLoop, "Resend SMS", 0)
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Each tick starts a fresh thread for FillGridDetails and replaces moThread. Earlier threads
    ''' are not waited on, so a slow refresh can overlap the next one.
    ''' </summary>
    Private Sub tmAutoRefresh_Tick(sender As Object, e As EventArgs) Handles tmAutoRefresh.Tick
        Try
            tmAutoRefresh.Enabled = True
            moThread = New Thread(New ThreadStart(AddressOf FillGridDetails))
            moThread.Name = "moThreadCom"
            moThread.Start()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Converts minutes to milliseconds, so 5 gives 300000. A spinner text that cannot convert to a
    ''' number throws and goes to CatchOperations.
    ''' </summary>
    Private Sub chkAutoRefresh_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAutoRefresh.CheckStateChanged
        Try
            If chkAutoRefresh.Checked = True Then
                tmAutoRefresh.Enabled = True
                SpneMinutes.Enabled = True
                tmAutoRefresh.Interval = SpneMinutes.Text * 60000
            Else
                tmAutoRefresh.Enabled = False
                SpneMinutes.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the auto-refresh logic so a new minute value takes effect at once while auto refresh
    ''' is on.
    ''' </summary>
    Private Sub SpneMinutes_EditValueChanged(sender As Object, e As EventArgs) Handles SpneMinutes.EditValueChanged
        Try
            If chkAutoRefresh.Checked = True Then
                tmAutoRefresh.Enabled = True
                SpneMinutes.Enabled = True
                tmAutoRefresh.Interval = SpneMinutes.Text * 60000
            Else
                tmAutoRefresh.Enabled = False
                SpneMinutes.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatches on the item's Name. Under Option Compare Text, "refresh" also matches,
            ' and names not listed do nothing.
            If e.Item.Name = "Send SMS" Then
                RaiseEvent frmSendSMS()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' For each row of grvwSMSType whose Select cell is 1, lnSerial takes that row's NSMSTYPE. Only
    ''' type 6 colours cells, so the red marking applies if any selected type is 6. An OLD/NEW
    ''' column pair's cell turns red when the NEW text is not blank and differs from the OLD text.
    ''' For example, an IFSC of ABC0001 in OLD and ABC0002 in NEW marks both cells. There is no Try
    ''' here, so errors are not passed to CatchOperations.
    ''' </summary>
    Private Sub grvwSMSDetail_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvwSMSDetail.RowCellStyle
        Dim lnSerial As String = ""
        Dim lcNewValue As String = ""
        Dim lcOldValue As String = ""
        Dim lnRowCount As Integer

        For lnRowCount = 0 To grvwSMSType.RowCount - 1
            If grvwSMSType.GetRowCellValue(lnRowCount, "Select").ToString.Trim = 1 Then
                lnSerial = grvwSMSType.GetRowCellValue(lnRowCount, "NSMSTYPE")
            Else
                Continue For
            End If

            Select Case lnSerial
                Case 6
                    If e.Column.FieldName = "OLDCBANKNAME" Or e.Column.FieldName = "NEWCBANKNAME" Then
                        ' lcNewValue reads the OLD column and lcOldValue reads the NEW column, so
                        ' the blank check below applies to the NEW column.
                        lcNewValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("OLDCBANKNAME"))
                        lcOldValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("NEWCBANKNAME"))

                        ' A Nothing string compares equal to "", so a blank or whitespace-only NEW
                        ' value leaves the cell uncoloured.
                        If lcOldValue.Trim <> Nothing Then
                            If lcNewValue <> lcOldValue Then
                                e.Appearance.ForeColor = Drawing.Color.Red
                            End If
                        End If

                    ElseIf e.Column.FieldName = "OLDCBANKACCOUNTNUMBER" Or e.Column.FieldName = "NEWCBANKACCOUNTNUMBER" Then
                        lcNewValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("OLDCBANKACCOUNTNUMBER"))
                        lcOldValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("NEWCBANKACCOUNTNUMBER"))

                        If lcOldValue.Trim <> Nothing Then
                            If lcNewValue <> lcOldValue Then
                                e.Appearance.ForeColor = Drawing.Color.Red
                            End If
                        End If

                    ElseIf e.Column.FieldName = "OLDNACCOUNTTYPE" Or e.Column.FieldName = "NEWNACCOUNTTYPE" Then
                        lcNewValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("OLDNACCOUNTTYPE"))
                        lcOldValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("NEWNACCOUNTTYPE"))

                        If lcOldValue.Trim <> Nothing Then
                            If lcNewValue <> lcOldValue Then
                                e.Appearance.ForeColor = Drawing.Color.Red
                            End If
                        End If

                    ElseIf e.Column.FieldName = "OLDCBANKMICRCODE" Or e.Column.FieldName = "NEWCBANKMICRCODE" Then
                        lcNewValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("OLDCBANKMICRCODE"))
                        lcOldValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("NEWCBANKMICRCODE"))

                        If lcOldValue.Trim <> Nothing Then
                            If lcNewValue <> lcOldValue Then
                                e.Appearance.ForeColor = Drawing.Color.Red
                            End If
                        End If

                    ElseIf e.Column.FieldName = "OLDCIFSCCODE" Or e.Column.FieldName = "NEWCIFSCCODE" Then
                        lcNewValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("OLDCIFSCCODE"))
                        lcOldValue = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns("NEWCIFSCCODE"))

                        If lcOldValue.Trim <> Nothing Then
                            If lcNewValue <> lcOldValue Then
                                e.Appearance.ForeColor = Drawing.Color.Red
                            End If
                        End If

                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' When this form is maximized, sends four frmMenu controls to the back. Minimized and Normal
    ''' states change nothing.
    ''' </summary>
    Private Sub frmSendSMS_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
