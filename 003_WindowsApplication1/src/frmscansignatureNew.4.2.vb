' Shows a client's scanned signature when a grid row is clicked, and adds numbered rows to the
' authorised-signatory grid when Enter is pressed. For a click, the client number from the clicked
' row drives a flag lookup in TBLCLMAST, then a second query against one of three signature tables
' chosen by leActype. Option Compare Text makes the "=" string tests case-insensitive, so a flag
' stored as "y" still counts as scanned.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Data.OleDb
Imports System.Data
Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub grViewClient_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grViewClient.RowCellClick
        Dim lcQuery As String = ""
        Dim lcErrStr As String = ""

        Dim imgfile As String = (gcLocalOutPutFolder & "\" & "image.bmp")

        ' Both picture controls are cleared first, so a client without a matching signature leaves
        ' the picture blank rather than showing the previous client's image.
        ImgCl.Image = Nothing

        If Not AxImgMain Is Nothing Then
            AxImgMain.Image = Nothing
        End If
        Dim dt As DataTable

        lcQuery = ""
        lcQuery += " SELECT TBLCLMAST.CLDSIGNSCANNED, TBLCLMAST.CCDSLSIGNSCANNED,TBLCLMAST.CNSDLSIGNSCANNED "
        lcQuery += " FROM TBLCLMAST"
        lcQuery += " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")

        dt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ' VB runs only the first Case whose list matches. So 3, 5 and 7 reach only the
                ' CLDSIGNSCANNED check, 6 reaches only CCDSLSIGNSCANNED, and only 4 reaches
                ' CNSDLSIGNSCANNED. Any other value shows nothing.
                Select Case leActype.EditValue
                    Case 1, 3, 5, 7

                        ' A DBNull flag becomes an empty string through ToString, which fails this
                        ' test, so no image query runs.
                        If dt.Rows(0).Item("CLDSIGNSCANNED").ToString.Trim = "Y" Then
                            ' dt is reused, so the flag row is discarded here and dt then holds
                            ' the image query result.
                            dt = Nothing

                            lcQuery = ""
                            lcQuery += " SELECT TBLLDCLSIGNATURE.PSCANNEDIMAGE "
                            lcQuery += " FROM TBLLDCLSIGNATURE"
                            lcQuery += " WHERE TBLLDCLSIGNATURE.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")
                            dt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

                            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                                ' A NULL image column is skipped, which leaves the picture
                                ' cleared.
                                If Not IsDBNull(dt.Rows(0).Item("PSCANNEDIMAGE")) Then
                                    Dim my_image() As Byte = CType(dt.Rows(0).Item("PSCANNEDIMAGE"), Byte())
                                    ' Image.FromStream needs its stream to stay open for as long
                                    ' as the image is used, so the stream is not closed in this
                                    ' branch.
                                    Dim my_ms As New MemoryStream(my_image)
                                    ImgCl.Image = System.Drawing.Image.FromStream(my_ms)
                                    my_ms.Flush()
                                End If
                            End If

                        End If
                    Case 2, 3, 6, 7

                        If dt.Rows(0).Item("CCDSLSIGNSCANNED").ToString.Trim = "Y" Then
                            dt = Nothing

                            lcQuery = ""
                            lcQuery += " SELECT TBLCDSLCLSIGNATURE.PSCANNEDIMAGE "
                            lcQuery += " FROM TBLCDSLCLSIGNATURE"
                            lcQuery += " WHERE TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")
                            dt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

                            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                                If Not IsDBNull(dt.Rows(0).Item("PSCANNEDIMAGE")) Then
                                    Dim my_image() As Byte = CType(dt.Rows(0).Item("PSCANNEDIMAGE"), Byte())
                                    Dim my_ms As New MemoryStream(my_image)
                                    ImgCl.Image = System.Drawing.Image.FromStream(my_ms)
                                    my_ms.Flush()
                                End If
                            End If

                        End If
                    Case 4, 5, 6, 7

                        If dt.Rows(0).Item("CNSDLSIGNSCANNED").ToString.Trim = "Y" Then
                            dt = Nothing

                            lcQuery = ""
                            lcQuery += " SELECT TBLNSDLCLSIGNATURE.PSCANNEDIMAGE "
                            lcQuery += " FROM TBLNSDLCLSIGNATURE"
                            lcQuery += " WHERE TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")
                            dt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

                            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                                If Not IsDBNull(dt.Rows(0).Item("PSCANNEDIMAGE")) Then
                                    Dim my_image() As Byte = CType(dt.Rows(0).Item("PSCANNEDIMAGE"), Byte())
                                    Dim my_ms As New MemoryStream(my_image)
                                    ImgCl.Image = System.Drawing.Image.FromStream(my_ms)
                                    my_ms.Flush()
                                End If
                            End If

                        End If
                End Select
            End If


        End If

    End Sub
    ''' <summary>
    ''' Enter appends a row only while the form is in insert mode ("I"). The row is committed with
    ''' UpdateCurrentRow before NREFERENCENO is set to the view's current row count, which numbers
    ''' it by position. Any exception goes to CatchOperations together with this form.
    ''' </summary>
    Private Sub grViewNSDlAuthSign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grViewNSDlAuthSign.KeyDown
        Try
            ' Negative handles mean the focus is not on an ordinary data row, so no row is added
            ' from there.
            If grViewNSDlAuthSign.FocusedRowHandle < 0 Then Exit Sub

            If Me.mcUact = "I" Then
                If e.KeyData = Keys.Enter Then
                    grViewNSDlAuthSign.AddNewRow()
                    grViewNSDlAuthSign.UpdateCurrentRow()
                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "NREFERENCENO", grViewNSDlAuthSign.RowCount)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
