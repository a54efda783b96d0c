' Finishes an import run after its worker thread ends. It stops the thread, hides the loading
' indicator, re-enables the toolbar and shows the result string MsgAns to the user. MsgAns starts
' with a two-character status prefix, followed by "!~"-separated fields holding the total count,
' the success count and, for some import types, an error-log file name. On a success prefix the
' grid is bound to ds.Tables(0) and the counter labels and three-point bar chart are filled; for
' many ImpType values the counts are then recounted from the remark2 column. Option Compare Text
' makes every string comparison and InStr here case-insensitive, including the ImpType and prefix
' tests.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Logo
Imports System.IO
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub threadcomplete()

        ' T1 must not be Nothing here, because Abort is called on it before the reference is
        ' cleared.
        T1.Abort()
        Dim Msgfileew As String = ""
        T1 = Nothing
        picedit.Visible = False
        lblLoading.Visible = False
        Dim xx As String
        ' xx is the prefix that marks success; for the LD program the petty cash, VCR and cash
        ' voucher imports expect the GetName("4") prefix instead.
        xx = DPUserControl.GetName("2")
        If xProgNo = "LD" Then
            If ImpType = "Import Petty Cash" Or ImpType = "Import VCR" Or ImpType = "Import Cash Voucher" Then
                xx = DPUserControl.GetName("4")
            Else
                xx = DPUserControl.GetName("2")
            End If
        End If

        Dim Pos As Integer
        Dim USrecno As Integer
        Dim Pos1 As Integer

        ' Each named bar item is re-enabled except BarListItem1, which keeps its state; items
        ' whose name is blank are skipped.
        For Each item As Object In BarManagerImpdata.Items
            If Not item.Name.Trim = "" Then
                If Not item.Name = "BarListItem1" Then
                    item.Enabled = True

                End If

            End If
        Next

        ' Example: for a message whose first two characters are the prefix, the third is one more
        ' character, and the rest is "Done!~10!~8", Pos is 8 and Mid(MsgAns, 4, 4) displays
        ' "Done".
        If UCase(Mid(MsgAns, 1, 2)) = xx Then
            ' The search starts at position 4 so that the prefix and the character after it are
            ' skipped.
            Pos = InStr(4, MsgAns, "!~")
            If InStr(MsgAns, "!~") > 0 Then
                Dim MsgAns1 As DialogResult = XtraMessageBox.Show(Me, Trim(Mid(MsgAns, 4, Pos - 4)), H1 & Text)
            Else
                ' With no separator, the message is shown with every GetName("2") occurrence
                ' removed; a GRN POC import shows nothing at this point.
                If Not ImpType = "Import GRN POC" Then

                    Dim MsgAns1 As DialogResult = XtraMessageBox.Show(Me, MsgAns.ToString.Replace(DPUserControl.GetName("2"), ""), H1 & Text)
                End If

            End If
        Else
            ' Any other prefix is treated as a failure, and the whole trimmed message is shown as
            ' it came.
            Dim MsgAns1 As DialogResult = XtraMessageBox.Show(Me, Trim(MsgAns), H1 & Text)
        End If

        ' This tests xx, so LD imports that use the GetName("4") prefix also rebind the grid.
        If UCase(Mid(MsgAns, 1, 2)) = xx Then
            ' For these types the grid is unbound and its columns cleared before rebinding, so the
            ' columns come from the new table and not from an earlier bind.
            If ImpType = "Import Account" Or ImpType = "Import Ledger" Or ImpType = "Import Opening Balance" Or ImpType = "SELECT * FROM temp_err_report_Log  " Or ImpType = "Import Item" Or ImpType = "Import KRA" Or ImpType = "Import Petty Cash" Or ImpType = "Import VCR" Or ImpType = "Import GRN POC" Then
                grConMain.DataSource = Nothing
                grConMain.DataSource = Nothing
                grVwMain.Columns.Clear()
            End If

            ' On the success path ds must already hold at least one table, filled by the worker.
            grConMain.DataSource = ds.Tables(0)
        End If

        grVwMain.OptionsBehavior.Editable = False
        grVwMain.OptionsView.ShowGroupPanel = False
        grVwMain.BestFitColumns()
        gcf.settxtnumeric(grVwMain)
        ' VCR Account results become editable with checkbox row selection, so the user can tick
        ' rows after the import.
        If ImpType = "Import VCR Account" Then
            Dim dtm As New DataTable
            dtm = ds.Tables(0)
            grVwMain.OptionsSelection.MultiSelect = True
            grVwMain.OptionsSelection.MultiSelectMode = True
            grVwMain.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            grVwMain.OptionsBehavior.Editable = True


        End If


        ' A failure prefix blanks the four count labels and skips the chart update.
        If UCase(Mid(MsgAns, 1, 2)) <> xx Then
            lblTSRec.Text = ""
            lblTUSRec.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""
        Else

            If chkCheck.Checked = True Then

                ' With chkCheck ticked the message carries the total and then the success count.
                ' For "...Done!~10!~8", Pos is 8 and Val("10!~8") gives 10, because Val stops at
                ' the first non-digit; Pos1 is then 12 and Mid from 14 gives 8.
                Pos = InStr(4, MsgAns, "!~")
                TRec = Val(Mid(MsgAns, Pos + 2))
                Pos1 = InStr(Pos + 1, MsgAns, "!~")
                USrecno = Val(Mid(MsgAns, Pos1 + 2))
                lblTRec.Text = Trim(TRec)
            Else
                ' Unticked, only the success count is read, and TRec keeps whatever value it
                ' already held.
                Pos = InStr(4, MsgAns, "!~")
                USrecno = Val(Mid(MsgAns, Pos + 2))

            End If
            ''''''---- exception log and corrected file
            If (ImpType = "Import Vendors") And Not (USrecno = 99) Then
                ' The text from the second separator onward, trimmed, is taken as the name of the
                ' error-log file.
                Pos1 = InStr(Pos + 1, MsgAns, "!~")
                Msgfileew = MsgAns.ToString.Substring(Pos1).ToString.Trim
                Dim File1 As String = ""
                Dim tomail As String = ""
                Dim throughandrec As Boolean = False
                ' The server-side path is GC_Dir without a trailing slash, then the business unit
                ' name and a slash, then the log name.
                File1 = Trim(GC_Dir).TrimEnd("/") & "/" & gcf.buName.Trim & "/"
                Dim fdload As OpenFileDialog
                ' The dialog belongs to frmMenu, so the chosen path is read back from
                ' frmMenu.Cmdlg; a cancelled dialog blanks FileName.
                fdload = frmMenu.Cmdlg
                fdload.Title = ImpType

                fdload.InitialDirectory = gcf.My_Base_Path
                fdload.FileName = Msgfileew
                fdload.CheckFileExists = False
                fdload.CheckPathExists = True

                If fdload.ShowDialog() <> DialogResult.OK Then fdload.FileName = ""
                fdload = Nothing

                ' Leaving here also skips the labels, chart and ResetControls below.
                If (frmMenu.Cmdlg.FileName = "") Then
                    Exit Sub
                Else
                    filename = frmMenu.Cmdlg.SafeFileName
                    outputfileNameToMove = File1 & Msgfileew
                    FileLOut = frmMenu.Cmdlg.FileName
                    If filename = "" Then Exit Sub
                    ' Dir is compared on both paths, and the file is only moved through
                    ' gcf.MoveFiles when the two results differ.
                    If Dir(outputfileNameToMove) <> Dir(FileLOut) Then
                        Dim fil As FileInfo = New FileInfo(CType(FileLOut, String))
                        Dim combine As Boolean = gcf.MoveFiles(fil.Directory.FullName, fil.Name)
                        Dim optn As Boolean = gcf.File_Exists_ftp(outputfileNameToMove)

                    End If

                    XtraMessageBox.Show(Me, "Error Log saved in " + Msgfileew + " at " + FileLOut, H1 & Text)
                End If
            End If

            ' For this import type a log is only handled when the success count is positive; its
            ' name is parsed the same way as for vendors.
            If (ImpType = "Import SAAS_Code_Def Modified") And USrecno > 0 Then

                Dim File1 As String = ""
                Dim Msgfilename As String = ""
                Dim throughandrec As Boolean = False
                Pos1 = InStr(Pos + 1, MsgAns, "!~")
                Msgfilename = MsgAns.ToString.Substring(Pos1).ToString.Trim


                File1 = Trim(GC_Dir).TrimEnd("/") & "/" & gcf.buName.Trim & ""


                ' The "Request" option lets the user pick where the log goes. Any other option
                ' writes it through get_Dataset_SQL_DB from the temp_err_report_Log table under
                ' the parsed name.
                If cboUIDOption.Text.Trim = "Request" Then


                    With frmMenu
                        .Cmdlg.Title = "Save Error Log"

                        .Cmdlg.InitialDirectory = gcf.My_Base_Path
                        .Cmdlg.FileName = Msgfilename
                        .Cmdlg.CheckFileExists = False
                        .Cmdlg.CheckPathExists = True

                        Dim dlgResult As DialogResult = .Cmdlg.ShowDialog()
                        If dlgResult <> DialogResult.OK Then .Cmdlg.FileName = ""
                    End With

                    If (frmMenu.Cmdlg.FileName = "") Then

                        Exit Sub
                    Else

                        filename = frmMenu.Cmdlg.SafeFileName
                        outputfileNameToMove = File1 & Msgfilename

                        FileLOut = frmMenu.Cmdlg.FileName
                        If filename = "" Then Exit Sub
                        throughandrec = False
                        If Dir(outputfileNameToMove) <> Dir(FileLOut) Then
                            Dim fil As FileInfo = New FileInfo(CType(FileLOut, String))
                            gcf.MoveFiles(fil.Directory.FullName, fil.Name)
                            throughandrec = True
                            Dim optn As Boolean = gcf.File_Exists_ftp(outputfileNameToMove)

                        End If

                        Dim MsgAns1 As DialogResult = XtraMessageBox.Show(Me, "Error Log saved in " + Msgfilename + " at " + FileLOut, H1 & Text)

                    End If

                Else
                    Dim dscomplete As DataSet = get_Dataset_SQL_DB("SELECT * FROM temp_err_report_Log  ", Msgfilename)

                    Dim MsgAns1 As DialogResult = XtraMessageBox.Show(Me, "Error Log saved in " & Msgfilename & ". Please do not open the file!")

                End If

            End If
            ' Success is USrecno and failed is the remainder: with TRec 10 and USrecno 8 the
            ' labels read 8 and 2.
            lblTSRecno.Text = Trim(USrecno)
            lblTUSRecno.Text = Trim(TRec - USrecno)

            ' GRN POC shows every record as successful here; its labels are recomputed again
            ' further down.
            If ImpType = "Import GRN POC" Then
                lblTSRecno.Text = TRec
                lblTUSRecno.Text = "0"
            End If

            ChartBar.Visible = True

            ' Point 0 gets TRec, and points 1 and 2 get the success and failed labels. The KRA
            ' block below rewrites all three points from the labels as total, success and failed.
            ChartBar.Series(0).Points(0).Values(0) = TRec
            ChartBar.Series(0).Points(1).Values(0) = CDbl(lblTSRecno.Text)
            ChartBar.Series(0).Points(2).Values(0) = CDbl(lblTUSRecno.Text)
            ChartBar.RefreshData()
        End If

        If ImpType = "Import Account" Or ImpType = "Import VCR Account" Then
            ' For these account options the counts come from the result table, matching exact
            ' remark2 texts. DataTable.Select compares case-insensitively by default, and the
            ' doubled apostrophe escapes the quote inside the filter.
            If (leexchange.EditValue = "Account Creation" Or leexchange.EditValue = "Account Updation" Or leexchange.EditValue = "Account Creation and Updation" Or leexchange.EditValue.Trim = "Account Creation (Area)" Or leexchange.EditValue.Trim = "Account Creation (TaxGroup)" Or leexchange.EditValue.Trim = "Account Creation (Territory)" Or leexchange.EditValue.Trim = "Account updation with phone no" Or leexchange.EditValue.Trim = "Account updation with Email") And ImpType = "Import Account" Then
                Dim dtb As New DataTable
                dtb = ds.Tables(0)
                lblTrecno.Text = dtb.Rows.Count
                If leexchange.EditValue = "Account Creation" Then
                    lblTSRecno.Text = dtb.Select(" remark2 = 'New Account Created' ").Count
                    lblTUSRecno.Text = dtb.Select(" remark2 = 'Account already exist' ").Count
                ElseIf leexchange.EditValue = "Account Updation" Then
                    lblTSRecno.Text = dtb.Select(" remark2 = 'Account Updated' ").Count
                    lblTUSRecno.Text = dtb.Select(" remark2 = 'Account doesn''t exist - Kindly Create Account' ").Count
                ElseIf leexchange.EditValue = "Account Creation and Updation" Then
                    lblTSRecno.Text = dtb.Select(" remark2 = 'New Account Created/Account Updated' ").Count
                    lblTUSRecno.Text = dtb.Select(" remark2 = 'Account Updation Failed/Account Creation Failed/Mandatory field not Present' ").Count
                ElseIf (leexchange.EditValue.Trim = "Account Creation (Territory)" Or leexchange.EditValue.Trim = "Account updation with phone no" Or leexchange.EditValue.Trim = "Account Creation (TaxGroup)" Or leexchange.EditValue.Trim = "Account Creation (Area)" Or leexchange.EditValue.Trim = "Account updation with Email") Then

                    ' These options take the total from TRec and the failed count from TRec minus
                    ' USrecno; the success label keeps the value set earlier.
                    lblTrecno.Text = TRec
                    lblTUSRecno.Text = Trim(TRec - USrecno)
                    lblTSRec.Text = "Mobile already exists"
                    lblTUSRec.Text = "E-mail already exists"
                End If
                ' The two captions are set to these fixed texts whichever option ran.
                lblTSRec.Text = "Mobile already exists"
                lblTUSRec.Text = "E-mail already exists"
            ElseIf ImpType = "Import Petty Cash" Then
                Dim dtb As New DataTable
                dtb = ds.Tables(0)
                lblTrecno.Text = dtb.Rows.Count
                lblTSRecno.Text = dtb.Select(" remark2 = 'Imported' ").Count
                lblTUSRecno.Text = dtb.Select(" remark2 = 'Not Imported' ").Count
                lblTSRec.Text = "Mobile already exists"
                lblTUSRec.Text = "E-mail already exists"
            Else
                ' Other account cases show USrecno as the total and zero failures; the VCR Account
                ' block further down overwrites these values.
                lblTrecno.Text = USrecno
                lblTUSRecno.Text = 0
                lblTSRec.Text = "Mobile already exists"
                lblTUSRec.Text = "E-mail already exists"
            End If
        End If

        ' Rows whose remark2 is neither "Imported" nor "Not Imported" fall into neither count, so
        ' the two can add up to less than the total.
        If (ImpType = "Import Petty Cash") Then
            Dim dtb As New DataTable
            dtb.Clear()
            dtb = ds.Tables(0)
            lblTrecno.Text = dtb.Rows.Count
            lblTSRecno.Text = dtb.Select(" remark2 = 'Imported' ").Count
            lblTUSRecno.Text = dtb.Select(" remark2 = 'Not Imported' ").Count
            lblTSRec.Text = "Mobile already exists"
            lblTUSRec.Text = "E-mail already exists"

        End If
        ' Success is derived back from failed: with TRec 10 and USrecno 8, failed is 2 and success
        ' is 10 - 2 = 8. This overrides the values set earlier.
        If (ImpType = "Import GRN POC") Then
            lblTrecno.Text = TRec
            lblTUSRecno.Text = Trim(TRec - USrecno)
            lblTSRecno.Text = Trim(TRec - CDbl(lblTUSRecno.Text))

        End If

        ' The KRA types test the GetName("2") prefix directly, not xx.
        If ImpType = "Import KRA Target" Or ImpType = "Import KRA Achievement" Or ImpType = "Import KRA" Then
            If UCase(Mid(MsgAns, 1, 2)) = DPUserControl.GetName("2") Then
                ' In Summary mode USrecno is treated as the failed count, the reverse of the
                ' default split. Otherwise the message is split on "$", and parts 3 and 4
                ' (zero-based) supply failed and success, so the message needs at least five
                ' parts.
                If cbokraoption.Text = "Summary" Then
                    lblTrecno.Text = TRec
                    lblTUSRecno.Text = Trim(USrecno)
                    lblTSRecno.Text = Trim(TRec - USrecno)
                Else
                    Dim strParts() As String = MsgAns.ToString.Split("$"c)
                    lblTrecno.Text = USrecno
                    lblTUSRecno.Text = strParts(3)
                    lblTSRecno.Text = strParts(4)
                End If
                ' The chart is redrawn from the KRA labels, so it matches them rather than the
                ' earlier values.
                ChartBar.Series(0).Points(0).Values(0) = CDbl(lblTrecno.Text)
                ChartBar.Series(0).Points(1).Values(0) = CDbl(lblTSRecno.Text)
                ChartBar.Series(0).Points(2).Values(0) = CDbl(lblTUSRecno.Text)
                ChartBar.RefreshData()
            End If
        End If

        ' The total is the row count. For VCR and Item the last two assignments win, so success
        ' counts rows with non-empty remark2; VCR Account gives the same split.
        If (ImpType = "Import VCR" Or ImpType = "Import Item" Or ImpType = "Import VCR Account") Then


            Dim dtb As New DataTable
            dtb = ds.Tables(0)
            lblTrecno.Text = dtb.Rows.Count
            If ImpType = "Import VCR Account" Then
                lblTSRecno.Text = dtb.Select(" remark2 <> '' ").Count
                lblTUSRecno.Text = dtb.Select(" remark2 = '' ").Count
            Else
                lblTSRecno.Text = dtb.Select(" remark2 = ''").Count
                lblTUSRecno.Text = dtb.Select(" remark2 <> '' ").Count
                lblTSRecno.Text = dtb.Select(" remark2 <> '' ").Count
                lblTUSRecno.Text = dtb.Select(" remark2 = '' ").Count
            End If
            lblTSRec.Text = "Mobile already exists"
            lblTUSRec.Text = "E-mail already exists"
        End If

        ' ResetControls is only reached when none of the save-dialog branches exited early.
        ResetControls()

    End Sub
End Class
