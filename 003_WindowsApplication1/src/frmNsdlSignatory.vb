' Shows the authorised signatories for one client in a read-only grid and, when a row is clicked,
' shows that signatory's image. Load fetches the list through Getdata with the client number. Each
' row click runs a second Getdata query filtered by the row's Id and binds the picture to it. Both
' steps reuse the shared whereclause and sig_dt fields.
Imports TORVEDOR

Public Class frmNsdlSignatory
    Dim whereclause As String = ""
    ''' <summary>
    ''' Must be set before the form is shown, because Load uses it for the list query.
    ''' </summary>
    Public pncommonclientnumber As Integer
    Dim sig_dt As DataTable = New DataTable

    Private Function displaysignatorylist(ByVal clientnumber As Integer)
        Try
            whereclause = ""
            ' For client 42, whereclause becomes just "42".
            whereclause = whereclause & "" & clientnumber
            sig_dt = Getdata(whereclause, Nothing)
            If Not sig_dt Is Nothing Then
                grconNsdlSignatory.DataSource = sig_dt
                grvwNsdlSignatory.OptionsBehavior.Editable = False
                grvwNsdlSignatory.Columns("Id").Caption = "Name Of Authorised Signatory"
                grvwNsdlSignatory.Columns("pan").Caption = "PAN"
                grvwNsdlSignatory.Columns("ADDRESSPROOF").Caption = "Index"
            End If
        Catch ex As Exception
            handleerror(ex, Me)
        End Try
    End Function

    Private Sub frmNsdlSignatory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Authorised Signatory"

            displaysignatorylist(pncommonclientnumber)
        Catch ex As Exception
            handleerror(ex, Me)
        End Try
    End Sub
    Private Sub grvwNsdlSignatory_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwNsdlSignatory.RowCellClick
        Try
            ' A negative handle means no data row is focused.
            If grvwNsdlSignatory.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            PictureEdit1.Image = Nothing
            ' Clearing the bindings first keeps each click from adding another Image binding.
            PictureEdit1.DataBindings.Clear()
            whereclause = ""
            ' The filter holds only the signid, with no client number. For Id 7 it reads " and
            ' signid= 7".
            whereclause = whereclause & (" and signid= " & grvwNsdlSignatory.GetRowCellValue(grvwNsdlSignatory.FocusedRowHandle, "Id"))
            ' This replaces sig_dt, but the grid keeps the earlier table as its DataSource.
            sig_dt = Getdata(whereclause, Nothing)
            PictureEdit1.DataBindings.Add(New Binding("Image", sig_dt, "ADDRESSPROOF"))

        Catch ex As Exception
            handleerror(ex, Me)
        End Try
    End Sub

End Class
