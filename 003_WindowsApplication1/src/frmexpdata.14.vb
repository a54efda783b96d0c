' Option Compare Text makes string comparisons in this file case-insensitive, including the Select
' Case tests in the F1 handler. The form clears its imported data, record-count labels and
' three-bar chart when the code lookup is clicked or when either date changes after records are
' shown. It fills the category lookup once, when the lookup's handle is created, shows F1 help
' chosen by control name and strBatchID, and ticks or clears the Select column on every grid row.
' Two helpers start external profile executables with arguments once the file is found.
Option Compare Text

Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Read by the F1 handler, together with the sending control's name, to pick which help topic
    ''' to open.
    ''' </summary>
    Dim strBatchID As String


    ''' <summary>
    ''' Mirrors the select-all box: 1 after checking it, 0 after clearing it.
    ''' </summary>
    Dim gintcheck As Integer
    ''' <summary>
    ''' Supplies the SQL text for the category lookup. If it is Nothing when the lookup's handle is
    ''' created, the call throws and the error goes to HandleError.
    ''' </summary>
    Dim objLookupMaster As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Resets the form every time, with no test of the record count: it clears the imported data,
    ''' blanks the three count labels and sets each chart bar's first value to 0 before redrawing.
    ''' </summary>
    Private Sub ledpcode_Click(sender As Object, e As EventArgs) Handles ledpcode.Click
        Me.ClearImportedData()
        Me.lblTrec.Text = ""
        Me.lblSrec.Text = ""
        Me.lblUrec.Text = ""
        With Me.ChartBar
            .Series(0).Points(0).Values(0) = 0
            .Series(0).Points(1).Values(0) = 0
            .Series(0).Points(2).Values(0) = 0
            .RefreshData()
        End With
    End Sub
    ''' <summary>
    ''' Resets only when records are shown. Val turns "125" into 125, so the reset runs, while
    ''' Val("") is 0, so later edits after a reset skip it.
    ''' </summary>
    Private Sub ddpDateFrom_TextChanged(sender As Object, e As EventArgs) Handles ddpDateFrom.TextChanged
        If Val(lblTrec.Text) > 0 Then
            Me.ClearImportedData()

            Me.lblTrec.Text = ""
            Me.lblSrec.Text = ""
            Me.lblUrec.Text = ""
            With Me.ChartBar
                .Series(0).Points(0).Values(0) = 0
                .Series(0).Points(1).Values(0) = 0
                .Series(0).Points(2).Values(0) = 0
                .RefreshData()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same guarded reset as the start date, applied to the end date.
    ''' </summary>
    Private Sub ddpDateTo_TextChanged(sender As Object, e As EventArgs) Handles ddpDateTo.TextChanged
        If Val(lblTrec.Text) > 0 Then
            Me.ClearImportedData()

            Me.lblTrec.Text = ""
            Me.lblSrec.Text = ""
            Me.lblUrec.Text = ""
            With Me.ChartBar
                .Series(0).Points(0).Values(0) = 0
                .Series(0).Points(1).Values(0) = 0
                .Series(0).Points(2).Values(0) = 0
                .RefreshData()
            End With
        End If
    End Sub
    ''' <summary>
    ''' On maximise, sends the menu form's logo and motto controls to the back so they do not show
    ''' above this form.
    ''' </summary>
    Private Sub frmexpdata_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If (Me.WindowState = FormWindowState.Maximized) Then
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
    End Sub

    Private Sub leucccategory_HandleCreated(sender As Object, e As EventArgs) Handles leucccategory.HandleCreated
        Try
            Dim sqlstr As String = ""
            Dim ErrMsg As String = ""
            With leucccategory
                ' Loading only while DataSource is Nothing stops a re-created handle from adding
                ' the two columns a second time.
                If .Properties.DataSource Is Nothing Then
                    sqlstr = objLookupMaster.getUcccategory(gstrSecur, 1, gstrClientCode)
                    ' The lookup binds to the DefaultView of the data loaded from the web service
                    ' with the SQL built above.
                    .Properties.DataSource = modFunctions.LoadDataSetFromWS(sqlstr, glngApplicationCode, connWS, gstrConnection(0), ErrMsg, gstrClientCode).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CCMComm.colUcccategoryCode_OLD, 20, HorzAlignment.Center))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CCMComm.colUcccategoryCode_NEW, 20, HorzAlignment.Center))
                    ' The list shows the old category code, while the selected value is the new
                    ' code.
                    .Properties.DisplayMember = CCMComm.colUcccategoryCode_OLD
                    .Properties.ValueMember = CCMComm.colUcccategoryCode_NEW
                    ' Hides the new-code column (index 1), so the dropdown shows only the old
                    ' code.
                    .Properties.Columns(1).Visible = False
                End If
            End With
        Catch ex As Exception
            HandleError(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' One handler serves five controls and acts only on F1. sender is Object, so sender.Name is
    ''' late-bound. The outer Select picks the control and the inner Select picks the topic from
    ''' strBatchID; Select Case runs only the first matching Case.
    ''' </summary>
    Private Sub leucccategory_KeyDown(sender As Object, e As KeyEventArgs) Handles ledpcode.KeyDown, ddpDateFrom.KeyDown, ddpDateTo.KeyDown, dtKRAappdt.KeyDown, leucccategory.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case ""
                        Select Case strBatchID
                            Case ""
                            ' Opens the help file in the application's startup folder at the topic
                            ' whose id is the last argument.
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case ""
                            Case ""
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                        End Select
                    Case ""
                        Select Case strBatchID
                            Case ""
                            Case ""
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case ""
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                        End Select
                    Case ""
                        Select Case strBatchID
                            Case ""
                            Case ""
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case ""
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                        End Select
                    Case ""
                        Select Case strBatchID
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                        End Select
                    Case ""
                        Select Case strBatchID
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                            Case "" : Help.ShowHelp(Me, Application.StartupPath + "/apexHelp.chm", HelpNavigator.TopicId, "")
                        End Select
                End Select
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes 1 or 0 into the Select cell of each row index from 0 to RowCount - 1. With no rows,
    ''' RowCount is 0 and the loop body never runs.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Try
            If Me.chkSelectAll.Checked = True Then
                Me.gintcheck = 1
                For i As Integer = 0 To grVwMain.RowCount - 1
                    grVwMain.SetRowCellValue(i, "Select", 1)
                Next

            Else
                Me.gintcheck = 0
                For i As Integer = 0 To grVwMain.RowCount - 1
                    grVwMain.SetRowCellValue(i, "Select", 0)
                Next
            End If
        Catch ex As Exception
            HandleError(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Checks that the client profile executable exists, and if not, shows the startup folder in a
    ''' message and returns. Otherwise it starts the executable with the given arguments and does
    ''' not wait for it to exit, so the caller carries on at once.
    ''' </summary>
    Private Sub DoShellCommand(ByVal commandArguments As String)

        If Not (File.Exists(gstrClientProfilePath)) Then
            Dim results As DialogResult = XtraMessageBox.Show("No client profile found in: " & Application.StartupPath, Text)
            Return
        End If
        Dim processx As New Process()
        processx.StartInfo.FileName = gstrClientProfilePath
        processx.StartInfo.Arguments = commandArguments
        Dim runnow = processx.Start()

    End Sub

    ''' <summary>
    ''' Works the same way as DoShellCommand, but for the GPS profile executable. Its missing-file
    ''' message names no folder.
    ''' </summary>
    Private Sub DoShellReadGpsCommand(ByVal commandArguments As String)

        If Not (File.Exists(gstrGpsProfilePath)) Then
            Dim results As DialogResult = XtraMessageBox.Show("No gps profile found in: ", Text)
            Return
        End If
        Dim processx As New Process()
        processx.StartInfo.FileName = gstrGpsProfilePath
        processx.StartInfo.Arguments = commandArguments
        Dim runnow = processx.Start()

    End Sub


End Class
