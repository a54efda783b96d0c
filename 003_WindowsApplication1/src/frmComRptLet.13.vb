' Builds an ordered list of SQL text fragments from resources and from field names that a report
' query returns, and handles the form's keyboard shortcuts. It also polls a worker thread on a
' timer and, once that thread has stopped, opens a progress window and starts a second thread, and
' it asks the user for an output file path. The fields are shared state: lsQueArray must be
' created before fragments are appended, st_comrptdt must be filled before the timer sees the
' thread stop, and Outfile keeps the last chosen path between calls.
Option Compare Text

Imports System.Threading
Imports CCMService.Common

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the rows whose distinct "bendetcode" values set isFinalVal when the polled thread has
    ''' stopped.
    ''' </summary>
    Private st_comrptdt As DataTable
    ''' <summary>
    ''' Read by the timer on each tick, so it must be assigned and started before lotimernew is
    ''' enabled; otherwise reading ThreadState throws and the error is only shown.
    ''' </summary>
    Private lothread As Thread
    ''' <summary>
    ''' Only appended to here, never created, so it must already exist; calling UserDefined_Query
    ''' again keeps appending after the existing entries.
    ''' </summary>
    Dim lsQueArray As ArrayList
    Dim Outfile As String

    ''' <summary>
    ''' Appends 26 fixed resource fragments, then 17 fragments for each non-blank field name the
    ''' report query returns, then "which". For example, two returned names give 26 + 34 + 1 = 61
    ''' entries.
    ''' </summary>
    Private Sub UserDefined_Query()
        Dim lsval As String = "", lsdataval As String = "", dtreport As New DataTable
        Dim lsfldstr As String = "", lsStr As String = ""
        Try
            ' ArrayList keeps duplicates, so query2, query21 and query22 each occupy several
            ' separate positions, and the order of these calls fixes every index.
            lsQueArray.Add(My.Resources.query2)
            Dim n1 As Integer = lsQueArray.Add(My.Resources.query3)
            Dim n2 As Integer = lsQueArray.Add(My.Resources.query4)
            Dim n3 As Integer = lsQueArray.Add(My.Resources.query5)
            lsQueArray.Add(My.Resources.query6)
            Dim n4 As Integer = lsQueArray.Add(My.Resources.query8)
            Dim n5 As Integer = lsQueArray.Add(My.Resources.query9)
            Dim n6 As Integer = lsQueArray.Add(My.Resources.query10)
            Dim n7 As Integer = lsQueArray.Add(My.Resources.query11)
            lsQueArray.Add(My.Resources.query12)
            Dim n8 As Integer = lsQueArray.Add(My.Resources.query13)
            Dim n9 As Integer = lsQueArray.Add(My.Resources.query14)
            lsQueArray.Add(My.Resources.query15)
            Dim n10 As Integer = lsQueArray.Add(My.Resources.query21)
            lsQueArray.Add(My.Resources.query22)
            Dim n11 As Integer = lsQueArray.Add(My.Resources.query17)
            lsQueArray.Add(My.Resources.query18)
            Dim n12 As Integer = lsQueArray.Add(My.Resources.query2)
            Dim n13 As Integer = lsQueArray.Add(My.Resources.query2)
            Dim n14 As Integer = lsQueArray.Add(My.Resources.query20)
            Dim n15 As Integer = lsQueArray.Add(My.Resources.query2)
            Dim n16 As Integer = lsQueArray.Add(My.Resources.query21)
            lsQueArray.Add(My.Resources.query22)
            Dim n17 As Integer = lsQueArray.Add(My.Resources.query2)
            Dim n18 As Integer = lsQueArray.Add(My.Resources.query2)
            Dim n19 As Integer = lsQueArray.Add(My.Resources.query2)

            ' The resources are joined with no separators added, so any spacing between them must
            ' come from the resource text itself.
            lsval = ""
            lsval &= My.Resources.SqlQueryTitle
            lsval &= My.Resources.tblbenShareholderdetails
            lsval &= My.Resources.tblbenShareholderClaims
            lsval &= My.Resources.where
            ' Option Compare Text makes this comparison case-insensitive. Only in this case is a
            ' Rnd value in [0, 1) appended after a space, and the query is logged before and after
            ' encryption.
            If gDatabase = My.Resources.system Then
                glQueryNo = Rnd()
                lsval &= " " & glQueryNo

                Logger.WriteLog(LogCategory.Debug, "SQL: " & lsval)

                lsval = CommonCryptoEngine.EncryptSql(lsval, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & lsval)
            End If
            ' The first column of each returned row supplies a field name.
            dtreport = csFun.ReportFunctionThread(lsval, pcConnection, loTrans, glBenCode(0), lsdataval, gDatabase)
            If dtreport.Rows.Count > 0 Then
                For row As Integer = 0 To dtreport.Rows.Count - 1
                    lsfldstr = dtreport.Rows(row)(0).ToString.Trim
                    ' Blank names are skipped after trimming, so no bare "declare @" style entry
                    ' is added.
                    If lsfldstr <> "" Then
                        ' The empty-string concatenations add nothing. A name "amt" yields
                        ' "declare @amt", "set @amt", ",@amt", "update tbcomrptdtl set
                        ' rdtfldvalue=@amt", "update tbcomrptdtl set rdtfldvalue=amt", then twelve
                        ' plain "amt" entries.
                        lsStr = "declare @" & lsfldstr & ""
                        Dim n20 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "set @" & lsfldstr & ""
                        Dim n21 As Integer = lsQueArray.Add(lsStr)
                        lsStr = ",@" & lsfldstr & ""
                        Dim n22 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "update tbcomrptdtl set rdtfldvalue=@" & lsfldstr & ""
                        lsQueArray.Add(lsStr)
                        lsStr = "update tbcomrptdtl set rdtfldvalue=" & lsfldstr & ""
                        lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n23 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n24 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n25 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n26 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n27 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n28 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n29 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n30 As Integer = lsQueArray.Add(lsStr)
                        lsStr = "" & lsfldstr & ""
                        Dim n31 As Integer = lsQueArray.Add(lsStr)
                    End If
                Next row
            End If
            ' Added once after all field entries, so it is the last element whenever no exception
            ' occurs.
            Dim n32 As Integer = lsQueArray.Add("which")
        Catch ex As Exception
            ' A failure at any step stops further appends, but entries already added stay in the
            ' list.
            ShowErrorMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Escape alone re-enables the criteria button. With Control held, Escape closes the form, E
    ''' clears the filter's result data before exporting, O runs OK only when result data exists,
    ''' and R, M and S focus and click their buttons.
    ''' </summary>
    Private Sub frmComRptLet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Without the Not e.Control test, Ctrl+Escape would match here and never reach the
            ' close branch.
            If e.KeyCode = Keys.Escape AndAlso Not e.Control Then
                btncriteria.Enabled = True
            ElseIf e.Control Then
                If e.KeyValue = Keys.Escape Then
                    Me.Close()

                ElseIf e.KeyValue = Keys.E Then
                    UsrRptComFilter1.pcResultData = ""
                    btnExcel_Click(sender, e)

                ElseIf e.KeyValue = Keys.O Then

                    Dim lbOkFocused As Boolean = btnOk.Focus()
                    If UsrRptComFilter1.pcResultData <> "" Then
                        btnOk_Click(sender, e)
                    End If
                ElseIf e.KeyValue = Keys.R Then

                    btncriteria.Focus()
                    btncriteria_Click(sender, e)
                ElseIf e.KeyValue = Keys.M Then

                    btnEmail.Focus()
                    btnEmail_Click(sender, e)
                ElseIf e.KeyValue = Keys.S Then

                    Dim lbSettingFocused As Boolean = cmdSetting.Focus()
                    cmdSetting_Click(sender, e)

                End If

            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Does nothing until the polled thread reports Stopped. Disabling the timer first stops later
    ''' ticks from repeating the hand-off.
    ''' </summary>
    Private Sub Execute_Thread(sender As Object, e As EventArgs) Handles lotimernew.Tick
        Try

            If lothread.ThreadState = System.Threading.ThreadState.Stopped Then
                lotimernew.Enabled = False
                lothread.Abort()
                ' For example, bendetcode values A, A and B give a distinct table of 2 rows, so
                ' isFinalVal is 2.
                isFinalVal = st_comrptdt.DefaultView.ToTable(True, "bendetcode").Rows.Count
                isExecution = 0
                istablecount = 0
                Dim ProcessStatus As New frmProcessStatus With {.MdiParent = My.Forms.frmMenu}
                With ProcessStatus
                    .Text = "Mailing Process"
                    .StartPosition = FormStartPosition.Manual
                    ' For example, a form at (100, 50) sized 800 by 600 places the status window
                    ' at (300, 200).
                    Dim mirow As Integer = CInt(Location.X + Width / 4)
                    Dim micol As Integer = CInt(Location.Y + Height / 4)
                    .Location = New Point(mirow, micol)
                    .Show()
                End With
                ' The thread keeps the default IsBackground of False, so it runs as a foreground
                ' thread.
                Dim mthread As New Thread(AddressOf Verify_Query)
                mthread.Start()
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub


    Private Sub frmComRptLet_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' OutputFilePath turns the control box back on while the file dialog is used and hides it
        ' again on error.
        WaitForm.Instance.ShowcontrolBox = False
    End Sub


    ''' <summary>
    ''' Answering No returns Nothing, because sPath is still Nothing whether or not Outfile is set.
    ''' Answering Yes returns the chosen path and stores it in Outfile.
    ''' </summary>
    Private Function OutputFilePath(ByVal sFile As String) As String
        Dim sPath As String = Nothing
        Dim sTempFile As String = Nothing

        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Select the folder to store the file", "Store " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                WaitForm.Instance.ShowcontrolBox = True

                With My.Forms.frmMenu
                    .Cmdlg.Title = Text
                    .Cmdlg.InitialDirectory = strServerClntData
                    .Cmdlg.FileName = sTempFile
                    .Cmdlg.CheckFileExists = False
                    .Cmdlg.CheckPathExists = True

                    ' The dialog result is not checked; cancelling is recognised only through an
                    ' empty FileName on the next line.
                    Dim tResult As DialogResult = .Cmdlg.ShowDialog()
                End With
                If My.Forms.frmMenu.Cmdlg.FileName = "" Then Exit Function
                sPath = My.Forms.frmMenu.Cmdlg.FileName

                If sPath <> "" Then
                    Outfile = sPath
                Else
                    If Outfile = Nothing Then Return Nothing
                    Exit Function
                End If
            Else
                If Outfile = Nothing Then Return Nothing

            End If

            Return sPath
        Catch ex As Exception
            ' After the error is shown, the function ends without a Return and so yields Nothing.
            WaitForm.Instance.ShowcontrolBox = False
            ShowErrorMessage(ex, Me)
        End Try
    End Function
End Class
