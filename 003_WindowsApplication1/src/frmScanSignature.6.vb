' Shows a stored image for the customer clicked in the client grid, and adds approver rows to the
' authorised-signatory grid when Enter is pressed. A click reads three flag columns from
' TA_NBMASTER for that customer, then uses leActype to pick one image kind: scan, signature or ID
' scan. If that kind's flag is "Y", a second query fetches the bytes. The bytes are written to a
' file under the application path, and AxImgMain loads them from that file. Option Compare Text
' makes every string comparison here ignore case, so flags "y" and "Y" both match.
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmScanSignature
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Screen mode; Enter adds a row only while this equals "ENABLE", compared without regard to
    ''' case.
    ''' </summary>
    Private mcScreenMode As String

    ''' <summary>
    ''' Builds each query with the same steps: doubled quotes in CustNo, an optional random salt,
    ''' then encryption. It fetches through GetData and shows only the first returned row.
    ''' </summary>
    Private Sub grViewClient_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grViewClient.RowCellClick
        Dim v_CustNo As String = ""
        Dim v_errmsg As String = ""
        Dim dt As DataTable
        Dim oFS As System.IO.FileStream
        Dim v_img As Byte()
        ' Every image is written to this one path, so each click overwrites the file from the last
        ' click.
        Dim strPath As String = G_strAppPath & TA_MasterCustomer.EmptyImage

        ' Clearing first means a customer with no matching image leaves the viewer blank rather
        ' than showing the previous customer's picture.
        AxImgMain?.ClearDisplay()

        Dim strQSelect As String = ""
        strQSelect += " select Scan_IMG, Signature_IMG, idscanned_img"
        strQSelect += " from TA_NBMASTER"
        ' Doubling apostrophes keeps a value such as O'Neil inside the literal as O''Neil.
        strQSelect = strQSelect & " where approved_status='2' and nb_cifno='" & Replace(Convert.ToString(grViewClient.GetRowCellValue(e.RowHandle, "CustNo")), "'", "''") & "'"

        ' Only online connections get the salt and encryption; other connection types send the
        ' plain SQL text.
        If General.ClientConnection = "ONLINE" Then
            ' A fresh Rnd() value is stored in General.RandomKey and appended after the separator,
            ' so repeated queries encrypt to different text.
            General.RandomKey = CStr(Rnd())
            strQSelect = strQSelect & "SQL_SALT_SEPARATOR" & General.RandomKey
            Logger.WriteLog(LogCategory.Debug, "Query: " & strQSelect)
            strQSelect = CommonCryptoEngine.EncryptSql(strQSelect, "ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Debug, "Encrypted query: " & strQSelect)
        End If
        ' Errors come back in v_errmsg, which this handler never reads; a Nothing or empty table
        ' simply shows no image.
        dt = GetData(strQSelect, General.constr, General.Str_TypeConnection, General.ServerName(0), v_errmsg, General.ClientConnection)

        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ' The If/ElseIf chain shows at most one image kind per click. Values 3, 5 and 7
                ' always take this branch.
                If leActype.EditValue = 1 Or leActype.EditValue = 3 Or leActype.EditValue = 5 Or leActype.EditValue = 7 Then
                    ' The flag from the first query decides whether the second lookup runs at all.
                    If dt.Rows(0)("Scan_IMG").ToString.Trim = "Y" Then
                        dt = Nothing
                        strQSelect = ""
                        strQSelect += " select scanned_img"
                        strQSelect += " from TA_SCANNED_IMG"
                        strQSelect = strQSelect & " where approved_status='2' and cust_no='" & Replace(Convert.ToString(grViewClient.GetRowCellValue(e.RowHandle, "CustNo")), "'", "''") & "'"

                        If General.ClientConnection = "ONLINE" Then
                            General.RandomKey = CStr(Rnd())
                            strQSelect = strQSelect & "SQL_SALT_SEPARATOR" & General.RandomKey
                            Logger.WriteLog(LogCategory.Debug, "Query: " & strQSelect)
                            strQSelect = CommonCryptoEngine.EncryptSql(strQSelect, "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Debug, "Encrypted query: " & strQSelect)
                        End If
                        dt = GetData(strQSelect, General.constr, General.Str_TypeConnection, General.ServerName(0), v_errmsg, General.ClientConnection)

                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            v_img = dt.Rows(0)("scanned_img")

                            ' FileMode.Create truncates any existing file, so a shorter image
                            ' leaves no trailing bytes from an older one.
                            oFS = New System.IO.FileStream(strPath, FileMode.Create, FileAccess.Write)
                            oFS.Write(v_img, 0, v_img.Length)
                            oFS.Close()

                            ' The viewer loads from the file path rather than from memory, so the
                            ' write and Close must finish before this assignment.
                            AxImgMain.Image = strPath
                            AxImgMain.Display()
                            AxImgMain.Zoom = 50
                        End If
                    End If
                ElseIf leActype.EditValue = 2 Or leActype.EditValue = 3 Or leActype.EditValue = 6 Or leActype.EditValue = 7 Then
                    If dt.Rows(0)("Signature_IMG").ToString.Trim = "Y" Then
                        dt = Nothing
                        strQSelect = ""
                        strQSelect += " select signature_img"
                        strQSelect += " from TA_SIGNATURE_IMG"
                        strQSelect = strQSelect & " where approved_status='2' and cust_no='" & Replace(Convert.ToString(grViewClient.GetRowCellValue(e.RowHandle, "CustNo")), "'", "''") & "'"

                        If General.ClientConnection = "ONLINE" Then
                            General.RandomKey = CStr(Rnd())
                            strQSelect = strQSelect & "SQL_SALT_SEPARATOR" & General.RandomKey
                            Logger.WriteLog(LogCategory.Debug, "Query: " & strQSelect)
                            strQSelect = CommonCryptoEngine.EncryptSql(strQSelect, "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Debug, "Encrypted query: " & strQSelect)
                        End If
                        dt = GetData(strQSelect, General.constr, General.Str_TypeConnection, General.ServerName(0), v_errmsg, General.ClientConnection)

                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            v_img = dt.Rows(0)("signature_img")

                            oFS = New System.IO.FileStream(strPath, FileMode.Create, FileAccess.Write)
                            oFS.Write(v_img, 0, v_img.Length)
                            oFS.Close()

                            AxImgMain.Image = strPath
                            AxImgMain.Display()
                            AxImgMain.Zoom = 50
                        End If
                    End If
                ElseIf leActype.EditValue = 4 Or leActype.EditValue = 5 Or leActype.EditValue = 6 Or leActype.EditValue = 7 Then
                    If dt.Rows(0)("idscanned_img").ToString.Trim = "Y" Then
                        dt = Nothing

                        strQSelect = ""
                        strQSelect += " select idscanned_img, nb_body "
                        strQSelect += " from TA_NBMASTER"
                        strQSelect = strQSelect & " where approved_status='2' and nb_cifno='" & Replace(Convert.ToString(grViewClient.GetRowCellValue(e.RowHandle, "CustNo")), "'", "''") & "'"

                        If General.ClientConnection = "ONLINE" Then
                            General.RandomKey = CStr(Rnd())
                            strQSelect = strQSelect & "SQL_SALT_SEPARATOR" & General.RandomKey
                            Logger.WriteLog(LogCategory.Debug, "Query: " & strQSelect)
                            strQSelect = CommonCryptoEngine.EncryptSql(strQSelect, "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Debug, "Encrypted query: " & strQSelect)
                        End If
                        dt = GetData(strQSelect, General.constr, General.Str_TypeConnection, General.ServerName(0), v_errmsg, General.ClientConnection)

                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            ' Only the first column is read here; nb_body is fetched but not used.
                            v_img = dt.Rows(0)("idscanned_img")

                            oFS = New System.IO.FileStream(strPath, FileMode.Create, FileAccess.Write)
                            oFS.Write(v_img, 0, v_img.Length)
                            oFS.Close()

                            AxImgMain.Image = strPath
                            AxImgMain.Display()
                            AxImgMain.Zoom = 50
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the screen is in ENABLE mode, Enter on a real row appends a new approver row and
    ''' numbers it.
    ''' </summary>
    Private Sub grViewNSDlAuthSign_KeyDown(sender As Object, e As KeyEventArgs) Handles grViewNSDlAuthSign.KeyDown
        Try
            ' Negative handles are DevExpress special rows, such as the new-item row, or no
            ' focused row at all; those are ignored.
            If (grViewNSDlAuthSign.FocusedRowHandle < 0) Then
                Exit Sub
            End If
            If mcScreenMode = "ENABLE" Then
                If (e.KeyData = Keys.Enter) Then
                    Me.grViewNSDlAuthSign.AddNewRow()
                    ' Committing the new row before numbering makes the focused handle and
                    ' RowCount reflect the added row.
                    Me.grViewNSDlAuthSign.UpdateCurrentRow()
                    ' Approver_No takes the view's row count, so numbers follow the number of
                    ' visible rows.
                    grViewNSDlAuthSign.SetRowCellValue(Me.grViewNSDlAuthSign.FocusedRowHandle, "Approver_No", Me.grViewNSDlAuthSign.RowCount)
                End If
            End If

        Catch ex As Exception
            ' Any grid exception is shown to the user through ShowErrorMessage instead of
            ' propagating out of the key handler.
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

End Class
