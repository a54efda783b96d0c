' Shows a client's stored image when a row of the client grid is clicked, and adds numbered rows
' to the signature grid when Enter is pressed in edit mode. The click handler builds a first query
' from the clicked row's "id" and runs it through ConnectDB.GetDatatable; on MSSQL the query text
' is first tagged with a random UserID and encrypted. The first result row and leActype.EditValue
' decide whether a second query runs; that query's image bytes are drawn into ImgCl. Option
' Compare Text makes every string "=" here case-insensitive, including the checks on fid and
' DBServerType.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Data
Imports System.IO
Imports CCMService.Common
Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The KeyDown handler acts only while this field equals "EDIT", and under Option Compare Text
    ''' "edit" also matches.
    ''' </summary>
    Private fid As String

    Private Sub grViewClient_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grViewClient.RowCellClick
        Dim cParams As String = ""
        Dim cError As String = ""
        Dim dt As DataTable

        Dim buffer() As Byte
        Dim fls As String = ModuleReadExcel.AppData & msg(6342591)

        ' Both pictures are cleared first, so an empty result, a missing flag or a DBNull image
        ' leaves them blank rather than showing the previously clicked client.
        ImgCl.Image = Nothing
        If AxImgMain IsNot Nothing Then AxImgMain.Image = Nothing
        cParams = ""
        ' The checkbox picks the first query. Unchecked, it returns NEWCLIENT = 1 with Clientid
        ' and names from cl. Checked, it returns NEWCLIENT = 0 with Clientid and the new names
        ' from newr.
        If chkboholderchange.Checked = False Then
            ' The clicked row's "id" value is appended straight after the two msg fragments, so
            ' those fragments must end exactly where the id belongs.
            cParams = cParams & " Select 1 as NEWCLIENT,cl.actype,cl.Clientid,cl.ClientName,cl.ClientName,'' as newname,cl.NewClientid," & msg(6348345) & msg(6348386) & _
                   grViewClient.GetRowCellValue(e.RowHandle, "id")
        Else
            cParams = cParams & " Select 0 as NEWCLIENT,cl.actype,newr.Clientid,cl.ClientName,newr.NewClientName,newr.newname,cl.NewClientid," & msg(6348564) & msg(6348625) & _
                   grViewClient.GetRowCellValue(e.RowHandle, "id")

        End If
        ' MSSQL only: Rnd() gives a value in [0, 1) that is appended as " UserID=…". The text is
        ' logged, encrypted with the msg(38056) key and logged again. Other server types get the
        ' query as plain text.
        If DBServerType = "MSSQL" Then
            TempUserID = Rnd()
            cParams = cParams & " UserID=" & TempUserID
            Logger.WriteLog(LogCategory.Developer, msg(38023) & cParams)
            cParams = CommonCryptoEngine.EncryptSql(cParams, msg(38056))
            Logger.WriteLog(LogCategory.Developer, msg(38089) & cParams)
        End If

        ' A Nothing or empty table ends the handler, leaving both images cleared.
        dt = ConnectDB.GetDatatable(cParams, G_Constr, G_COMMAND_TYPE, G_PROVIDERS(0), cError, DBServerType)
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                ' Only the first matching Case runs, and each branch tests a different flag column
                ' of the first row. For example, EditValue 3 goes to the 2, 3, 6, 7 branch, while
                ' 5 goes to the last branch.
                Select Case leActype.EditValue
                    Case 1 ' Hop dong moi
                        ' The flag is trimmed and compared without regard to case. Only a match
                        ' with msg(2193) leads to the second query; otherwise ImgCl stays empty.
                        If (dt.Rows(0)(msg(6337607)).ToString.Trim = msg(2193)) Then
                            dt = Nothing
                            cParams = ""
                            cParams = cParams & " Select 0 as NEWCLIENT,cl.actype,newr.Clientid,newr.NewClientName,newr.newname,newr.NewClientName,newr.NewClientid," & msg(6348726) & msg(6348775) & _
                                grViewClient.GetRowCellValue(e.RowHandle, "id")
                            If DBServerType = "MSSQL" Then
                                TempUserID = Rnd()
                                cParams = cParams & " UserID=" & TempUserID
                                Logger.WriteLog(LogCategory.Developer, msg(38023) & cParams)
                                cParams = CommonCryptoEngine.EncryptSql(cParams, msg(38056))
                                Logger.WriteLog(LogCategory.Developer, msg(38089) & cParams)
                            End If
                            dt = ConnectDB.GetDatatable(cParams, G_Constr, G_COMMAND_TYPE, G_PROVIDERS(0), cError, DBServerType)
                            ' Only the first row of the second query is read. A DBNull in the
                            ' image column leaves ImgCl blank.
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                If Not (IsDBNull(dt.Rows(0)(msg(1852121)))) Then
                                    buffer = dt.Rows(0)(msg(1852121))
                                    ' The bytes are decoded by Image.FromStream. The stream is
                                    ' left open, as GDI+ needs it for as long as the image is in
                                    ' use.
                                    Dim ms As New MemoryStream(buffer)
                                    ImgCl.Image = Drawing.Image.FromStream(ms)
                                    ms.Flush()
                                End If
                            End If
                        End If
                    Case 2, 3, 6, 7 'Moi va bo sung
                        If (dt.Rows(0)(msg(6337534)).ToString.Trim = msg(2193)) Then
                            dt = Nothing
                            cParams = ""
                            ' In this branch the checkbox again chooses between two query texts,
                            ' just as it did for the first query.
                            If chkboholderchange.Checked = False Then
                                cParams = cParams & " Select 0 as NEWCLIENT,cl.actype,newr.Clientid,newr.NewClientName,newr.newname,newr.NewClientName,newr.NewClientid," & msg(6348866) & msg(6348925) & _
                                    grViewClient.GetRowCellValue(e.RowHandle, "id")
                            Else
                                cParams = cParams & " Select 0 as NEWCLIENT,cl.actype,newr.Clientid,newr.NewClientName,newr.newname,newr.NewClientName,newr.NewClientid," & msg(6349111) & msg(6349166) & _
                                    grViewClient.GetRowCellValue(e.RowHandle, "id")
                            End If
                            If DBServerType = "MSSQL" Then
                                TempUserID = Rnd()
                                cParams = cParams & " UserID=" & TempUserID
                                Logger.WriteLog(LogCategory.Developer, msg(38023) & cParams)
                                cParams = CommonCryptoEngine.EncryptSql(cParams, msg(38056))
                                Logger.WriteLog(LogCategory.Developer, msg(38089) & cParams)
                            End If
                            dt = ConnectDB.GetDatatable(cParams, G_Constr, G_COMMAND_TYPE, G_PROVIDERS(0), cError, DBServerType)
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                If Not (IsDBNull(dt.Rows(0)(msg(1852121)))) Then
                                    buffer = dt.Rows(0)(msg(1852121))
                                    Dim ms As New MemoryStream(buffer)
                                    ImgCl.Image = Drawing.Image.FromStream(ms)
                                    ms.Flush()
                                End If
                            End If
                        End If
                    Case 4, 5, 6, 7
                        If (dt.Rows(0)(msg(6337567)).ToString.Trim = msg(2193)) Then
                            dt = Nothing
                            cParams = ""


                            ' This branch uses one query text whatever the checkbox state.
                            cParams = cParams & " Select 0 as NEWCLIENT,cl.actype,newr.Clientid,newr.NewClientName,newr.newname,newr.NewClientName,newr.NewClientid," & msg(6349263) & msg(6349316) & _
                                 grViewClient.GetRowCellValue(e.RowHandle, "id")


                            If DBServerType = "MSSQL" Then
                                TempUserID = Rnd()
                                cParams = cParams & " UserID=" & TempUserID
                                Logger.WriteLog(LogCategory.Developer, msg(38023) & cParams)
                                cParams = CommonCryptoEngine.EncryptSql(cParams, msg(38056))
                                Logger.WriteLog(LogCategory.Developer, msg(38089) & cParams)
                            End If
                            dt = ConnectDB.GetDatatable(cParams, G_Constr, G_COMMAND_TYPE, G_PROVIDERS(0), cError, DBServerType)
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                If Not (IsDBNull(dt.Rows(0)(msg(1852121)))) Then
                                    buffer = dt.Rows(0)(msg(1852121))
                                    Dim ms As New MemoryStream(buffer)
                                    ImgCl.Image = Drawing.Image.FromStream(ms)
                                    ms.Flush()
                                End If
                            End If

                        End If
                End Select

            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds a new signature row on Enter when the form is in "EDIT" mode.
    ''' </summary>
    Private Sub grViewNSDlAuthSign_KeyDown(sender As Object, e As KeyEventArgs) Handles grViewNSDlAuthSign.KeyDown
        Try
            ' A negative handle is not a data row, so the key is ignored there.
            If grViewNSDlAuthSign.FocusedRowHandle < 0 Then Exit Sub
            If fid = "EDIT" Then
                If e.KeyData = Keys.Return Then
                    ' The new row is added and committed with UpdateCurrentRow. The focused row's
                    ' msg(6337767) column is then set to the view's RowCount, giving it a running
                    ' number.
                    grViewNSDlAuthSign.AddNewRow()
                    Dim bResult = grViewNSDlAuthSign.UpdateCurrentRow()
                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, msg(6337767), grViewNSDlAuthSign.RowCount)

                End If
            End If
        Catch ex As Exception
            ' Any grid error is reported through ShowErrMsg with this form as owner instead of
            ' propagating out of the key event.
            ShowErrMsg(ex, Me)
        End Try
    End Sub
End Class
