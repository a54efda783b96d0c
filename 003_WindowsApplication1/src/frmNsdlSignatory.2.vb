''' <summary>
''' Lists the signatories linked to one client in a grid and shows a chosen signatory's scanned
''' signature. pncommonclientnumber must be set before the form loads, because the Load handler
''' passes it to loaddata. loaddata joins local tables with tables reached through a database link
''' and binds the result to the grid. Clicking a row re-queries the image by that row's signatory ID
''' and binds it to PictureEdit1. Both steps reuse lcsql and lodatatable, so a click overwrites the
''' field holding the grid's table.
''' </summary>
Public Class frmNsdlSignatory
    Dim lcsql As String = ""
    Dim lodatatable As New DataTable
    Public pncommonclientnumber As Integer
    Private Function loaddata(ByVal mncommonclientnumber As Integer)
        Try
            lcsql = ""
            ' Because every join is inner, putting the client filter in the last ON clause limits
            ' rows just as a WHERE would.
            lcsql += " select tblnsdlcorposignatorymember.NSIGNATORYID , " & _
                      "  tblnsdlcorposignatorymember.CSIGNATORYNAME, " & _
                      " tblnsdlcorposignatorymember.pscannedimage " & _
                      " from tblnsdlcldetails " & _
                      " inner join dpnsdl.tblcorporateclientsignature@cmnsdllink tblcorporateclientsignature " & _
                      " on tblnsdlcldetails.cclientboid = tblcorporateclientsignature.cclientboid " & _
                      " inner join dpnsdl.tblcorporatesignatory@cmnsdllink tblcorporatesignatory " & _
                      " on tblcorporateclientsignature.ncorporatesignatoryid = tblcorporatesignatory.ncorporatesignatoryid " & _
                      " inner join tblnsdlcorposignatorymember " & _
                      " on tblcorporatesignatory.nsignatoryid = tblnsdlcorposignatorymember.nsignatoryid " & _
                      " and tblnsdlcldetails.ncommonclientnumber = " & mncommonclientnumber
            lodatatable = GetDataTable(lcsql)
            ' When GetDataTable returns Nothing the grid stays unbound and the caption lookups,
            ' which need these column names, are skipped.
            If lodatatable IsNot Nothing Then
                grconNsdlSignatory.DataSource = lodatatable
                grvwNsdlSignatory.OptionsBehavior.Editable = False
                grvwNsdlSignatory.Columns("NSIGNATORYID").Caption = "Signatory ID"
                grvwNsdlSignatory.Columns("CSIGNATORYNAME").Caption = "Signatory Name"
                grvwNsdlSignatory.Columns("PSCANNEDIMAGE").Caption = "Signature"
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    Private Sub frmNsdlSignatory_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Text = "Corporate Signatures"
            loaddata(pncommonclientnumber)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwNsdlSignatory_RowCellClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwNsdlSignatory.RowCellClick
        Try
            ' A negative handle is not a data row, so there is no ID to query.
            If grvwNsdlSignatory.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            PictureEdit1.Image = Nothing
            ' The old binding must go first, since binding EditValue a second time raises an
            ' error.
            PictureEdit1.DataBindings.Clear()
            lcsql = ""
            lcsql += " select tblnsdlcorposignatorymember.pscannedimage " & _
                     "   from tblnsdlcorposignatorymember " & _
                     " where tblnsdlcorposignatorymember.NSIGNATORYID= " & grvwNsdlSignatory.GetRowCellValue(grvwNsdlSignatory.FocusedRowHandle, "NSIGNATORYID")
            lodatatable = GetDataTable(lcsql)
            ' The editor shows the first returned row's image.
            PictureEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", lodatatable, "PSCANNEDIMAGE"))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
