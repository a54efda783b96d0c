' Drives a brokerage-variation filter form whose lookups are filled on demand from the
' getBrokerageVariation query: mode 1 lists broker types, mode 2 lists broker codes for the chosen
' type and firm, and mode 3 lists products for the firm. Load disables every filter except the
' firm lookup, and validating a broker type then fills and enables the broker-code lookups.
' Closing is blocked until Escape's confirmation or the Exit confirmation sets a flag. Text
' comparison mode makes string tests such as the blank broker-type check case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmBrokVariation
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objcls As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until frmClose runs after the Escape prompt; FromClosing reads it to decide
    ''' whether a close may proceed.
    ''' </summary>
    Dim blnclose As Boolean
    Dim objclsmasterother As New TORVEDOR.clsMasterother
    ''' <summary>
    ''' Every close attempt is cancelled until Escape's close (blnclose) or the Exit button
    ''' (mbExitConfirmed) has been confirmed.
    ''' </summary>
    Private Sub FromClosing(Sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If blnclose = False AndAlso Not mbExitConfirmed Then
            e.Cancel = True
        Else
            ' Reached only for an allowed close, so the working-set adjustment runs once, as the
            ' form goes.
            SetWorkingSet()
        End If
    End Sub
    Public Sub SetWorkingSet()
        Try
            Dim oProc As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
            ' Reads the current limits and writes each one back one byte lower. Any failure is
            ' swallowed by the empty Catch, so the close goes ahead regardless.
            oProc.MaxWorkingSet = CType(CInt(oProc.MaxWorkingSet) - 1, IntPtr)
            oProc.MinWorkingSet = CType(CInt(oProc.MinWorkingSet) - 1, IntPtr)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmBrokVariation_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim key As New Object
            key = Keys.ControlKey
            Dim k As System.Windows.Forms.Keys
            k = e.KeyCode
            ' Only Escape is handled. The Yes/No prompt shows ApplicationName as its text, with
            ' the company-qualified name plus this form's caption as its title.
            If k = Keys.Escape Then
                Select Case XtraMessageBox.Show(ApplicationName, LoginInfo.AppName_Withcompanyname & Text, MessageBoxButtons.YesNo)
                    Case MsgBoxResult.Yes
                        ' Yes is the one path that closes. No, or dismissing the box, leaves the
                        ' form open.
                        frmClose()
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            Call LP_ErrorHandling(ex, Nothing)
        End Try
    End Sub
    Private Sub frmBrokVariation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Removes the window's own close button, so the form can close only through Escape or
            ' Exit.
            objcls.LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0
            CType(grVwClientList.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = False
            leldfirmname.Visible = True
            ' The Focus result is discarded; the call only places the cursor on the firm lookup,
            ' the one filter left enabled by Enbleyfalse.
            Dim b As Boolean = leldfirmname.Focus
            GC.Collect()
            With Repochkld
                ' The grid's check column stores 1 for checked and 0 for unchecked. A null cell
                ' also reads as 0 but is drawn grayed.
                .ValueChecked = 1D
                .ValueGrayed = 0D
                .ValueUnchecked = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
            End With
            ' Formatting Now as text and converting it back drops the time of day. For example, a
            ' load at 14:30 sets the field to 00:00 of the same day.
            dtxtbrokolddate.DateTime = Format(Now, "dd-MMM-yyyy")
            cmdsave.Enabled = False
            Enbleyfalse()
        Catch ex As Exception
            Call LP_ErrorHandling(ex, Me)
        End Try
    End Sub
    Private Sub leBrokType_Properties_EditValueChanged(sender As Object, e As EventArgs)
        Dim strbrok As String = ""
        Dim StrFirmName As String = ""
        Try
            With leBrokType
                ' Fills the list only the first time it is empty. Later edits reuse the loaded
                ' rows and column, so the column is never added twice.
                If .Properties.DataSource Is Nothing Then
                    ' Mode 1 passes no filters, so the broker types do not depend on the chosen
                    ' firm.
                    strbrok = objclsmasterother.getBrokerageVariation(MainProcess, 1, "", "", "", "", "", "", False, False, "", "", gstrClient)
                    .Properties.DataSource = clsFDT.funDeDup(strbrok, strType, strCode, arrSearchCols(0), StrFirmName, gstrClient).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Brok_Type", 20, "Brok. Type"))
                    .Properties.DisplayMember = "Brok_Type"
                    .Properties.ValueMember = "Brok_Type"
                End If
            End With
        Catch ex As Exception
            Call LP_ErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub leBrokType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try
            ' A blank or all-space type shows a prompt and moves focus back. Broker codes load
            ' only for a non-blank type.
            If leBrokType.Text.ToString.Trim = "" Then
                Select Case XtraMessageBox.Show("Pl. Select Broker Type First.", LoginInfo.AppName_Withcompanyname & Text, MessageBoxButtons.OK)
                    Case Else
                        Dim B As Boolean = leBrokType.Focus
                        Exit Sub
                End Select
            Else
                FillBrokcode()
                leBrokCode.Enabled = True
            End If
        Catch ex As Exception
            Call LP_ErrorHandling(ex, Me)
        End Try
    End Sub
    Private Sub FillBrokcode()
        Dim strbrok As String = ""
        Dim StrFirmName As String = ""
        ' Clearing both sources before querying means a failed query leaves both code lookups
        ' empty rather than showing codes from the previous broker type.
        leBrokCode.Properties.DataSource = Nothing
        leOldBrokCode.Properties.DataSource = Nothing
        Try
            ' Mode 2 filters by the typed broker type and the selected firm's EditValue.
            strbrok = objclsmasterother.getBrokerageVariation(MainProcess, 2, leBrokType.Text, "", leldfirmname.EditValue, "", "", "", False, False, "", "", gstrClient)
            With leBrokCode.Properties
                .DataSource = GetDataTable(strbrok, gstrClient).DefaultView
                ' Columns survive a refill, so the Broker Code column is added only on the first
                ' fill.
                If .Columns.Count = 0 Then
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(arrSearchCols(0), 30, "Broker Code"))
                End If
                .DisplayMember = arrSearchCols(0)
                .ValueMember = arrSearchCols(0)
                leBrokCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With

            With leOldBrokCode.Properties
                ' The same result string is passed to GetDataTable again, so each code lookup gets
                ' its own call instead of sharing the first lookup's view.
                .DataSource = GetDataTable(strbrok, gstrClient).DefaultView
                If .Columns.Count = 0 Then
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(arrSearchCols(0), 30, "Broker Code"))
                End If
                .DisplayMember = arrSearchCols(0)
                .ValueMember = arrSearchCols(0)
                leOldBrokCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            Call LP_ErrorHandling(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Empties every filter and the client grid but leaves each control's Enabled state as it is.
    ''' </summary>
    Private Sub cleardata()
        leldfirmname.EditValue = Nothing
        leExchange.EditValue = Nothing
        leBookType.EditValue = Nothing
        leBrokType.EditValue = Nothing
        leBrokCode.EditValue = Nothing
        lebranchcode.EditValue = Nothing
        ctxtFamilyCodeFrom.Text = ""
        ctxtFamilyCodeTo.Text = ""
        leOldBrokCode.EditValue = Nothing
        leProduct.EditValue = Nothing
        grConClientList.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Locks all dependent filters and their option checkboxes. The old-brokerage date is included,
    ''' so it keeps the value set at load.
    ''' </summary>
    Private Sub Enbleyfalse()
        leExchange.Enabled = False
        leBookType.Enabled = False
        leBrokType.Enabled = False
        leBrokCode.Enabled = False
        lebranchcode.Enabled = False
        ctxtFamilyCodeFrom.Enabled = False
        ctxtFamilyCodeTo.Enabled = False
        dtxtbrokolddate.Enabled = False
        leOldBrokCode.Enabled = False
        leProduct.Enabled = False
        nchkBranchSelection.Enabled = False
        nchkFamilyCode.Enabled = False
        nchkOldBrokCode.Enabled = False
        nchkProduct.Enabled = False
    End Sub

    Private Sub leProduct_Properties_VisibleChanged(sender As Object, e As EventArgs)
        Dim strbrok As String = ""
        Dim StrFirmName As String = ""
        Try
            ' Mode 3 depends only on the firm, and the list is re-queried on every visibility
            ' change.
            strbrok = objclsmasterother.getBrokerageVariation(MainProcess, 3, "", "", leldfirmname.EditValue, "", "", "", False, False, "", "", gstrClient)
            With leProduct.Properties
                .DataSource = clsFDT.funDeDup(strbrok, strType, strCode, arrSearchCols(0), StrFirmName, gstrClient).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                If leProduct.Properties.Columns.Count = 0 Then
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRODUCT", 20, "PRODUCT"))
                End If
                .DisplayMember = "PRODUCT"
                ' The lookup shows the PRODUCT name but returns PROCODE as its EditValue.
                .ValueMember = "PROCODE"
            End With

        Catch ex As Exception
            Call LP_ErrorHandling(ex, Me)
        End Try
    End Sub

End Class
