' Drives the client list grid of the auto-process account form by opening a client master form or
' showing a cell's text on double-click, and by laying out and loading signature images on a
' single click. A click on the CLIENTCODE column reads VERIFIEDBY, rearranges the signature
' picture boxes inside grpCDSLAccountSignature, and then calls showSignature once for each image
' that value needs. showSignature builds a query through mocomm, fetches a DataTable and binds its
' IMG column to one picture box. Option Compare Text makes the string tests below, including the
' Select Case on signature kind and the "New" status check, case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Math
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Data.OleDb
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports System.Web
Imports Renci.SshNet
Imports CDSL

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every query string in this file comes from getAutoProcessAccount on this object, whose
    ''' second argument is a numeric selector.
    ''' </summary>
    Dim mocomm As TORVEDOR.clsMasterClientsetting

    ''' <summary>
    ''' A negative FocusedRowHandle covers the case where no data row is focused, such as a group or
    ''' filter row, so nothing is read from it.
    ''' </summary>
    Private Sub grvwClientList_DoubleClick(sender As Object, e As EventArgs) Handles grvwClientList.DoubleClick
        If grvwClientList.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        Try
            If grvwClientList.FocusedColumn.FieldName = "CLIENTCODE" Then
                Dim lcclientcode As String = String.Empty
                ' Selector 12 is looked up with the row's COMMONCLIENTNUMBER, and the returned
                ' string is used directly as the client code for the record-status check.
                lcclientcode = mocomm.getAutoProcessAccount(gcaccoutgroup, 12, "", "", "", "", "", grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "COMMONCLIENTNUMBER"), "", "", "", gccompanyid)
                Dim oValidate As New clsValidate
                Dim lcRecordStatus As String = oValidate.GetRecord(lcclientcode, gccompanyid)
                ' Because Option Compare Text is on, a status of "new" or "NEW" also takes this
                ' branch and opens frmclmastinst with the grid's own CLIENTCODE.
                If lcRecordStatus = "New" Then
                    Dim nfrmclmastinst = New frmclmastinst()
                    nfrmclmastinst.mbcalledfromverify = True
                    nfrmclmastinst.mcclientcode = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "CLIENTCODE")
                    nfrmclmastinst.Show()
                Else
                    ' These assignments happen before FrmClientMaster_New is created and shown.
                    ' mcclientcode takes the CDSLDPCLIENTCODE cell, mccdslclientcode takes
                    ' CLIENTCODE and mbcCDSLDPCLientCode takes VERIFIEDBY, so the column names do
                    ' not match the target names.
                    mbMasterVerify = True
                    mbcCommonClientCode = String.Empty
                    mcclientcode = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "CDSLDPCLIENTCODE")
                    mccdslclientcode = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "CLIENTCODE")
                    mbcCDSLDPCLientCode = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "VERIFIEDBY")
                    Dim ofrmclmastinst = New FrmClientMaster_New()
                    ofrmclmastinst.mnpcommonclientnumber = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "COMMONCLIENTNUMBER")
                    ofrmclmastinst.Show()

                End If

            ElseIf grvwClientList.FocusedColumn.FieldName <> "PANNUMBER" And grvwClientList.FocusedColumn.FieldName <> "NAME" And grvwClientList.FocusedColumn.FieldName <> "CDSLDPCLIENTCODE" And grvwClientList.FocusedColumn.FieldName <> "EMAILID" Then
                ' Any other column that is not one of the four excluded columns shows its trimmed
                ' text in a dialog. DBNull cells and cells that trim to blank show nothing.
                If Not (IsDBNull(grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, grvwClientList.FocusedColumn.FieldName))) Then
                    If grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, grvwClientList.FocusedColumn.FieldName).ToString().Trim() <> "" Then
                        Dim lcstring As String
                        lcstring = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, grvwClientList.FocusedColumn.FieldName).ToString().Trim()
                        Dim lcResult As System.Windows.Forms.DialogResult = FlyDialog(lcstring, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a failed query or an invalid cast from a grid cell, is passed
            ' to ShowErrorHandler rather than ending the event.
            ShowErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' lcSignature picks which picture box is filled, and lc1 is the account number used in the
    ''' query. Of the optional parameters, only lcISMultipleQuery is read, and only for the digital
    ''' signature case.
    ''' </summary>
    Private Sub showSignature(ByRef lcSQuery As String, lc1 As Integer, ByRef lcSignature As String, Optional lcnextquery As String = "1", Optional ByRef lcnextquery2 As String = "", Optional lcISMultipleQuery As Integer = 1, Optional lcAccountId As String = "0000000")
        Try
            Dim lcerr As String = String.Empty
            Dim lckdtsignature As DataTable
            Dim mcquerystring As String = String.Empty
            Dim ldtvalidate As DataTable
            Select Case lcSignature
                Case CLIENTSIGNATURE
                    ' Old bindings are cleared before a new one is added because a control cannot
                    ' hold two bindings on EditValue. Without this, a second click would throw.
                    picldsignature.DataBindings.Clear()
                    ' Selector 13 takes the account number in the sixth argument position.
                    ' Selectors 14 to 16 take it in the eighth.
                    mcquerystring = mocomm.getAutoProcessAccount(gcaccoutgroup, 13, "", "", "", "", lc1, "", "", "", "", gccompanyid)
                    lckdtsignature = clsDA.GetDataTable(mcquerystring, gcCustomerCommonservice, gcCcmservicePWD, gcpass(0), lcerr, gccompanyid)
                    ' If no table comes back, the binding stays cleared but the current Image is
                    ' left as it is. An empty table explicitly blanks the picture.
                    If Not lckdtsignature Is Nothing Then
                        If lckdtsignature.Rows.Count > 0 Then
                            picldsignature.DataBindings.Add(New Binding("EditValue", lckdtsignature, "IMG"))
                        Else
                            picldsignature.Image = Nothing
                        End If
                    End If
                    lckdtsignature = Nothing
                Case BOSIGNATURE
                    ' The BO picture is refreshed only when mcstDASigningAuthority is "1".
                    ' Otherwise its earlier binding and image are kept, so it may still show
                    ' another client's signature.
                    If mcstDASigningAuthority = "1" Then
                        picBocdslSignature.DataBindings.Clear()
                        mcquerystring = mocomm.getAutoProcessAccount(gcaccoutgroup, 14, "", "", "", "", "", lc1, "", "", "", gccompanyid)
                        lckdtsignature = clsDA.GetDataTable(mcquerystring, gcCustomerCommonservice, gcCcmservicePWD, gcpass(0), lcerr, gccompanyid)
                        If Not lckdtsignature Is Nothing Then
                            If lckdtsignature.Rows.Count > 0 Then
                                picBocdslSignature.DataBindings.Add(New Binding("EditValue", lckdtsignature, "IMG"))
                            Else
                                picBocdslSignature.Image = Nothing
                            End If
                        End If
                    End If
                Case OPERSIGNATURE
                    ' The same rule applies here, with the operations picture gated by
                    ' mcstNSSigningAuthority.
                    If mcstNSSigningAuthority = "1" Then
                        picBonsdlSignature.DataBindings.Clear()
                        mcquerystring = mocomm.getAutoProcessAccount(gcaccoutgroup, 15, "", "", "", "", "", lc1, "", "", "", gccompanyid)
                        ldtvalidate = clsDA.GetDataTable(mcquerystring, gcCustomerCommonservice, gcCcmservicePWD, gcpass(0), lcerr, gccompanyid)
                        If Not ldtvalidate Is Nothing Then
                            If ldtvalidate.Rows.Count > 0 Then
                                picBonsdlSignature.DataBindings.Add(New Binding("EditValue", ldtvalidate, "IMG"))
                            Else
                                picBonsdlSignature.Image = Nothing
                            End If
                        End If
                    End If
                Case CDSDIGITALLY
                    picCDSLPOASignature.DataBindings.Clear()
                    ' The digital signature query also passes lcISMultipleQuery, which is 1 in
                    ' every call in this file.
                    mcquerystring = mocomm.getAutoProcessAccount(gcaccoutgroup, 16, "", "", "", "", "", lc1, lcISMultipleQuery, "", "", gccompanyid)
                    Dim lddigitalsig As DataTable = clsDA.GetDataTable(mcquerystring, gcCustomerCommonservice, gcCcmservicePWD, gcpass(0), lcerr, gccompanyid)
                    If Not lddigitalsig Is Nothing Then
                        If lddigitalsig.Rows.Count > 0 Then
                            picCDSLPOASignature.DataBindings.Add(New Binding("EditValue", lddigitalsig, "IMG"))
                        Else
                            picCDSLPOASignature.Image = Nothing
                        End If
                    End If
            End Select
        Catch ex As Exception
            ShowErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing happens unless the CLIENTCODE column was clicked. COMMONCLIENTNUMBER and VERIFIEDBY
    ''' are converted to Integer, so a DBNull in either throws and is sent to ShowErrorHandler.
    ''' </summary>
    Private Sub grvwClientList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwClientList.RowCellClick
        Try
            If grvwClientList.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If grvwClientList.FocusedColumn.FieldName = "CLIENTCODE" Then
                Dim lcclientcode As String = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "CLIENTCODE")
                Dim lcaccountid As Integer = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "COMMONCLIENTNUMBER")
                Dim lcverifiedby As Integer = grvwClientList.GetRowCellValue(grvwClientList.FocusedRowHandle, "VERIFIEDBY")
                ' VERIFIEDBY values 1, 2 and 4 give one picture the full group width minus 10 at
                ' (6, 29). Values 3 and 5, and every other value, split two pictures side by side.
                ' For example, with a group width of 370, each picture is (370 - 10) / 2 = 180
                ' wide, the first at x 6 and the second at x 185.
                If lcverifiedby = 1 Then
                    grpCDSLAccountSignature.Text = "Beneficial Owner (First Holder) Signature"
                    picldsignature.Width = grpCDSLAccountSignature.Width - 10
                    picldsignature.Location = New Point(6, 29)
                    picBonsdlSignature.Visible = False
                    picBocdslSignature.Visible = False
                    picldsignature.Visible = True
                ElseIf lcverifiedby = 2 Then
                    grpCDSLAccountSignature.Text = "BO (CDSL) Signature"
                    picBocdslSignature.Width = grpCDSLAccountSignature.Width - 10
                    picBocdslSignature.Location = New Point(6, 29)
                    picBonsdlSignature.Visible = False
                    picldsignature.Visible = False
                    picBocdslSignature.Visible = True
                ElseIf lcverifiedby = 3 Then
                    grpCDSLAccountSignature.Text = "Beneficial Owner (First Holder) Signature and BO (CDSL) Signature"
                    picBocdslSignature.Location = New Point(6, 29)
                    picldsignature.Location = New Point(185, 29)
                    picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                    picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                    picBonsdlSignature.Visible = False
                    picBocdslSignature.Visible = True
                    picldsignature.Visible = True
                ElseIf lcverifiedby = 5 Then
                    grpCDSLAccountSignature.Text = "Beneficial Owner (First Holder) Signature and Respective Operations (NSDL) Signature"
                    picBonsdlSignature.Location = New Point(6, 29)
                    picldsignature.Location = New Point(185, 29)
                    picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                    picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                    picBocdslSignature.Visible = False
                    picBonsdlSignature.Visible = True
                    picldsignature.Visible = True
                ElseIf lcverifiedby = 4 Then
                    grpCDSLAccountSignature.Text = "Respective Operations (NSDL) Signature"
                    picBonsdlSignature.Location = New Point(6, 29)
                    picBonsdlSignature.Width = grpCDSLAccountSignature.Width - 10
                    picldsignature.Visible = False
                    picBonsdlSignature.Visible = True
                    picBocdslSignature.Visible = False
                Else
                    grpCDSLAccountSignature.Text = "BO (CDSL) Signature and Respective Operations (NSDL) Signature"
                    picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                    picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                    picBocdslSignature.Location = New Point(6, 29)
                    picBonsdlSignature.Location = New Point(185, 29)
                    picBonsdlSignature.Visible = True
                    picBocdslSignature.Visible = True
                    picldsignature.Visible = False
                End If

                ' Loading is decided separately from layout. Values 2 and 3 load the BO and
                ' digital images. Values 4 and 5 load the operations image. Values 6 and 7 load
                ' all three. Value 1 loads the client image. Any other value loads nothing, so the
                ' pictures keep their previous content.
                If lcverifiedby = 2 Or lcverifiedby = 3 Then
                    showSignature(lcclientcode, lcaccountid, BOSIGNATURE, , , 1)
                    showSignature(lcclientcode, lcaccountid, CDSDIGITALLY, , , 1)
                ElseIf lcverifiedby = 4 Or lcverifiedby = 5 Then
                    showSignature(lcclientcode, lcaccountid, OPERSIGNATURE, , , 1)
                ElseIf lcverifiedby = 6 Or lcverifiedby = 7 Then
                    showSignature(lcclientcode, lcaccountid, BOSIGNATURE, , , 1)
                    showSignature(lcclientcode, lcaccountid, CDSDIGITALLY, , , 1)
                    showSignature(lcclientcode, lcaccountid, OPERSIGNATURE, , , 1)
                ElseIf lcverifiedby = 1 Then
                    showSignature(lcclientcode, lcaccountid, CLIENTSIGNATURE, , , 1)
                End If
                ' Values 3 and 5 also show the first holder picture in the layout above, so its
                ' image is loaded here as well.
                If lcverifiedby = 3 Or lcverifiedby = 5 Then showSignature(lcclientcode, lcaccountid, CLIENTSIGNATURE, , , 1)

            End If
        Catch ex As Exception
            ShowErrorHandler(ex, Me)
        End Try
    End Sub

End Class
