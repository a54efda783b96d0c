' Lists courier records for dispatch and writes the rows of the selected-courier grid to a
' timestamped CSV file. It sends that file on with FtpsendfileMoveWindows and can then mark the
' batch as dispatched through two stored procedures. Browse loads records through
' getallCourierDetails, Cancel returns the form to its idle state, and closing releases the form
' after a rights check and a confirmation. The handlers share mcScreenMode ("N" when idle, "Y"
' while the dispatch updates run) and moSelectedCourierTable. Option Compare Text makes the string
' tests below case-insensitive, so a Tag of "add" also matches "Add".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text
Imports System.IO

Partial Public Class frmFormTrackerDispatched

    Inherits DevExpress.XtraEditors.XtraForm
#Region " Windows Form Designer generated code "

    Dim moLdFormToolBar As LDToolBar

    Dim mdtRecordList As DataTable
    ''' <summary>
    ''' Its DefaultView is rebound to grConSelectedCourier on Cancel, and after a dispatch when only
    ''' one leading row had a cost number.
    ''' </summary>
    Private moSelectedCourierTable As DataTable

    Dim moLdCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Holds "N" after Cancel and at the end of a dispatch, and "Y" while the dispatch updates run;
    ''' it is sent as both P_FLAG and P_CHECKED.
    ''' </summary>
    Dim mcScreenMode As String

    Dim mbExitRequested As Boolean
    Dim mbCloseConfirmed As Boolean
    Dim c6617bb48a9fa9efd5f1d9825c6839f43 As Boolean

    Dim c7d7f901dd4ef5c50316f033e5144d928 As Integer
    ''' <summary>
    ''' Holds the full CSV path, which is ReptAppPath plus "\" plus the generated file name.
    ''' </summary>
    Dim mcDispatchFilePath As String
    Dim c5b60fb5785cc1ec642a977f1ad3298d3 As String
    ''' <summary>
    ''' Holds one CSV row, rebuilt for each grid row inside the write loop.
    ''' </summary>
    Dim mcFileLine As String
    Dim mbDisposeRequested As Boolean

#End Region

#Region "Form Variables"
    Private moMasterOther As TORVEDOR.clsMasterother

