' Lets the user tick client rows in a grid, keeps a selected/not-selected count label current, and
' sends a WhatsApp message to each ticked client. The select-all box writes its state into every
' row's SELECTCOLUMN and then recounts, while space presses and cell clicks in the grid go to
' changeselection. The send button copies rows whose SELECTCOLUMN is 1 and, for each row, fetches
' a stored template through objserver and SQLquery. It then flattens line breaks, turns the
' contact into a +91 number and calls SendWhatsAppMessage. Option Compare Text makes the
' leoption.Text test case-insensitive.
Option Compare Text
Imports System.Configuration
Imports DevExpress.XtraEditors

Partial Public Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

    Dim phoneno As String
    Dim objserver As TORVEDOR.clsClientMaster

    Private Sub chkselectall_CheckStateChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckStateChanged
        If grvwclient.RowCount > 0 Then
            For i = 0 To grvwclient.RowCount - 1
                ' The CheckState enum is stored in the cell: Checked stores 1 and Unchecked stores
                ' 0, and these are the values that the count and the send filter look for.
                grvwclient.SetRowCellValue(i, "SELECTCOLUMN", chkselectall.CheckState)
            Next
        End If
        GetSelectedCount()
    End Sub
    Private Sub GetSelectedCount()
        Try
            If Not IsNothing(grconclient.DataSource) Then

                ' The total comes from the bound DataTable, not from the grid, so rows hidden by a
                ' grid filter still count. With 10 rows and 3 ticked, the label reads "Selected:3
                ' Not Selected:7".
                Dim total_count As Integer = CType(grconclient.DataSource, DataTable).Rows.Count
                Dim SelCount As Integer = GetSelectedRowCount()
                Dim NotSelectedCount As Integer = total_count - SelCount
                lblselectedcount1.Text = String.Format("Selected:{0}   Not Selected:{1}", SelCount, NotSelectedCount)
            End If
        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try

    End Sub
    Private Function GetSelectedRowCount() As Integer
        Dim SelectedCount As Integer = 0
        If grconclient.DataSource IsNot Nothing And grvwclient.RowCount > 0 Then
            ' A row counts only when its cell holds a Decimal equal to 1, because Equals(1D)
            ' compares type as well as value, so SELECTCOLUMN's data type decides what matches.
            SelectedCount = (From m As DataRow In (CType(grconclient.DataSource, DataTable)).Rows
                            Where m("SELECTCOLUMN").Equals(1D)
                            Select m).Count
        End If

        Return SelectedCount
    End Function


    Private Sub chkcboclientstatus_KeyDown(sender As Object, e As KeyEventArgs) Handles chkcboclientstatus.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                chkcboclientstatus.ShowPopup()
            End If
        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub grvwclient_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwclient.KeyDown
        ' Space is ignored when no grid row is selected, so changeselection always has a row to
        ' act on.
        If grvwclient.SelectedRowsCount = 0 Then
            Exit Sub
        End If
        If e.KeyCode.Equals(Keys.Space) Then
            changeselection()
        End If
    End Sub
    Private Sub grvwclient_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwclient.RowCellClick
        changeselection()
    End Sub

    Private Sub cmdWhatsApp_Click(sender As Object, e As EventArgs) Handles cmdWhatsApp.Click
        Dim dtNonSelectclient As New DataTable
        Dim dt As New DataTable
        Dim drr As DataRow()
        Dim cnt As Integer = 0
        Dim mobileNo As String
        Dim msg As String
        Dim dtClientInfo As New DataTable
        dt = grconclient.DataSource
        Dim str As String
        Dim clientName As String
        Dim consumerName As String

        ' dtNonSelectclient holds the ticked rows, not the unticked ones. CopyToDataTable throws
        ' on an empty array, which is why it runs only when Select found at least one row.
        drr = dt.Select("SELECTCOLUMN=1")
        If drr.Count > 0 Then
            dtNonSelectclient = drr.CopyToDataTable
        End If

        If leoption.Text = "Client Wise" Then
            If dtNonSelectclient.Rows.Count = 0 Then
                XtraMessageBox.Show("No Selected Client", Me.Text)
            Else
                If dtNonSelectclient.Rows.Count > 0 Then
                    For x As Integer = 0 To dtNonSelectclient.Rows.Count - 1
                        phoneno = dtNonSelectclient.Rows(x).Item("CONTACT1").ToString
                        clientName = dtNonSelectclient.Rows(x).Item("CLIENT_NAME").ToString.Trim
                        consumerName = dtNonSelectclient.Rows(x).Item("CONSUMER_NAME").ToString.Trim
                        ' The template query for code 6 is built and run again for every row, and
                        ' its first result row is read as the template.
                        str = objserver.getClientintimation(lngUserCode, 6, "", "", "", "", "", "", strConnString)
                        dtClientInfo = SQLquery(str, strConnString)
                        ' @Client, @ConsumerName and @CAorg are replaced in the template before it
                        ' is sent.
                        msg = dtClientInfo.Rows(0).Item("SMS_TEMPLATE").ToString.Replace("@Client", clientName.ToString.Trim).ToString.Replace("@ConsumerName", consumerName.ToString.Trim).Replace("@CAorg", "BRIMELIN")
                        ' A single Replace already swaps every CRLF. Because the test needs an
                        ' index above zero, a break that sits only at position 0 is left in place.
                        While msg.LastIndexOf(vbCrLf) > 0
                            msg = msg.Replace(vbCrLf, " ")
                        End While
                        ' Lone LF characters that are left after the CRLF pass also become spaces.
                        While msg.LastIndexOf(vbLf) > 0
                            msg = msg.Replace(vbLf, " ")
                        End While
                        ' Only the last 10 characters of the trimmed contact are kept. For
                        ' example, "09876543210" becomes "+919876543210". Shorter contacts are
                        ' skipped and not counted.
                        If phoneno.Trim.Length >= 10 Then
                            phoneno = "+91" + phoneno.Trim.Substring(phoneno.Trim.Length - 10)

                            ' The WhatsApp path comes from the app settings and is read again for
                            ' each message.
                            Dim socialAppPath As String = ConfigurationManager.AppSettings("WhatsApp")
                            SendWhatsAppMessage(phoneno, msg, socialAppPath, "")
                            cnt += 1
                        End If

                    Next
                    ' The success box shows only if at least one message was handed to
                    ' SendWhatsAppMessage.
                    If cnt > 0 Then
                        Dim dResult As DialogResult = XtraMessageBox.Show("SMS Successfully sent", Me.Text)
                    End If
                End If
            End If

        Else
            ' Any option text other than "Client Wise" takes this path, which uses template code
            ' 8.
            If dtNonSelectclient.Rows.Count = 0 Then
                Dim dResult As DialogResult = XtraMessageBox.Show("No Selected Client", Me.Text)
            Else

                If dtNonSelectclient.Rows.Count > 0 Then
                    For x As Integer = 0 To dtNonSelectclient.Rows.Count - 1
                        phoneno = dtNonSelectclient.Rows(x).Item("CONTACT1").ToString
                        clientName = dtNonSelectclient.Rows(x).Item("CLIENT_NAME").ToString.Trim
                        ' Template 8 is sent as stored, with no placeholders filled in. Its
                        ' success message appears once, after all sends.
                        str = objserver.getClientintimation(lngUserCode, 8, "", "", "", "", "", "", strConnString)
                        dtClientInfo = SQLquery(str, strConnString)
                        msg = dtClientInfo.Rows(0).Item("SMS_TEMPLATE").ToString

                        While msg.LastIndexOf(vbCrLf) > 0
                            msg = msg.Replace(vbCrLf, " ")
                        End While
                        While msg.LastIndexOf(vbLf) > 0
                            msg = msg.Replace(vbLf, " ")
                        End While

                        If phoneno.Trim.Length >= 10 Then
                            phoneno = "+91" + phoneno.Trim.Substring(phoneno.Trim.Length - 10)

                            Dim socialAppPath As String = ConfigurationManager.AppSettings("WhatsApp")
                            SendWhatsAppMessage(phoneno, msg, socialAppPath, "")
                            cnt += 1
                        End If

                    Next
                    If cnt > 0 Then
                        Dim dResult As DialogResult = XtraMessageBox.Show("SMS Successfully sent", Me.Text)
                    End If
                End If

            End If

        End If
    End Sub

End Class
