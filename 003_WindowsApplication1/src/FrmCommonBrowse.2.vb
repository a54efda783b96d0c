' Option Compare Text makes every caption check in this file, including the Select Case blocks,
' ignore letter case. The form runs a caller-supplied query and shows the rows in a grid so the
' user can pick one. The caller sets the public fields before showing the form and reads the
' results back after it closes. On load the query result is bound to the grid, and columns are
' hidden, resized and summarised according to the caption. A double-click or Enter on a data row
' builds a return string from that row's cells, stores it with the row position, and closes the
' form. While the form is shown, the form named "frmMenu" is disabled, and it is enabled again on
' close.
Option Compare Text

Public Class FrmCommonBrowse
    Private components As System.ComponentModel.IContainer
    Friend WithEvents grconBrowse As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwBrowse As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents stccAgentMaster As DevExpress.XtraEditors.StyleController
    Public pcBrowseoption As String 'indicates whether the combobox selection of the combobox is passed in the form.
    Public pcBrowQuery As String
    ''' <summary>
    ''' Holds the picked value after a row is chosen. If the form closes any other way, the value
    ''' the caller left here is kept.
    ''' </summary>
    Public pcBrowRetString As String
    Public pcBrowRetStringifsc As String
    Public pcBrowRetStringBank As String
    Public pcBrowFormCap As String
    Public pcBrowseInputString As String
    ''' <summary>
    ''' A comma-separated list of column widths applied to columns in order. An empty string means
    ''' every column is sized to its best width instead.
    ''' </summary>
    Public pcColWidth As String
    ''' <summary>
    ''' Receives the binding manager's record position for the grid's data source at the moment of a
    ''' pick.
    ''' </summary>
    Public pnNetPosition As String
    ''' <summary>
    ''' When True, a pick joins several cells, chosen by caption. It is reset to False after every
    ''' pick.
    ''' </summary>
    Public mbmultivalue As Boolean

    Private Sub FrmCommonBrowse_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SetWorkingSet()
    End Sub

    ''' <summary>
    ''' KeyPreview is set on load, so Escape reaches the form even while the grid has focus.
    ''' </summary>
    Private Sub FrmCommonBrowse_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmBrowse_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The wait dialog is disposed on every exit: a Nothing result, the normal path, and the
        ' exception path.
        Dim WaitFrom As New DevExpress.Utils.WaitDialogForm("Please Wait", "Loading " & pcBrowFormCap)
        Try
            ' The form stays hidden until the grid is configured. If the query returns zero rows,
            ' the form is still shown, with an empty grid.
            Me.Visible = False
            Me.KeyPreview = True

            Dim lcErrorString As String
            Dim ldt_Browse As New DataTable
            Dim pnWidth As Integer
            Dim GridList As Integer
            Dim pnCol As Integer

            lcErrorString = ""
            pnWidth = 0

            ' A Nothing result closes the form before anything is bound, so no return field is
            ' touched.
            ldt_Browse = LD_DataTable(pcBrowQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorString)

            If ldt_Browse Is Nothing Then
                WaitFrom.Dispose()
                Me.Close()
                Exit Sub
            End If

            If ldt_Browse.Rows.Count > 0 Then
                grconBrowse.DataSource = ldt_Browse.DefaultView
                ' The auto-filter row has a negative handle. Both pick handlers ignore negative
                ' handles, so the user must move onto a data row before a pick counts.
                grvwBrowse.FocusedRowHandle = DevExpress.XtraGrid.GridControl.AutoFilterRowHandle

                ' This sums the column widths before best-fit runs. For example, columns of 200,
                ' 150 and 150 give 500, and the form width becomes 400.
                GridList = grvwBrowse.Columns.Select(Function(col) col.Width).Sum()
                'Adjust the Browse Width
                If Me.Text = "Browse : Client Master" Then
                    Me.Width = GridList - 100
                Else
                End If

                If Me.Text = "" Then
                    Me.Text = pcBrowFormCap
                End If

                ' The column indexes assume the query returns at least 10 columns for the Branch
                ' caption and 4 for HOBR. Fewer columns throw, and the catch block closes the
                ' form. The hidden columns are still read when a row is picked.
                If pcBrowFormCap = "Browse : Client Details Modification Branch" Then
                    grvwBrowse.Columns(0).Visible = False
                    grvwBrowse.Columns(1).Visible = False
                    grvwBrowse.Columns(2).Visible = False
                    grvwBrowse.Columns(9).Visible = False
                ElseIf pcBrowFormCap = "Browse : Client Details Modification HOBR" Then
                    grvwBrowse.Columns(0).Visible = False
                    grvwBrowse.Columns(1).Visible = False
                    grvwBrowse.Columns(2).Visible = False
                    grvwBrowse.Columns(3).Visible = False
                End If

                ' This tests the caption as set at design time or by the step above, not
                ' necessarily pcBrowFormCap, which is applied a few lines later.
                If Text = "Browse : CDSL Company Master Details" OrElse Text = "Browse : Master POA Assignment" OrElse Text = "Setup Accounts" Then
                    Me.Width = GridList - 100
                End If

                SetGridFeatures(grvwBrowse)

                If grvwBrowse.Columns.Count > 0 Then
                    ' Adds a count summary on the first column labelled "Records". The second
                    ' column's count is shown as the bare number.
                    grvwBrowse.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwBrowse.Columns(0).SummaryItem.DisplayFormat = "Records"
                End If

                If grvwBrowse.Columns.Count > 1 Then
                    grvwBrowse.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwBrowse.Columns(1).SummaryItem.DisplayFormat = "{0}"
                End If
                ' The caption is overwritten here unconditionally. The width checks above
                ' therefore ran against the earlier caption.
                Me.Text = pcBrowFormCap
                If pcColWidth = String.Empty Then
                    For pnCol = 0 To grvwBrowse.Columns.Count - 1
                        grvwBrowse.Columns(pnCol).Width = grvwBrowse.CalcColumnBestWidth(grvwBrowse.Columns(pnCol))
                    Next
                Else
                    ' Auto width is turned off so the explicit widths are not rescaled to fit the
                    ' view.
                    grvwBrowse.OptionsView.ColumnAutoWidth = False
                    ' For "80,120,60", columns 0 to 2 get widths 80, 120 and 60 and a smaller
                    ' Tahoma font, and later columns are left as they are. More entries than
                    ' columns, or a non-numeric entry, throws and closes the form.
                    Dim width As String() = pcColWidth.Split(","c)
                    Dim z As Integer
                    For z = 0 To width.Count - 1
                        grvwBrowse.Columns(z).Width = Convert.ToInt32(width(z))
                        grvwBrowse.Columns(z).AppearanceCell.Font = New Font("Tahoma", 7.8!, FontStyle.Regular)
                    Next
                End If
            End If
            WaitFrom.Dispose()
            SetWorkingSet()
            Me.Visible = True
        Catch ex As Exception
            ' On any failure the form closes first and the error is then passed to
            ' CatchOperations.
            WaitFrom.Dispose()
            Me.Close()
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grvwBrowse_DoubleClick(sender As Object, e As EventArgs) Handles grvwBrowse.DoubleClick
        ' Negative handles, such as the auto-filter row, are ignored, so the form stays open.
        If grvwBrowse.FocusedRowHandle < 0 Then
        Else
            Try
                Dim pcRetArray() As String
                Dim pcString As String
                Dim pcStringifsc As String
                Dim pcBankname As String

                pcRetArray = Split(pcBrowRetString, " ")
                pcString = ""
                pcStringifsc = ""
                pcBankname = ""

                ' The default result is the text of column 0 in the focused row.
                pcString = pcString & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))
                If mbmultivalue = True Then
                    ' Captions pick the layout. For example, "Prefix Number Master" with cells A,
                    ' B, C, D gives "A,B,C,D". The Branch caption joins columns 0, 1, 2, 8 and 7
                    ' with "~" in that order. "Browse:MICR Code" returns column 0 and puts column
                    ' 2 and column 1 into the two extra return fields. Any other caption gives
                    ' "col0,col1".
                    Select Case pcBrowFormCap
                        Case "NBFC POA Slip Book", "Custodian Master", "Pledgee Master", "Ctcl Ip And Branch Master", "Browse :Debbared Entity Master"
                            pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                        Case "Browse : Client Details Modification Branch"
                            pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(8)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(7))
                        Case "Browse : Client Details Modification HOBR"
                            pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                        Case "Prefix Number Master"
                            pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(3))
                        Case "Browse:MICR Code"
                            pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))
                            pcStringifsc = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                            pcBankname = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))
                        Case Else
                            pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))
                    End Select

                End If

                ' Clearing the flag means a reused instance returns a single value unless the
                ' caller sets it again.
                mbmultivalue = False
                pcBrowRetString = pcString
                pcBrowRetStringifsc = pcStringifsc
                pcBrowRetStringBank = pcBankname
                pnNetPosition = Me.BindingContext(grvwBrowse.GridControl.DataSource() _
                                , grvwBrowse.GridControl.DataMember).Position

                ' Closing raises FormClosed, which re-enables the menu form.
                Me.Close()
            Catch ex As Exception
                CatchOperations(ex, Me)
                Me.Close()
            End Try
        End If
    End Sub
    Private Sub FrmBrowse_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Enter repeats the double-click logic exactly, so any change to the return format must be
    ''' made in both handlers.
    ''' </summary>
    Private Sub grvwBrowse_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwBrowse.KeyDown
        If grvwBrowse.FocusedRowHandle < 0 Then
        Else
            Try
                If e.KeyCode = Keys.Enter Then
                    Dim pcRetArray() As String
                    Dim pcString As String
                    Dim pcStringifsc As String
                    Dim pcBankname As String

                    pcRetArray = Split(pcBrowRetString, " ")
                    pcString = ""
                    pcStringifsc = ""
                    pcBankname = ""

                    pcString = pcString & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))
                    If mbmultivalue = True Then
                        Select Case pcBrowFormCap
                            Case "NBFC POA Slip Book", "Custodian Master", "Pledgee Master", "Ctcl Ip And Branch Master", "Browse :Debbared Entity Master"
                                pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                            Case "Browse : Client Details Modification Branch"
                                pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(8)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(7))
                            Case "Browse : Client Details Modification HOBR"
                                pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "~" & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                            Case "Prefix Number Master"
                                pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(3))
                            Case "Browse:MICR Code"
                                pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))
                                pcStringifsc = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                                pcBankname = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))
                            Case Else
                                pcString = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & "," & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))
                        End Select

                    End If
                    mbmultivalue = False
                    pcBrowRetString = pcString
                    pcBrowRetStringifsc = pcStringifsc
                    pcBrowRetStringBank = pcBankname
                    pnNetPosition = Me.BindingContext(grvwBrowse.GridControl.DataSource() _
                                    , grvwBrowse.GridControl.DataMember).Position
                    Me.Close()
                End If
            Catch ex As Exception
                CatchOperations(ex, Me)
                Me.Close()
            End Try
        End If
    End Sub
    Private Sub FrmCommonBrowse_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The menu form stays disabled for as long as this form is visible.
        EnableDisable_Parent(False)

    End Sub

    Private Sub FrmCommonBrowse_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        EnableDisable_Parent(True)
    End Sub
    ''' <summary>
    ''' Both Shown and FormClosed route through here, so the menu is enabled and disabled in pairs
    ''' around the form's lifetime.
    ''' </summary>
    Private Sub EnableDisable_Parent(ByVal pbEnable As Boolean)
        ' A form named "frmMenu" must be open. Otherwise fFrm is Nothing and the next line throws.
        Dim fFrm As Form = My.Application.OpenForms("frmMenu")

        fFrm.Enabled = pbEnable
    End Sub
End Class
