' Looks up a client from a search dialog and fills the inward or outward tab with that client's
' record, its document flags and its images; it also sends email on request. CmdAction_Click runs
' on the form's action event. It gets the search query from getinwardData, shows frmCommonSearch,
' and passes the first column of the picked row to the inward or outward display routine for the
' current tab. DisplayClientRecords uses the fields pbBindData, pcSelStatus and pnMaxDisplayPics
' to decide whether to run and which set of controls to fill. Option Compare Text makes every =
' comparison of strings here case-insensitive.
Option Compare Text

Imports System
Imports System.Data
Imports TORVEDOR
Imports System.Net.Mail
Imports CCMService
Imports CCMService.Common.CDO
Imports CCMService.Common
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Selected status; when it is empty, DisplayClientRecords returns at once, and it is compared
    ''' with the cancel value to mark a record cancelled.
    ''' </summary>
    Dim pcSelStatus As String
    ''' <summary>
    ''' While this is True, DisplayClientRecords does nothing, so controls can be loaded without
    ''' re-running the lookup.
    ''' </summary>
    Private pbBindData As Boolean
    ''' <summary>
    ''' A value of 1 fills the inward controls; any other value fills the outward controls.
    ''' </summary>
    Private pnMaxDisplayPics As Integer
    Private pnMaxCorrectDisplayPics As Integer
    ''' <summary>
    ''' Holds the cancel value when a record is marked cancelled; otherwise it holds the Formcode of
    ''' an outward record.
    ''' </summary>
    Private pcResiStampOption As String
    Dim pcImagesFilename As String
    Private pcInClientName As String
    ''' <summary>
    ''' True whenever the account status is anything other than "A", including an empty status.
    ''' </summary>
    Private pbEmailOnAcCross As Boolean
    Private pobjMasterClientsetting As clsMasterClientsetting


    ''' <summary>
    ''' Tabs 0 and 3 have no client search, so the handler stops before any query is built.
    ''' </summary>
    Private Sub CmdAction_Click() Handles Me.ActionClick
        Try
            GC.Collect()


            If TabMain.SelectedTabPageIndex = 0 Or TabMain.SelectedTabPageIndex = 3 Then
                Exit Sub
            End If
            Dim foaction As New frmCommonSearch
            Dim pcReturnstring As String = ""
            Dim pcReturnarray() As String
            Dim pcClientcode As String = ""
            ' Request code 9 returns the SQL that the search dialog will run.
            pcClientcode = pobjMasterClientsetting.getinwardData(SharedVariables.LITP_cdb_mnth, 9, pnMaxCorrectDisplayPics, SharedVariables.LITP_com_cd, 1, SharedVariables.GetCurrentSession("", ""), "", "", "", "", "", SharedVariables.LITP_Db_Con_Type)

            ' For this connection type the query comes back encrypted; it is decrypted and only
            ' its first element is kept as the SQL.
            If SharedVariables.LITP_Db_Con_Type = "OWS" Then
                pcClientcode = CommonCryptoEngine.DecryptSql(pcClientcode, "2")
                Dim afDecList() As String = Split(pcClientcode, "")
                pcClientcode = afDecList(0) & ""
            End If
            With foaction
                ' Clears the shared search SQL so that a query from an earlier search is not
                ' carried into this dialog.
                SharedVariables.CIInwardSearchSQL = ""
                .pcSearchFormCap = "Search Client"
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "Client,Name"
                .SearchSQL = pcClientcode
                Dim pc As String = .ctxtSreachText.Text.ToUpper
                .grvwSearch.OptionsView.ColumnAutoWidth = False
                .grvwSearch.BestFitColumns()

                .ShowDialog(Me)

                ' A blank or all-space result means no row was picked, so no display is changed.
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                ' The returned row is split on the column delimiter, and element 0, the client
                ' key, drives both the display and the image lookup.
                pcReturnarray = Split(foaction.pcSearchRetString, SharedVariables.cCOL_DELIM)
                If TabMain.SelectedTabPageIndex = 1 Then
                    DisplayInwardRecords(pcReturnarray(0).ToString)
                ElseIf TabMain.SelectedTabPageIndex = 2 Then
                    DisplayOutwardRecords(pcReturnarray(0).ToString)
                End If
                ' Moves the display navigator to the row position chosen in the dialog, keeping
                ' the navigator in step with the pick.
                DnFillDisplayIn.Position = foaction.pnNetPosition
            End With
            BuildSearchImagedata(pcReturnarray(0).ToString())
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills client details from request code 10. Only the first returned row is used. When no row
    ''' is found, a message may be shown or a cancel status applied instead.
    ''' </summary>
    Private Sub DisplayClientRecords(ByVal pacSearchType As String, ByVal pacResultString As String)
        Try
            If pbBindData = True Then Exit Sub

            Dim pcReturnstring As String = ""
            Dim dt As New DataTable
            Dim ocountounter As Integer
            If pcSelStatus = "" Then
                Exit Sub
            End If
            Dim pcClientcode As String = ""
            If pacSearchType = "" Then
                pcClientcode = pobjMasterClientsetting.getinwardData(SharedVariables.LITP_cdb_mnth, 10, pacResultString, SharedVariables.LITP_comp_shname(16), pacResultString, "", "", "", "", "", "", SharedVariables.LITP_Db_Con_Type)
            End If

            ' A Nothing table ends the method without clearing any fields already shown.
            dt = SharedVariables.FillRecordsToTables(pcClientcode, SharedVariables.LITP_Db_Con_Type)
            If dt Is Nothing Then
                Exit Sub
            End If
            If dt.Rows.Count > 0 Then
                If pnMaxDisplayPics = 1 Then
                    pcImagesFilename = dt.Rows(0).Item("ImageRefCode").ToString.Trim
                    pcInClientName = dt.Rows(0).Item("Name").ToString
                    ctxtInClientCode.Text = dt.Rows(0).Item("ClientCode").ToString

                    ctxtInFirstName.Text = dt.Rows(0).Item("FirstName").ToString
                    ctxtInMiddleName.Text = dt.Rows(0).Item("MiddleName").ToString
                    ctxtInLastName.Text = dt.Rows(0).Item("LastName").ToString
                    ctxtInPAN.Text = dt.Rows(0).Item("PanNo").ToString
                    ' Because of Option Compare Text, a status that differs from the cancel value
                    ' only in letter case still counts as a cancel.
                    If pcSelStatus = SharedVariables.LITP_Cancel Then
                        pcResiStampOption = SharedVariables.LITP_Cancel
                        ctxtInstatus.Text = SharedVariables.cINWARDCANCEL
                    End If

                    ctxtInBranchCode.Text = dt.Rows(0).Item("BranchCode").ToString
                    lblInBranchName.Text = dt.Rows(0).Item("BranchName").ToString
                    ctxtInEmailID.Text = dt.Rows(0).Item("EMail").ToString

                    ctxtInresnumber.Text = dt.Rows(0).Item("ResiNo").ToString

                    ctxtInMobileno.Text = dt.Rows(0).Item("Mobile").ToString
                    ctxtInOfficeno.Text = dt.Rows(0).Item("Office").ToString
                    ' At most the first ten characters of the open date are kept.
                    sblblInAcOpendt.Text = Microsoft.VisualBasic.Strings.Left(dt.Rows(0).Item("AcOpenDate").ToString.Trim(), 10)
                    leInAccountType.EditValue = dt.Rows(0).Item("AcType").ToString
                    leInAccountType.Text = dt.Rows(0).Item("AccDesc").ToString

                    ' "a" also matches here because comparison is by text.
                    If dt.Rows(0).Item("AcStatus").ToString.Trim() = "A" Then
                        pbEmailOnAcCross = False
                    Else
                        pbEmailOnAcCross = True
                    End If

                    DisplaySegmentFormnames()

                    ' Request code 11 lists the documents held for the client code just shown.
                    pcReturnstring = pobjMasterClientsetting.getinwardData(SharedVariables.LITP_cdb_mnth, 11, ctxtInClientCode.Text.ToString.Trim, "", "", "", "", "", "", "", "", SharedVariables.LITP_Db_Con_Type)
                    dt = SharedVariables.FillRecordsToTables(pcReturnstring, SharedVariables.LITP_Db_Con_Type)
                    If dt Is Nothing Then
                        Exit Sub
                    End If
                    If dt.Rows.Count > 0 Then
                        ' Every grid row whose type matches a returned document type is flagged.
                        ' Rows with no match keep their current flag, since nothing is reset. For
                        ' example, 3 documents against 10 grid rows take 30 comparisons.
                        For ocountounter = 0 To dt.Rows.Count - 1
                            For i As Integer = 0 To grvwDocDetail.RowCount - 1
                                If grvwDocDetail.GetRowCellValue(i, SharedVariables.DOC_TYPE).ToString.Trim = dt.Rows(ocountounter).Item("doctype").ToString.Trim Then
                                    grvwDocDetail.SetRowCellValue(i, SharedVariables.DOC_FLAG, 1)
                                End If
                            Next i
                        Next

                        ' The old image and binding are cleared first, because adding a second
                        ' binding to the same property would throw.
                        piceditDoc.Image = Nothing
                        piceditDoc.DataBindings.Clear()
                        piceditDoc.DataBindings.Add(New Binding(SharedVariables.gc_DB_COL_NAME_IMAGE, dt, "DOCList1"))
                    End If
                    Buildimagedata(ctxtInAcSpecificCode.Text.ToString.Trim, "I"c)
                Else
                    ' The outward branch takes its status and form code straight from the record
                    ' and does not flag any documents.
                    ctxtOutFirstname.Text = dt.Rows(0).Item("FirstName").ToString
                    ctxtOutMiddleName.Text = dt.Rows(0).Item("MiddleName").ToString
                    ctxtOutLastName.Text = dt.Rows(0).Item("LastName").ToString
                    ctxtOutPAN.Text = dt.Rows(0).Item("PanNo").ToString
                    pcResiStampOption = dt.Rows(0).Item("Formcode").ToString
                    ctxtoutstatus.Text = dt.Rows(0).Item("ACStatus").ToString

                    ctxtOutBranchCode.Text = dt.Rows(0).Item("BranchCode").ToString
                    lblOutBranchName.Text = dt.Rows(0).Item("BranchName").ToString
                    ctxtOutEmailID.Text = dt.Rows(0).Item("EMail").ToString

                    ctxtOutresnumber.Text = dt.Rows(0).Item("ResiNo").ToString

                    ctxtOutMobileno.Text = dt.Rows(0).Item("Mobile").ToString
                    ctxtOutOfficeno.Text = dt.Rows(0).Item("Office").ToString
                    sblblOutAcOpendt.Text = Microsoft.VisualBasic.Strings.Left(dt.Rows(0).Item("AcOpenDate").ToString.Trim(), 10)
                    ' Images here are keyed on the outward form code, while the inward branch uses
                    ' the account-specific code.
                    Buildimagedata(ctxtOutFormcode.Text.ToString.Trim, "I"c)
                    DisplayDifferntSegmentFormnames(False)
                End If
            Else
                ' For either of these two company status values, an empty result is reported to
                ' the user and focus returns to the code box, with no cancel marking.
                If SharedVariables.LITP_comp_shname(16) = SharedVariables.LITP_Dptp_sts Or SharedVariables.LITP_comp_shname(16) = SharedVariables.LITP_Dptcan_sts Then
                    Dim dr1 As DialogResult = XtraMessageBox.Show(SharedVariables.cINWARDCANCELNODATAVALUE, SharedVariables.cINFO_MSG)
                    Dim args20 As Boolean = ctxtInAcSpecificCode.Focus()
                    Exit Sub
                Else
                    If pnMaxDisplayPics = 1 Then
                        ' The Code column is compared with the number 1, so only that document
                        ' type, together with a cancel selection, marks the record cancelled.
                        If leInDocumentType.GetColumnValue("Code").ToString.Trim = 1 And pcSelStatus = SharedVariables.LITP_Cancel Then
                            pcResiStampOption = SharedVariables.LITP_Cancel
                            ctxtInstatus.Text = SharedVariables.cINWARDCANCEL
                        End If
                        ' When no row is found, both branches pass True; the outward branch with
                        ' found data passes False.
                        DisplayDifferntSegmentFormnames(True)
                    Else
                        If leOutDocumentType.GetColumnValue("Code").ToString.Trim = 1 And pcSelStatus = SharedVariables.LITP_Cancel Then
                            pcResiStampOption = SharedVariables.LITP_Cancel
                            ctxtoutstatus.Text = SharedVariables.cINWARDCANCEL
                        End If
                        DisplayDifferntSegmentFormnames(True)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Unlike the search handler, which passes Nothing, this handler passes the form to the
            ' exception handler.
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The button only delegates the sending to SendEmailToClient.
    ''' </summary>
    Private Sub btnSendEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click
        SendEmailToClient()
    End Sub


End Class
