' Writes the rows of five brokerage grids to pipe-delimited .csv files in gcLocalOutPutFolder,
' sends each file with Ftptransfer, and, after the user confirms, calls a stored procedure with
' those file names and the client details. The file names are built once per save and shared by
' the writing, the transfers and the procedure parameters, so all three steps refer to the same
' files. Every file is written and closed before any transfer starts, and every transfer must
' succeed before the save prompt appears. The form also refreshes firm numbers after branch
' validation and opens a carry-brokerage dialog from the carry grid. Option Compare Text makes the
' string "=" tests here ignore case.
Option Compare Text

#Region "Imports"
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors
#End Region

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

#Region "cmdSave_Click"
    ''' <summary>
    ''' This function is used to save the LD Brokerage For Institutional Clients. 
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim lcRetmsg As String
        Dim lcrecord As String
        Dim lcLine As String
        Dim lcbridge As String
        Dim lcContractNo As String
        Dim mcEnddate As String
        Dim lcturnbridge As String
        Dim n As Integer
        Dim gcfiledir As String
        Dim lcloggedfirm As String
        Dim lcfilejobbing As String
        Dim lcfiledelivery As String
        Dim lcfileturnover As String
        Dim lcfileextra As String
        Dim lcfilecarry As String
        ' One writer variable is reused for all five files, and each file is closed before the
        ' next is opened, so at most one file is open at a time; the Finally block closes
        ' whichever one an exception left open.
        Dim lddaily As StreamWriter = Nothing

        Try
            lcbridge = ""
            lcline = ""
            lccontractno = ""
            lcturnbridge = ""

            Dim lcClientType, clientname As String

            lcrecord = ""
            lcretmsg = ""
            n = 0

            ' The action is registered before the mode check, so every click is recorded, even one
            ' that writes nothing.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuldclbrokchange)

            ' Only mode "R" does any work (with Option Compare Text, "r" also matches); any other
            ' value of mcuact ends the click after the audit call.
            If mcuact = "R" Then

                Dim getrandomname As String = GetRandomFileName()
                Dim filename As String = ""
                filename = Format(Now, "ddMMyyyy") & ".csv"
                ' The random part is placed in front of the eight-digit day-month-year stamp, so
                ' two saves on the same day still get different names; each grid's file name is a
                ' fixed prefix followed by this shared name.
                filename = getrandomname & filename

                lcbridge = "\jobbing" & filename
                lcfilejobbing = "jobbing" & filename

                ' The path needs the leading backslash added in lcbridge, while lcfilejobbing
                ' keeps the bare name for Ftptransfer and the procedure; False overwrites any
                ' existing file of the same name.
                lddaily = New StreamWriter(gcLocalOutPutFolder & lcbridge, False, Encoding.Default)

                With grvwldjobbingbrokerage
                    ' Rows are read by visible index 0 to RowCount - 1, so the file follows the
                    ' grid's current order.
                    For n = 0 To .RowCount() - 1
                        ' The first row whose exchange code is blank or only spaces ends the file;
                        ' rows below it are not written even if they hold data. The same rule is
                        ' used for all five grids.
                        If .GetRowCellValue(n, "CEXCHCODE").ToString.Trim = "" Then
                            Exit For
                        Else

                            lcline = ""
                            lcline = lcline & .GetRowCellValue(n, "CEXCHCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CBOOKTYPE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "BROKCODE") + "|"
                            ' Only the first ten characters of the validity value's text are kept;
                            ' a shorter value throws, and the outer Catch hands it to
                            ' CatchOperations with the file left partly written.
                            lcline = lcline & .GetRowCellValue(n, "DVALIDUPTO").ToString.Substring(0, 10) + "|"
                            lcline = lcline & .GetRowCellValue(n, "CPRODUCTDESCRIPTION") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CGROUPCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "NPROUCTCODE").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "NBROKTRANSACTIONNO").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "CLDOWNCODE").ToString + "|"

                            ' Each line holds nine fields in this order, each ending with "|", so
                            ' a line ends with a trailing pipe.
                            lddaily.WriteLine(lcline)
                        End If
                    Next
                End With


                ' Every file ends with this four-pipe line, even when no rows were written, so an
                ' empty grid still produces a one-line file.
                lddaily.WriteLine("||||")
                lddaily.Close()

                ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''delivery grid''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                lcContractNo = "\delivery" & filename
                lcfiledelivery = "delivery" & filename

                ' The delivery, turnover and extra files below follow the same nine-field layout
                ' and blank-row stop as the jobbing file.
                lddaily = New StreamWriter(gcLocalOutPutFolder & lcContractNo, False, Encoding.Default)

                With grvwlddeliverybrokerage
                    For n = 0 To .RowCount() - 1
                        If .GetRowCellValue(n, "CEXCHCODE").ToString.Trim = "" Then
                            Exit For
                        Else
                            lcline = ""
                            lcline = lcline & .GetRowCellValue(n, "CEXCHCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CBOOKTYPE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "BROKCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "DVALIDUPTO").ToString.Substring(0, 10) + "|"
                            lcline = lcline & .GetRowCellValue(n, "CPRODUCTDESCRIPTION") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CGROUPCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "NPROUCTCODE").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "NBROKTRANSACTIONNO").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "CLDOWNCODE").ToString + "|"
                            lddaily.WriteLine(lcline)
                        End If
                    Next
                End With

                lddaily.WriteLine("||||")
                lddaily.Close()


                ' '' ''''''''''''''''''turnover grid'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''""

                lcturnbridge = "\turnover" & filename
                lcfileturnover = "turnover" & filename

                lddaily = New StreamWriter(gcLocalOutPutFolder & lcturnbridge, False, Encoding.Default)

                With grvwldturnoverbrokerage
                    For n = 0 To .RowCount() - 1
                        If .GetRowCellValue(n, "CEXCHCODE").ToString.Trim = "" Then
                            Exit For
                        Else
                            lcline = ""
                            lcline = lcline & .GetRowCellValue(n, "CEXCHCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CBOOKTYPE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "BROKCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "DVALIDUPTO").ToString.Substring(0, 10) + "|"
                            lcline = lcline & .GetRowCellValue(n, "CPRODUCTDESCRIPTION") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CGROUPCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "NPROUCTCODE").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "NBROKTRANSACTIONNO").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "CLDOWNCODE").ToString + "|"
                            lddaily.WriteLine(lcline)
                        End If
                    Next
                End With

                lddaily.WriteLine("||||")
                lddaily.Close()

                '''''''''''''''''''''''''''''''''''''''''''''''''extra brokerage ie errorgrid''''''''''''''''''''''''''''''''''''''''''''''''''''

                mcEndDate = "\extra" & filename
                lcfileextra = "extra" & filename

                lddaily = New StreamWriter(gcLocalOutPutFolder & mcEndDate, False, Encoding.Default)

                With grvwextrabrokerage
                    For n = 0 To .RowCount() - 1
                        If .GetRowCellValue(n, "CEXCHCODE").ToString.Trim = "" Then
                            Exit For
                        Else
                            lcline = ""
                            lcline = lcline & .GetRowCellValue(n, "CEXCHCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CBOOKTYPE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "BROKCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "DVALIDUPTO").ToString.Substring(0, 10) + "|"
                            lcline = lcline & .GetRowCellValue(n, "CPRODUCTDESCRIPTION") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CGROUPCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "NPROUCTCODE").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "NBROKTRANSACTIONNO").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "CLDOWNCODE").ToString + "|"

                            lddaily.WriteLine(lcline)
                        End If
                    Next

                End With

                lddaily.WriteLine("||||")
                lddaily.Close()
               ' ''''''''''''''''''''''''''''''''''''''''''''''''''carry forward'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                lcContractNo = "\ldcarry" & filename
                lcfilecarry = "ldcarry" & filename
                lddaily = New StreamWriter(gcLocalOutPutFolder & lcContractNo, False, Encoding.Default)

                With grvwldcarryforbrokerage
                    For n = 0 To .RowCount() - 1
                        If .GetRowCellValue(n, "CEXCHCODE").ToString.Trim = "" Then
                            Exit For
                        Else

                            ' The carry file has eight fields: no product description, the group
                            ' code in fifth place, and a literal 0 where the other files put the
                            ' product code.
                            lcline = ""
                            lcline = lcline & .GetRowCellValue(n, "CEXCHCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "CBOOKTYPE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "BROKCODE") + "|"
                            lcline = lcline & .GetRowCellValue(n, "DVALIDUPTO").ToString.Substring(0, 10) + "|"
                            lcline = lcline & .GetRowCellValue(n, "CGROUPCODE") + "|"
                            lcline = lcline + "0|"
                            lcline = lcline & .GetRowCellValue(n, "NBROKTRANSACTIONNO").ToString + "|"
                            lcline = lcline & .GetRowCellValue(n, "CLDOWNCODE").ToString + "|"
                            lddaily.WriteLine(lcline)

                        End If
                    Next
                End With


                lddaily.WriteLine("||||")
                lddaily.Close()

                ' Files are sent in the order jobbing, carry, extra, turnover, delivery. When any
                ' transfer returns False, the method returns at once, so the later files are not
                ' sent and no save prompt appears.
                If Not Ftptransfer(gcLocalOutPutFolder, lcfilejobbing) Then
                    Exit Sub
                End If

                If Not Ftptransfer(gcLocalOutPutFolder, lcfilecarry) Then
                    Exit Sub
                End If

                If Not Ftptransfer(gcLocalOutPutFolder, lcfileextra) Then
                    Exit Sub
                End If

                If Not Ftptransfer(gcLocalOutPutFolder, lcfileturnover) Then
                    Exit Sub
                End If

                If Not Ftptransfer(gcLocalOutPutFolder, lcfiledelivery) Then
                    Exit Sub
                End If

                Dim lcReturn As String
                ' Yes, No and Cancel are offered, but only Yes reaches the procedure call; No or
                ' Cancel leaves the files already written and sent, and saves nothing.
                lcReturn = XtraMessageBox.Show("Do You Want To save the Record", "ZENSATRO -" & Text, MessageBoxButtons.YesNoCancel)

                If lcReturn = vbYes Then
                    Try

                        lcClientType = ""

                        ' Radio index 0 to 3 maps to the client type text; any other index leaves
                        ' it empty, and the empty value is still passed to the procedure.
                        Select Case rdgrpclienttype.SelectedIndex
                            Case 0
                                lcClientType = "INSTITUTE"

                            Case 1
                                lcClientType = "WAREHOUSE"

                            Case 2
                                lcClientType = "OWNA/C"
                            Case 3
                                lcClientType = "FII"


                        End Select

                        Dim mtArrayList As New ArrayList
                        clientname = ""
                        ' The first selection option takes the code from the text box, any other
                        ' option takes it from the client combo. If that gives an empty string,
                        ' the combo text is used instead, so an empty text box falls back to the
                        ' combo.
                        If Rdgrprecselection.SelectedIndex = 0 Then
                            clientname = ctxtldclientcode.Text
                        Else
                            clientname = ccboclient.Text
                        End If
                        If clientname = "" Then
                            clientname = ccboclient.Text
                        End If

                        ' Each entry is a parameter name and a value joined with "¥" separators;
                        ' the file names passed here are the bare names, without the folder.
                        With mtArrayList
                            .Add("oresult¥O¥C¥")
                            .Add("icuact¥I¥C¥" & Me.mcuact)
                            ' A comma is always appended after the client code.
                            .Add("icldowncode¥I¥C¥" & clientname & ",")
                            .Add("icldintcode¥I¥C¥" & Me.mcLDIntCode)
                            .Add("icclientname¥I¥C¥" & Me.lblclientname.Text)
                            .Add("icclienttype¥I¥C¥" & lcClientType)
                            .Add("incommonclientnumber¥I¥N¥" & mnCommonClientnumber)
                            .Add("icfileJobbing¥I¥C¥" & lcfilejobbing)
                            .Add("icfiledelivery¥I¥C¥" & lcfiledelivery)
                            .Add("icfileTurnover¥I¥C¥" & lcfileturnover)
                            .Add("icfileExtra¥I¥C¥" & lcfileextra)
                            .Add("icfilecarry¥I¥C¥" & lcfilecarry)
                            .Add("icFirmnumber¥I¥C¥" & ccboFirmnumber.Text)
                            .Add("icmaker¥I¥C¥" & gcUserId)
                            .Add("icfiledir¥I¥C¥" & gcOutputfolder)


                        End With

                        ' The call takes the current user's credentials and the first entry of
                        ' gcDataString; the returned text starts with a two-character status code.
                        lcRetmsg = LD_ExecProcedure("ZENSATRO.SP_CMCYTEVOSLAB", mtArrayList, gcUserId, gcUserPass, gcDataString(0), 1)

                        ' Status "99" means success. Any other code shows the rest of the message
                        ' as an error and returns without clearing the form, so the user can
                        ' retry.
                        If Not Mid(lcRetmsg, 1, 2) = "99" Then
                            DisplayError(0, lcRetmsg.Substring(2), Me.Name, "ZENSATRO - " & Me.Text, gcUserId, Nothing)
                            Exit Sub
                        End If

                        ' On success the message text after the status code is shown, and
                        ' Clearform resets the screen for the next entry.
                        XtraMessageBox.Show(lcRetmsg.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Clearform()

                    Catch ex As Exception
                        CatchOperations(ex, Me)
                    End Try
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Closing a writer that was already closed has no further effect, so this also runs
            ' safely after a normal save.
            If lddaily IsNot Nothing Then
                lddaily.Close()
            End If
        End Try
    End Sub
#End Region

#Region "ccboBranch_Validated"
    ''' <summary>
    ''' This sub is to fill the firm numbers when the branch is validated.
    ''' </summary>
    Private Sub ccboBranch_Validated(sender As Object, e As EventArgs) Handles ccboBranch.Validated
        ' Reloads the firm number list with the "Family" argument each time the branch box passes
        ' validation.
        Me.FillFirmnumber("Family")
    End Sub
#End Region

#Region "grvwldcarryforbrokerage_DoubleClick"
    ''' <summary>
    ''' This sub is to view the records by double click on grid for update brokerage.
    ''' </summary>
    Private Sub grvwldcarryforbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldcarryforbrokerage.DoubleClick
        ' Double-clicks are ignored until both mcuact and mcRole hold a value.
        If mcuact = "" Then
            Exit Sub
        End If

        If mcRole = "" Then
            Exit Sub
        End If

        ' Only a double-click while the book-type column has focus opens the dialog; clicks in
        ' other columns do nothing.
        If grvwldcarryforbrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            pcLDFirmcode = ccboFirmnumber.Text
            mbCalledFromClient = True
            ' The firm number is copied to pcLDFirmcode and mbCalledFromClient is set to True
            ' before the dialog opens, so both hold their values while it runs. The dialog gets
            ' the BROKCODE value of the focused row and is shown modally over this form.
            frmDisplayCarrybrok.pcCarryBrok = grvwldcarryforbrokerage.GetRowCellValue(grvwldcarryforbrokerage.FocusedRowHandle, grvwldcarryforbrokerage.Columns("BROKCODE").ToString())
            frmDisplayCarrybrok.ShowDialog(Me)

        End If
    End Sub
#End Region

End Class
