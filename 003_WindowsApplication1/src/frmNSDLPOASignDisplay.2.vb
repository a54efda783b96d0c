' Shows the active POA records linked to one common client number and holder flag in a grid, and
' shows a row's scanned signature image when that row is clicked. The caller creates the form,
' whose constructor raises the wait form, and must call setpara before the form loads, because the
' Load handler builds its query from the client number and holder stored there. Load fills the
' grid and sets up its columns through SetGrid. The focus-change handlers record the old and new
' row and column positions in fields, and the leave-row and click handlers read them to clear or
' fetch the picture. Each change of focused row clears the picture, so an image stays shown only
' from a row click until the next row move.
Option Compare Text

Imports DevExpress.XtraEditors
Public Class frmNSDLPOASignDisplay
    ''' <summary>
    ''' Common client number set by setpara and joined, unquoted, into both queries as an integer.
    ''' </summary>
    Dim mncommonno As Integer = 0
    ''' <summary>
    ''' Visible column indexes and row handles recorded by the focus-change handlers; BeforeLeaveRow
    ''' and RowClick read these fields instead of their own event arguments, so they depend on the
    ''' focus events having fired first.
    ''' </summary>
    Private mnOldCol As Integer = 0
    Private mnOldRow As Integer = 0
    Private mnNewCol As Integer = 0
    Private mnNewRow As Integer = 0

    Private mcClientname As String = ""
    ''' <summary>
    ''' Holder flag compared with CHOLDERFLAG in both queries, with single quotes doubled before it
    ''' is placed in the SQL text.
    ''' </summary>
    Private mcHolder As String = ""

    ''' <summary>
    ''' Name passed to RemoveSignature each time the picture is cleared, and tested by the picture's
    ''' MouseDown handler.
    ''' </summary>
    Private mcPnsdlPoaSignFileName As String = ""

    ''' <summary>
    ''' Raises the wait form before the designer controls are built; the Load handler lowers it
    ''' again.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

    End Sub
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Must run before the form is shown, since Load reads all three values; CInt and CStr convert
    ''' the untyped arguments, so a value that cannot convert throws here to the caller.
    ''' </summary>
    Public Sub setpara(ByVal gcommonno As Object, ByVal gcclientname As Object, ByVal gcholder As Object)
        mncommonno = CInt(gcommonno)
        mcClientname = CStr(gcclientname)
        mcHolder = CStr(gcholder)
    End Sub

    Private Sub frmNSDLPOASignDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+Q is the close shortcut; F4, with or without modifiers, only shows a reminder
            ' of that shortcut.
            If e.Control AndAlso e.KeyCode = Keys.Q Then
                Me.Close()
            ElseIf e.KeyCode = Keys.F4 Then
                XtraMessageBox.Show("can not Quit form, press Cntrl+Q", "ZENSATRO - " & Me.Text)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmNSDLPOASignDisplay_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim lcquery As String = ""
        Dim lcerrfield As String = ""

        Try
            lcquery = ""
            ' Joins the client-POA link to the POA master on DP id and POA id, and the master to
            ' its signature rows on DP id, POA id and signatory id. It keeps only links for this
            ' client and holder that have no deactivation date and a CADDDELFLAG of 'A'. The eight
            ' fields are selected in the order SetGrid expects by index.
            lcquery += "SELECT TBLNSDLCLPOA.NCOMMONCLIENTNUMBER,TBLNSDLCLPOA.CPOAID,TBLNSDLPOA.CPOASHORTNAME ,"
            lcquery += " TBLNSDLPOA.CSIGNATORYID,TBLNSDLPOASIGN.CSIGNIMPORTED,"
            lcquery += " TBLNSDLCLPOA.CHOLDERFLAG , TBLNSDLCLPOA.CADDDELFLAG, TBLNSDLCLPOA.DDEACTIVATIONDATE "
            lcquery += " FROM TBLNSDLCLPOA, TBLNSDLPOA, TBLNSDLPOASIGN"
            lcquery += " WHERE TBLNSDLCLPOA.CDPID = TBLNSDLPOA.CDPID"
            lcquery += " AND TBLNSDLCLPOA.CPOAID=TBLNSDLPOA.CPOAID"
            lcquery += " AND TBLNSDLPOA.CDPID=TBLNSDLPOASIGN.CDPID"
            lcquery += " AND TBLNSDLPOA.CPOAID=TBLNSDLPOASIGN.CPOAID"
            lcquery += " AND TBLNSDLPOA.CSIGNATORYID=TBLNSDLPOASIGN.CSIGNATORYID"
            lcquery = lcquery + " AND TBLNSDLCLPOA.NCOMMONCLIENTNUMBER=" & mncommonno & " "
            lcquery += " AND TBLNSDLCLPOA.DDEACTIVATIONDATE IS NULL"
            lcquery = lcquery + " AND TBLNSDLCLPOA.CHOLDERFLAG='" & Replace(mcHolder, "'", "''") & "' "
            lcquery += " AND TBLNSDLCLPOA.CADDDELFLAG='A'"

            Dim xPOAdtl As DataTable = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrfield)

            ' A table with no rows leaves the grid unbound and skips SetGrid without any message;
            ' only a Nothing result shows the no-data message and closes the form.
            If xPOAdtl IsNot Nothing Then
                If xPOAdtl.Rows.Count > 0 Then
                    Me.grConNSDLpoaDet.DataSource = xPOAdtl.DefaultView
                    SetGrid()
                End If
            Else
                ' The wait form is lowered before the message box is shown.
                WaitForm.Instance("Loading...", Nothing) = False
                XtraMessageBox.Show("No Data for this Client", "ZENSATRO - " & Me.Text)
                Me.Close()
            End If
            lblclientname.Text = mcClientname
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds grid columns 0 to 7 by position to the eight fields of the Load query, with
    ''' left-aligned cells, a width of 25 for the first four columns and 10 for the rest.
    ''' </summary>
    Private Sub SetGrid()
        grVWNSDLpoaDet.Columns(0).Caption = "CLIENT NUM"
        grVWNSDLpoaDet.Columns(0).Width = 25
        grVWNSDLpoaDet.Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(0).FieldName = "NCOMMONCLIENTNUMBER"

        grVWNSDLpoaDet.Columns(1).Caption = "CLIENT NAME"
        grVWNSDLpoaDet.Columns(1).Width = 25
        grVWNSDLpoaDet.Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(1).FieldName = "CPOAID"

        grVWNSDLpoaDet.Columns(2).Caption = "SHORT NAME"
        grVWNSDLpoaDet.Columns(2).Width = 25
        grVWNSDLpoaDet.Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(2).FieldName = "CPOASHORTNAME"

        grVWNSDLpoaDet.Columns(3).Caption = "SIGNID"
        grVWNSDLpoaDet.Columns(3).Width = 25
        grVWNSDLpoaDet.Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(3).FieldName = "CSIGNATORYID"


        grVWNSDLpoaDet.Columns(4).Caption = "SIGNIMP"
        grVWNSDLpoaDet.Columns(4).Width = 10
        grVWNSDLpoaDet.Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(4).FieldName = "CSIGNIMPORTED"

        grVWNSDLpoaDet.Columns(5).Caption = "HOLDER"
        grVWNSDLpoaDet.Columns(5).Width = 10
        grVWNSDLpoaDet.Columns(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(5).FieldName = "CHOLDERFLAG"

        grVWNSDLpoaDet.Columns(6).Caption = "ADD/DEL"
        grVWNSDLpoaDet.Columns(6).Width = 10
        grVWNSDLpoaDet.Columns(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(6).FieldName = "CADDDELFLAG"


        grVWNSDLpoaDet.Columns(7).Caption = "DACTIVATE"
        grVWNSDLpoaDet.Columns(7).Width = 10
        grVWNSDLpoaDet.Columns(7).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(7).FieldName = "DDEACTIVATIONDATE"

        ' When the view is empty, blank rows are added; the counter is also raised inside the
        ' body, so the loop runs for 0, 2, 4, 6 and 8 and adds five rows.
        If grVWNSDLpoaDet.RowCount = 0 Then
            Dim lnCounter As Integer = 0
            For lnCounter = 0 To 9
                grVWNSDLpoaDet.AddNewRow()
                lnCounter += 1
            Next
        End If
    End Sub

    Private Sub grVWNSDLpoaDet_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grVWNSDLpoaDet.BeforeLeaveRow
        ' Clears the picture on leaving a row only when the recorded new row differs from the
        ' recorded old row and the focused column is not the first visible one (index 0).
        If mnOldRow <> mnNewRow And mnNewCol <> 0 Then
            RemoveSignature(mcPnsdlPoaSignFileName)
            PicNSDLpoasign.Image = Nothing
        End If
    End Sub

    Private Sub grVWNSDLpoaDet_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVWNSDLpoaDet.FocusedColumnChanged
        ' PrevFocusedColumn is Nothing the first time a column takes focus, so mnOldCol keeps its
        ' previous value in that case.
        If e.PrevFocusedColumn IsNot Nothing Then
            mnOldCol = e.PrevFocusedColumn.VisibleIndex
        End If
        mnNewCol = e.FocusedColumn.VisibleIndex
    End Sub

    Private Sub grVWNSDLpoaDet_FocusedRowChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVWNSDLpoaDet.FocusedRowChanged
        Try

            ' Row handles are stored for RowClick, which uses mnNewRow rather than its own event
            ' row; negative handles are stored here and rejected there.
            mnOldRow = e.PrevFocusedRowHandle
            mnNewRow = e.FocusedRowHandle
            RemoveSignature(mcPnsdlPoaSignFileName)
            PicNSDLpoasign.Image = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVWNSDLpoaDet_RowClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVWNSDLpoaDet.RowClick
        Dim lcpoaid As String = ""
        Dim lcSignatoryId As String = ""
        Dim lcquery As String = ""
        Dim lcerrfield As String = ""
        Dim xPOASdtl As DataTable
        Try

            ' Clears any earlier picture when the focused column matches the one recorded by
            ' FocusedColumnChanged.
            If grVWNSDLpoaDet.FocusedColumn.VisibleIndex = mnNewCol Then
                RemoveSignature(mcPnsdlPoaSignFileName)
                PicNSDLpoasign.Image = Nothing
            End If

            ' Negative handles do not point at data rows, so nothing is fetched for them.
            If mnNewRow < 0 Then
                Exit Sub
            End If
            ' A blank POA id, as in the blank rows SetGrid can add, ends the click without a
            ' query.
            If grVWNSDLpoaDet.GetRowCellValue(mnNewRow, "CPOAID").ToString = "" Then
                Exit Sub
            End If
            lcpoaid = CStr(grVWNSDLpoaDet.GetRowCellValue(mnNewRow, "CPOAID"))
            lcSignatoryId = CStr(grVWNSDLpoaDet.GetRowCellValue(mnNewRow, "CSIGNATORYID"))

            lcquery = ""
            ' Repeats the Load filter and narrows it to the clicked row's POA id and signatory id,
            ' both quote-escaped, to fetch PSCANNEDIMAGE.
            lcquery += "SELECT TBLNSDLCLPOA.CPOAID,TBLNSDLPOASIGN.PSCANNEDIMAGE, TBLNSDLPOASIGN.CSIGNIMPORTED,TBLNSDLPOA.CSIGNATORYID "
            lcquery += "FROM TBLNSDLCLPOA, TBLNSDLPOA, TBLNSDLPOASIGN WHERE TBLNSDLCLPOA.CDPID = TBLNSDLPOA.CDPID "
            lcquery += " AND TBLNSDLCLPOA.CPOAID = TBLNSDLPOA.CPOAID "
            lcquery += "AND TBLNSDLPOA.CDPID = TBLNSDLPOASIGN.CDPID "
            lcquery += "AND TBLNSDLPOA.CPOAID = TBLNSDLPOASIGN.CPOAID "
            lcquery += "AND TBLNSDLPOA.CSIGNATORYID = TBLNSDLPOASIGN.CSIGNATORYID "
            lcquery = lcquery + "AND TBLNSDLCLPOA.NCOMMONCLIENTNUMBER = " & mncommonno & " "
            lcquery += "AND TBLNSDLCLPOA.DDEACTIVATIONDATE IS NULL "
            lcquery = lcquery + "AND TBLNSDLCLPOA.CHOLDERFLAG = '" & Replace(mcHolder, "'", "''") & "' "
            lcquery += "AND TBLNSDLCLPOA.CADDDELFLAG = 'A' "
            lcquery = lcquery + "AND TBLNSDLPOA.CPOAID = '" & Replace(lcpoaid, "'", "''") & "' "
            lcquery = lcquery + "AND TBLNSDLPOA.CSIGNATORYID = '" & Replace(lcSignatoryId, "'", "''") & "' "
            xPOASdtl = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrfield)
            If xPOASdtl IsNot Nothing Then
                If xPOASdtl.Rows.Count > 0 Then
                    ' Old bindings are cleared first so EditValue keeps a single binding; binding
                    ' to the table shows the image column of its current row, which is the first
                    ' row after loading.
                    PicNSDLpoasign.DataBindings.Clear()
                    PicNSDLpoasign.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", xPOASdtl, "PSCANNEDIMAGE"))
                Else
                    ' Returning here skips the navy focused-row colour, whereas a Nothing table
                    ' falls through to set it without showing a picture.
                    XtraMessageBox.Show("Client has not POA Sign for this holder", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            grVWNSDLpoaDet.Appearance.FocusedRow.BackColor = Color.Navy

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub PicNSDLpoasign_MouseDown(sender As Object, e As MouseEventArgs) Handles PicNSDLpoasign.MouseDown
        Try
            ' mcPnsdlPoaSignFileName is the same name given to RemoveSignature on row changes; an
            ' empty value ends the handler here.
            If mcPnsdlPoaSignFileName = "" Then
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
End Class