#End Region

    Private Sub grvwcourierDetails_CellValueChanged() Handles Me.ccba037e9dbc9c6663ba76c3da3835d59
        Try
            ' Any failure in cell validation goes to ExcepOpr with this form rather than escaping
            ' the event.
            mbGridCellValidate(grvwcourierDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            Call ExcepOpr(ex, Me)
        End Try
    End Sub


    Private Sub Form_Closing() Handles Me.c987335012d1b5af0fb7369fb67316f35

        Dim strAppName As String = CStr(p_XMLRead("AppName"))
        Dim strFrmName As String = CStr(p_XMLRead("FormName"))

        ' A user without rights for this form just returns here, with no message and no prompt.
        If Not (Login_checkForRightsForFormsAdd(strAppName, strFrmName)) Then Exit Sub

        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to close this window?", "Close - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            mbExitRequested = True
            mbDisposeRequested = True
            mbCloseConfirmed = True

            ' Re-enables the menu entries on frmMenu, including the one that opens this form, once
            ' the user confirms the close.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuFormtrackerfordispatch.Enabled = True
            End With

            ' Drops the references to helpers, tables and grid sources before Dispose and Close,
            ' so nothing stays bound to the released form.
            moLdCommonFunc = Nothing
            moLdFormToolBar = Nothing
            mdtRecordList = Nothing
            grConCourierDetails.DataSource = Nothing
            grConSelectedCourier.DataSource = Nothing
            grvwDate = Nothing
            System.GC.Collect()
            System.GC.SuppressFinalize(Me)
            Dispose(mbDisposeRequested)
            Close()
        End If
    End Sub

    Private Sub btncancel_ItemClick() Handles Me.CancelItemClicked
        Try

            mcScreenMode = "N"
            ' Clears the inputs and turns editing off, so the form is back in its idle browse
            ' state.
            moLdCommonFunc.LD_ClearControls(Me)
            lblBranchName.Text = ""
            moLdCommonFunc.LD_EnableChange(Me, False)
            ''***setting default values
            For Each m_item As Object In brmainmenu.Items
                ' Items tagged "Add" are disabled and every other toolbar item is enabled.
                If m_item.Tag = "Add" Then
                    m_item.Enabled = False
                Else
                    m_item.Enabled = True
                End If
            Next
            grConSelectedCourier.DataSource = moSelectedCourierTable.DefaultView
            c6617bb48a9fa9efd5f1d9825c6839f43 = True

            ' Reloads using the first row's Ops_fromdate from grvwDate, then calls createstring
            ' and focuses that row again.
            mbdatefield(grvwDate.GetRowCellValue(0, "Ops_fromdate"))
            createstring()
            grvwDate.FocusedRowHandle = 0


        Catch ex As Exception

            Call ExcepOpr(ex, Me)
        End Try
    End Sub
    Private Sub grvwSelectedCourier_Click() Handles Me.c6ed30d9fec5dca5b24b4ad16fcded7f1
        Dim strAppName As String = CStr(p_XMLRead("AppName"))
        Dim strFrmName As String = CStr(p_XMLRead("FormName"))

        ' The same rights check as on close guards the dispatch.
        If Not (Login_checkForRightsForFormsAdd(strAppName, strFrmName)) Then Exit Sub

        Try

            Dim icount As Integer = 0

            ' Counts the leading rows that have a CourCostCoNo and stops at the first blank one.
            ' With rows "A", "B", "", "C" the count is 2. A count of 1 later picks a rebind
            ' instead of a reload.
            For k As Integer = 0 To grvwSelectedCourier.RowCount - 1
                If grvwSelectedCourier.GetRowCellValue(k, "CourCostCoNo").ToString.Trim = "" Then
                    Exit For
                Else
                    icount = icount + 1
                End If
            Next
            Dim RowHandle As Integer = grvwSelectedCourier.FocusedRowHandle

            ' The focused row must carry a cost number; otherwise the user gets "No record have
            ' been checked" and nothing is written.
            If grvwSelectedCourier.GetRowCellValue(RowHandle, "CourCostCoNo").ToString.Trim <> "" Then
                Dim dTableforthis As New DataTable
                RowHandle = grvwSelectedCourier.FocusedRowHandle


                ' Flags the focused row with "Y", which becomes the first CSV column for that row.
                grvwSelectedCourier.SetRowCellValue(RowHandle, "CoSeledChec", "Y")

                Dim i As Integer
                Dim allstringchecked As String = 0

                ' After this loop, i is the index of the first blank row, or RowCount if none is
                ' blank. With three filled rows i ends at 3, so rows 0 to 2 are written.
                For i = 0 To grvwSelectedCourier.RowCount - 1
                    If grvwSelectedCourier.GetRowCellValue(i, "CourCostCoNo").ToString.Trim = "" Then
                        Exit For
                    End If

                    allstringchecked = grvwSelectedCourier.GetRowCellValue(i, "CourCostCoNo").ToString & ","


                Next
                ' The name is "FT4F", then a 14-digit timestamp to the second, then ".csv". Two
                ' dispatches within the same second get the same name.
                ltmstring = "FT4F" + Format(Now, "yyyyMMddHHmmss") + ".csv"
                mcDispatchFilePath = ReptAppPath & "\" & ltmstring

                If IO.File.Exists(mcDispatchFilePath) Then
                    Kill(mcDispatchFilePath)

                End If

                ' This value ends up as "FT4F" twice followed by the timestamp and ".csv", because
                ' ltmstring already starts with "FT4F".
                c5b60fb5785cc1ec642a977f1ad3298d3 = "FT4F" + ltmstring

                ' Encoding.Default writes in the system ANSI code page, and False replaces any
                ' existing content.
                Using NwStrmWrtr As StreamWriter = New StreamWriter(mcDispatchFilePath, False, System.Text.Encoding.Default)

                For j As Integer = 0 To (i - 1)
                    ' In mode "Y", each written row's CoPrintCount is first set to the stored
                    ' integer field minus one.
                    If mcScreenMode = "Y" Then
                        grvwSelectedCourier.SetRowCellValue(j, "CoPrintCount", c7d7f901dd4ef5c50316f033e5144d928 - 1)
                    End If

                    ' Joins 14 fields with commas and no quoting. Every field except
                    ' CouCouNameFull and CourCoCodeCoAddr1 is trimmed.
                    mcFileLine = ""
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CoSeledChec").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCostCoNo").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCoCode").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCouName").ToString.Trim + ","
                    mcFileLine = mcFileLine & grvwSelectedCourier.GetRowCellValue(j, "CouCouNameFull") + ","
                    mcFileLine = mcFileLine & grvwSelectedCourier.GetRowCellValue(j, "CourCoCodeCoAddr1") + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCoCoAddr2").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCoCoAddr3").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCoCity").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCoPinCode").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCoPhone").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CourCoState").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CoPrintCount").ToString.Trim + ","
                    mcFileLine = mcFileLine + grvwSelectedCourier.GetRowCellValue(j, "CoRemarks").ToString.Trim


                    NwStrmWrtr.WriteLine(mcFileLine)

                Next

                ' "FC1" is written as a trailer line after the data rows.
                NwStrmWrtr.WriteLine("FC1")
                NwStrmWrtr.Close()
                NwStrmWrtr.Dispose()
                End Using


                ' The file is handed over before the user picks a status, so it is sent even if
                ' they then choose No or Cancel.
                FtpsendfileMoveWindows(ReptAppPath, ltmstring)

                ' Yes updates the status, No returns at once with no reset, and Cancel resets the
                ' form and refills it through fillCourierDetails.
                Dim show As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to change the status to 'Dispatched'?", "Dispatched", MessageBoxButtons.YesNoCancel)

                If (show = DialogResult.Yes) Then
                    mcScreenMode = "Y"
                    ' Parameters go to LD_execute as "NAME=value" strings.
                    Dim querystr As System.Collections.ArrayList = New Collections.ArrayList
                    With querystr
                        .Add("P_ACTION=DISPATCH")
                        .Add("P_FLAG=" + mcScreenMode)
                        .Add("P_FILENAME=" + ltmstring)
                        .Add("P_COMPANYID=" + CoId)
                    End With
                    Dim errstr As String = CStr(LD_execute("ATS_FORMDISPATCH_UPDATE", querystr, gConnectionString, gDbProvider, gDbSchema(0), 1L))
                    ' The reply starts with a two-character code, where "00" means success,
                    ' followed by a message. For "00Updated" the box shows "Updated"; any other
                    ' code shows its text, resets the mode and stops.
                    If errstr.Substring(0, 2) <> "00" Then
                        XtraMessageBox.Show(Trim(errstr.Substring(2)), "Dispatch Status", MessageBoxButtons.OK)
                        mcScreenMode = "N"
                        Exit Sub
                    End If
                    XtraMessageBox.Show(Trim(errstr.Substring(2)), "Dispatch Status", MessageBoxButtons.OK)
                    querystr.Clear()

                    ' The second call records tracking for the focused row's cost number only,
                    ' with P_CHECKED set to "Y".
                    Dim querystr1 As System.Collections.ArrayList = New Collections.ArrayList
                    With querystr1
                        .Add("P_ACTION=TRACK")
                        .Add("P_CHECKED=" + mcScreenMode)
                        .Add("P_COURCOSTCONO=" + grvwSelectedCourier.GetRowCellValue(RowHandle, "CourCostCoNo").ToString.Trim)
                    End With
                    errstr = CStr(LD_execute("ATS_COURIERDETAIL_TRACK", querystr1, gConnectionString, gDbProvider, gDbSchema(0), 1L))
                    If errstr.Substring(0, 2) <> "00" Then
                        XtraMessageBox.Show(Trim(errstr.Substring(2)), "HIS FORMS", MessageBoxButtons.OK)
                        mcScreenMode = "N"
                        Exit Sub
                    End If
                    querystr1.Clear()

                    c6617bb48a9fa9efd5f1d9825c6839f43 = True
                    ' Refreshes from the first date row. It then rebinds the stored table when
                    ' icount was 1, and otherwise reloads details for the focused row's cost
                    ' number.
                    mbdatefield(CDate(grvwDate.GetRowCellValue(0, "Ops_fromdate")))
                    RowHandle = grvwSelectedCourier.FocusedRowHandle
                    If icount = 1 Then
                        grConSelectedCourier.DataSource = moSelectedCourierTable.DefaultView
                    Else
                        getallCourierDetails(CStr(grvwSelectedCourier.GetRowCellValue(RowHandle, "CourCostCoNo")))
                    End If
                    ' Puts the toolbar back in its "Add" state and clears the inputs, the same as
                    ' Cancel.
                    moLdFormToolBar.LD_EnableDisableToolBar(brmainmenu, "Add")
                    moLdCommonFunc.LD_ClearControls(Me)
                    lblBranchName.Text = ""
                    moLdCommonFunc.LD_EnableChange(Me, False)
                ElseIf (show = DialogResult.No) Then
                    Exit Sub
                ElseIf (show = DialogResult.Cancel) Then
                    mcScreenMode = "N"
                    moLdFormToolBar.LD_EnableDisableToolBar(brmainmenu, "Add")
                    moLdCommonFunc.LD_ClearControls(Me)
                    lblBranchName.Text = ""
                    moLdCommonFunc.LD_EnableChange(Me, False)
                    fillCourierDetails()
                End If
            Else

                XtraMessageBox.Show("No record have been checked", "Close - " + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Reached after the Yes and Cancel paths, so the mode is "N" again for the next
            ' dispatch.
            mcScreenMode = "N"


        Catch ex As Exception

            Call ExcepOpr(ex, Me)

        End Try
    End Sub

    Private Sub BbtnBrowse_Click() Handles Me.ToolbarBrowseClicked
        ' The browse dialog is created before Try so that Finally can always dispose it, including
        ' on the early Exit Sub.
        Dim _objFrmCom As New FrmCommonBrowse
        Try
            Dim strQuery As String
            ' Builds the browse query from the company id, the login user and the fixed arguments
            ' shown.
            strQuery = moMasterOther.getFormTrackerDispatched(ccCoId, 15, "", "", "", "", gLoginUser)
            With _objFrmCom
                .pcBrowFormCap = "HIS FORMS"
                .Width = Me.Width
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowQuery = strQuery
                .pcBrowseInputString = "LIKE"
                ' Opens the lookup modally with "LIKE" matching; its return string names the
                ' picked record.
                .ShowDialog(Me)
                ' An empty return means nothing was picked, so no details are loaded.
                If .pcBrowRetString = String.Empty Then Exit Sub

                getallCourierDetails(_objFrmCom.pcBrowRetString)

            End With
        Catch ex As Exception
            Call ExcepOpr(ex, Me)
        Finally
            _objFrmCom.Dispose()
        End Try
    End Sub

End Class
