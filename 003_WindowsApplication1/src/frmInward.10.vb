' Fills the outward section of the inward form from database lookups, shows the account's ledger
' balances as CR/DR text, and marks document-grid rows from stored images and an upload string.
' Every lookup builds its query text through objMasterClientsetting and runs it through
' fillDataTable, with an integer selecting the query kind. fillOutwardDetail loads the controls,
' then calls call_acckgerledger with "O" and finally BindGrid. Option Compare Text makes the =, <>
' and Char comparisons below case-insensitive, so "i" selects the same branch as "I".
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Holds the trimmed account status from column 18 of the outward row loaded by
    ''' fillOutwardDetail.
    ''' </summary>
    Dim strOutAccountStatus As String
    ''' <summary>
    ''' Gate for imagefill: stored images are reloaded only when this equals 1.
    ''' </summary>
    Dim intImagecheck As Integer
    Dim intAttachImageSeries As Integer
    ''' <summary>
    ''' Builds every query string used here, so it must be assigned before these methods run;
    ''' otherwise the resulting exception is caught and passed to call_ErrorHandle.
    ''' </summary>
    Dim objMasterClientsetting As TORVEDOR.clsMasterClientsetting

    Private Sub fillOutwardDetail(ByVal strInwardcode As String)

        Try
            Dim dtOutward As New DataTable
            Dim strOutwardqry As String = ""
            ' Kind 8 of getInwardfill is keyed by the inward code, with the attach-image series,
            ' user type and the "Update"/"OutwardDoc" parameter passed as text.
            strOutwardqry = objMasterClientsetting.getInwardfill(oporationby, 8, CStr(intAttachImageSeries), CStr(UserType), CStr(1), getParameter("Update", "OutwardDoc"), strInwardcode, doubleMilisecondsdelaysize)

            dtOutward = fillDataTable(strOutwardqry, doubleMilisecondsdelaysize)
            ' A Nothing result leaves the method before BindGrid, whereas an empty table still
            ' reaches BindGrid.
            If dtOutward Is Nothing Then Exit Sub
            If dtOutward.Rows.Count > 0 Then
                ' Only the first row is used; strInwardno is set here for use outside this method.
                strInwardno = dtOutward.Rows.Item(0)(0)
                ctxtoutInNo.Text = strInwardno
                ' The string is converted implicitly to DateTime, so unparseable text throws and
                ' skips every later step, including BindGrid.
                dtOutwardDate.DateTime = dtOutward.Rows.Item(0)(1).ToString().Trim
                ctxtOutFormcode.Text = dtOutward.Rows.Item(0)(2).ToString().Trim
                ctxtOutClientCode.Text = dtOutward.Rows.Item(0)(3).ToString().Trim
                ctxtOutFirstname.Text = dtOutward.Rows.Item(0)(4).ToString().Trim
                ctxtOutMiddleName.Text = dtOutward.Rows.Item(0)(5).ToString().Trim
                ctxtOutLastName.Text = dtOutward.Rows.Item(0)(6).ToString().Trim
                ctxtOutPAN.Text = dtOutward.Rows.Item(0)(7).ToString().Trim
                leOutAccountType.Text = dtOutward.Rows.Item(0)(14).ToString().Trim
                leOutAccountType.Text = dtOutward.Rows.Item(0)(14).ToString().Trim
                ' EditValue takes the raw key from column 11, and Text then shows the display text
                ' from column 12.
                leOutDocumentType.EditValue = dtOutward.Rows.Item(0)(11)
                leOutDocumentType.Text = dtOutward.Rows.Item(0)(12).ToString().Trim
                ctxtOutBranchCode.Text = dtOutward.Rows.Item(0)(29).ToString().Trim
                ctxtOutRM.Text = dtOutward.Rows.Item(0)(13).ToString().Trim
                ctxtOutSM.Text = dtOutward.Rows.Item(0)(15).ToString().Trim
                strOutAccountStatus = dtOutward.Rows.Item(0)(18).ToString().Trim
                ctxtoutstatus.Text = dtOutward.Rows.Item(0)(26).ToString().Trim

                '---Add on 23/05/11
                ctxtOutresnumber.Text = dtOutward.Rows.Item(0)(19).ToString().Trim
                ctxtOutMobileno.Text = dtOutward.Rows.Item(0)(23).ToString().Trim
                ctxtOutOfficeno.Text = dtOutward.Rows.Item(0)(20).ToString().Trim
                ctxtOutEmailID.Text = dtOutward.Rows.Item(0)(9).ToString().Trim
                ctxtOutEmailID.ToolTip = dtOutward.Rows.Item(0)(9).ToString().Trim

                '----------------
                ctxtSeriesNo.Text = dtOutward.Rows.Item(0)(25).ToString().Trim
                ntxtformnofrom.Text = dtOutward.Rows.Item(0)(27).ToString().Trim
                ntxtformnoTo.Text = dtOutward.Rows.Item(0)(29).ToString().Trim

                ' The raw column 32 value is set first; a second kind-8 lookup keyed by that value
                ' replaces the shown text with column 32 of its first row, only when that lookup
                ' returns rows.
                lecourieredit.EditValue = dtOutward.Rows.Item(0)(32).ToString().Trim
                Dim strInwardqry As String = ""
                Dim dtinward As New DataTable

                strInwardqry = objMasterClientsetting.getInward(oporationby, 8, dtOutward.Rows.Item(0)(32).ToString(), "", "", "", doubleMilisecondsdelaysize)
                dtinward = fillDataTable(strInwardqry, doubleMilisecondsdelaysize)
                If Convert.ToString(dtinward.Rows.Count) > 0 Then
                    lecourieredit.Text = Convert.ToString(dtinward.Rows.Item(0)(32))
                End If

                ' Name and email are locked after loading so the loaded values cannot be edited.
                ctxtOutFirstname.Properties.ReadOnly = True
                ctxtOutMiddleName.Properties.ReadOnly = True
                ctxtOutLastName.Properties.ReadOnly = True
                ctxtOutEmailID.Properties.ReadOnly = True

                ' Passes column 6, the same value loaded as the last name, with 'O' for the
                ' outward side.
                call_branch(dtOutward.Rows(0)(6).ToString.Trim, "O"c)

                ' Kind 9 is keyed by the form code; dtOutward is reused because the first result
                ' is no longer needed.
                strOutwardqry = objMasterClientsetting.getInward(oporationby, 9, ctxtOutFormcode.Text.ToString().Trim, "", "", "", doubleMilisecondsdelaysize)

                dtOutward = fillDataTable(strOutwardqry, doubleMilisecondsdelaysize)

                If dtOutward.Rows.Count > 0 Then
                    ' Status and opening date change only when column 4 is non-blank; otherwise
                    ' the previous values stay on screen.
                    If dtOutward.Rows(0)(4).ToString.Trim <> "" Then
                        ctxtInstatus.Text = dtOutward.Rows(0)(4).ToString()
                        ' Keeps at most the first 10 characters of the opening date.
                        sblblOutAcOpendt.Text = Microsoft.VisualBasic.Strings.Left(dtOutward.Rows(0)(7).ToString.Trim, 10)

                    End If
                End If

                ' Rebuilds the outward ledger label for this form code.
                call_acckgerledger(ctxtOutFormcode.Text.ToString().Trim, "O"c)

            End If

            BindGrid(strInwardcode)

        Catch ex As Exception
            ' Any failure above is handed to the shared handler with this form, and the remaining
            ' steps are skipped.
            call_ErrorHandle(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a ledger summary for the side given by Intcode: "I" writes sblblInledger and "O"
    ''' writes sblblOutledger. Any other value clears the outward label and appends nothing.
    ''' </summary>
    Private Sub call_acckgerledger(ByVal strACcode As String, ByVal Intcode As Char)
        Try
            Dim strAccledgerqry As String = ""
            Dim dtacckgerledger As New DataTable
            Dim dtacckgerledger_sum As DataTable
            Dim curbal As String = ""
            Dim actype As String = ""

            ' Clearing first makes each call rebuild the label rather than append to earlier text.
            If Intcode = "I" Then
                sblblInledger.Text = ""
            Else
                sblblOutledger.Text = ""
            End If

            dtacckgerledger = Nothing
            ' Kind 4 finds the account by code; its column 9 gives the account type, which stays
            ' "" when no row comes back.
            strAccledgerqry = objMasterClientsetting.getInward(oporationby, 4, "", "", strACcode, "", doubleMilisecondsdelaysize)

            dtacckgerledger = fillDataTable(strAccledgerqry, doubleMilisecondsdelaysize)
            If dtacckgerledger.Rows.Count > 0 Then
                actype = dtacckgerledger.Rows(0)(9).ToString().Trim
            End If
            ' Uses the first four characters of strServerDate; a shorter string throws and is
            ' caught below.
            Dim DTY As String = strServerDate.Substring(0, 4)
            ' Kind 10 returns one row per ledger entry; column 4 of each row is both the label
            ' heading and the key for the kind-11 balance query.
            strAccledgerqry = objMasterClientsetting.getInward(oporationby, 10, DTY, "", actype, "", doubleMilisecondsdelaysize)

            dtacckgerledger_sum = fillDataTable(strAccledgerqry, doubleMilisecondsdelaysize)
            If dtacckgerledger_sum.Rows.Count > 0 Then
                For i As Integer = 0 To dtacckgerledger_sum.Rows.Count - 1
                    ' One extra query is run per summary row.
                    strAccledgerqry = objMasterClientsetting.getInward(oporationby, 11, DTY, "", actype, dtacckgerledger_sum.Rows(i)(4), doubleMilisecondsdelaysize)
                    dtacckgerledger = fillDataTable(strAccledgerqry, doubleMilisecondsdelaysize)
                    If Intcode = "I" Then


                        ' Column 14's sign selects the suffix: 1500 gives " X : 1500 CR", -250 has
                        ' its minus trimmed to give " X : 250 DR", and zero or non-numeric text
                        ' (Val gives 0) appends nothing.
                        If dtacckgerledger.Rows.Count > 0 AndAlso dtacckgerledger.Rows(0)(14).ToString().Trim <> "" Then
                            If Val(dtacckgerledger.Rows(0)(14)) > 0 Then
                                sblblInledger.Text = sblblInledger.Text + " " + dtacckgerledger_sum.Rows(i)(4) + " : " + dtacckgerledger.Rows(0)(14).ToString() + " CR"

                            ElseIf Val(dtacckgerledger.Rows(0)(14)) < 0 Then
                                sblblInledger.Text = sblblInledger.Text + " " + dtacckgerledger_sum.Rows(i)(4) + " : " + dtacckgerledger.Rows(0)(14).ToString().Trim("-"c) + " DR"
                            End If
                        End If
                    ElseIf Intcode = "O" Then
                        ' Same rule as the inward branch; blank text also appends nothing here
                        ' because Val("") is 0.
                        If dtacckgerledger.Rows.Count > 0 Then
                            If dtacckgerledger.Rows(0)(14).ToString().Trim <> "" AndAlso Val(dtacckgerledger.Rows(0)(14)) > 0 Then
                                sblblOutledger.Text = sblblOutledger.Text + " " + dtacckgerledger_sum.Rows(i)(4) + " : " + dtacckgerledger.Rows(0)(14).ToString() + " CR"

                            ElseIf Val(dtacckgerledger.Rows(0)(14)) < 0 Then

                                sblblOutledger.Text = sblblOutledger.Text + " " + dtacckgerledger_sum.Rows(i)(4) + " : " + dtacckgerledger.Rows(0)(14).ToString().Trim("-"c) + " DR"
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            call_ErrorHandle(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Marks document-grid rows as checked, first from images stored for the account when
    ''' intImagecheck is 1, then from struploadingImageSeriesNo, which lists codes each ended by
    ''' "|".
    ''' </summary>
    Private Sub imagefill(ByVal struploadingImageSeriesNo As String)

        Try
            Dim dtImage As New DataTable
            Dim strImageqry As String = ""
            strImageqry = ""

            If intImagecheck = 1 Then

                ' The old image and its bindings are cleared so the "Image" binding added below is
                ' not bound a second time, which Windows Forms rejects.
                InitializeControl()
                piceditDoc.Image = Nothing
                piceditDoc.DataBindings.Clear()


                ' Kind 12 is keyed by the specific account code; column 1 of each image row is
                ' matched against the L.Cells.Zcode value of every grid row.
                strImageqry = objMasterClientsetting.getInward(oporationby, 12, "", "", ctxtInAcSpecificCode.Text.ToString().Trim, "", doubleMilisecondsdelaysize)
                dtImage = fillDataTable(strImageqry, doubleMilisecondsdelaysize)
                If dtImage.Rows.Count > 0 Then
                    For i As Integer = 0 To dtImage.Rows.Count - 1
                        For grr As Integer = 0 To grvwDocDetail.RowCount - 1
                            If grvwDocDetail.GetRowCellValue(grr, L.Cells.Zcode).ToString.Trim = dtImage.Rows(i)(1).ToString.Trim Then
                                grvwDocDetail.SetRowCellValue(grr, L.Cells.Zcheck, 1)
                            End If
                        Next
                    Next

                    ' The picture shows the "Imagecoll" column of the binding's current row, which
                    ' starts at the first image.
                    piceditDoc.DataBindings.Add(New Binding("Image", dtImage, "Imagecoll"))
                End If
            End If
            ' Runs whether or not stored images were loaded.
            If Not struploadingImageSeriesNo = "" Then
                Dim intPos As Integer = 1
                Dim strImageSeries As String = ""
                Do While struploadingImageSeriesNo <> ""
                    ' InStr is 1-based, so intPos - 1 is the code's length and Substring(intPos)
                    ' drops the code together with its pipe. With "A1|B2|", A1 and then B2 are
                    ' marked. With "A1|B2", B2 has no pipe, so the method exits and leaves B2
                    ' unmarked.
                    intPos = InStr(1, struploadingImageSeriesNo, "|", vbTextCompare)
                    If intPos = 0 Then
                        Exit Sub
                    End If
                    strImageSeries = struploadingImageSeriesNo.Substring(0, intPos - 1)

                    Dim images() As String = strImageSeries.ToString.Split("|"c)
                    For grr As Integer = 0 To grvwDocDetail.RowCount - 1
                        If grvwDocDetail.GetRowCellValue(grr, L.Cells.Zcode).ToString.Trim = images(0) Then

                            ' A matched row gets 1 in both the L.Cells.Zajent and L.Cells.Zcheck
                            ' cells.
                            grvwDocDetail.SetRowCellValue(grr, L.Cells.Zajent, 1)
                            grvwDocDetail.SetRowCellValue(grr, L.Cells.Zcheck, 1)
                            If images.Length > 1 Then
                                grvwDocDetail.SetRowCellValue(grr, L.Cells.Zremarks, images(1))
                            End If
                        End If
                    Next
                    struploadingImageSeriesNo = struploadingImageSeriesNo.Substring(intPos)
                Loop
            End If
            '-------------------Add End on 02/06/2011
        Catch ex As Exception
            ' Errors in either phase go to the shared handler; rows already marked stay marked.
            call_ErrorHandle(ex, Me)
        End Try
    End Sub
End Class
