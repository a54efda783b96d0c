' Shows the tbl_ClientNSDLpoaDet rows for one common number and holder in a grid, and shows the
' stored instruction_Signed image for a clicked row. The caller must call setpara before the form
' loads, because the Load handler builds its query from the fields that setpara fills. Load binds
' the query result to the grid and formats its columns. The focus handlers record row handles and
' column indexes in shared fields, and the click handler reads them to choose the row for a second
' query, which is bound to PicNSDLpoasign. Row and focus changes clear the picture and pass
' strFileName to KillFileInUse.
Option Compare Text
Imports DevExpress.XtraEditors
Public Class frmNSDLPOASignDisplay
    Dim LngCommonNo As Integer = 0
    ''' <summary>
    ''' Row handles recorded by FocusedRowChanged; BeforeLeaveRow compares them and RowClick reads
    ''' Temp_CurRow.
    ''' </summary>
    Dim Temp_BeforeRow As Integer = 0
    Dim Temp_ColVisibleIndex As Integer = 0
    ''' <summary>
    ''' Despite its name, this holds the visible index of the column that just received focus, not
    ''' the previous one.
    ''' </summary>
    Dim Temp_BeforeColVisibleIndex As Integer = 0
    Dim Temp_CurRow As Integer = 0
    Dim strClientname As String = ""
    Dim strClientid As String = ""
    Dim strFileName As String = ""
    Public Sub New()
        MyBase.New()
        ' The wait form is shown before the controls are built; Load hides it on both its success
        ' path and its no-data path.
        WaitForm.Instance.Visible = True
        InitializeComponent()
    End Sub

    Private Sub Btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Parameters are untyped, so gcommonno is converted when it is stored in the Integer field.
    ''' gcholder becomes strClientid, the holder filter used by both queries.
    ''' </summary>
    Public Sub setpara(ByVal gcommonno, ByVal gcclientname, ByVal gcholder)
        LngCommonNo = gcommonno
        strClientname = gcclientname
        strClientid = gcholder
    End Sub
    Private Sub frmNSDLPOASignDisplay_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' KeyData includes the modifier keys, so this matches exactly Ctrl+Q and not Q on its
            ' own.
            If (e.KeyData = (Keys.Control Or Keys.Q)) Then
                Me.Close()
            ElseIf (e.KeyCode = Keys.F4) Then
                Dim dr As DialogResult = XtraMessageBox.Show("Do you wish to save the Selected Details..?", "Attention " + Me.Text)
            End If
        Catch ex As Exception
            showerr(ex, Me)
        End Try
    End Sub
    Private Sub frmNSDLPOASignDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ddtmain As DataTable
        Dim strmainsql As String = ""
        Dim strerr As String = ""
        Try
            strmainsql = ""
            strmainsql = strmainsql + " select"
            ' Number comes from Row_Number over ascending EffectiveFrom and EffectiveTill, so the
            ' S.No values do not depend on the query's final ORDER BY.
            strmainsql = strmainsql + " (Row_Number() Over(Order by Effectivefrom, EffectiveTill))as Number,"
            strmainsql = strmainsql + " Holder,"
            strmainsql = strmainsql + " Relationship,"
            strmainsql = strmainsql + " percent_Holding,"
            ' Style 103 renders the date as dd/mm/yyyy. The substrings rebuild that same text, so
            ' the column becomes a string. RowClick matches against it with the same conversion.
            strmainsql = strmainsql + " substring(convert(char(10),EffectiveFrom,103),1,2)+'/'+substring(convert(char(10),EffectiveFrom,103),4,2) "
            strmainsql = strmainsql + "+'/'+substring(convert(char(10),EffectiveFrom,103),7,4)as EffectiveFrom,"
            strmainsql = strmainsql + " substring(convert(char(10),EffectiveTill,103),1,2)+'/'+substring(convert(char(10),EffectiveTill,103),4,2) "
            strmainsql = strmainsql + "+'/'+substring(convert(char(10),EffectiveTill,103),7,4) as EffectiveTill, "
            strmainsql = strmainsql + "instruction_ReceivedDt ,instruction_Signed,"
            strmainsql = strmainsql + " Clientid from tbl_ClientNSDLpoaDet "
            strmainsql = strmainsql + " Inner Join Relationmaster on "
            strmainsql = strmainsql + " tbl_ClientNSDLpoaDet.Holder_rel = Relationmaster.Relationcode"
            strmainsql = strmainsql + " where tbl_ClientNSDLpoaDet.Commonno = " & LngCommonNo & ""
            ' Single quotes in the holder are doubled so the value stays inside the SQL literal;
            ' LngCommonNo is concatenated as a bare number.
            strmainsql = strmainsql + " and tbl_ClientNSDLpoaDet.holder = '" & Replace(strClientid, "'", "''") & "'"
            strmainsql = strmainsql + " and tbl_ClientNSDLpoaDet.RecordSource ='3' "
            strmainsql = strmainsql + " order by EffectiveFrom Desc"


            ddtmain = ExecDataTable(strmainsql, gcon, gCommondatabase, gServerList(0), strerr, Nothing)
            ' A Nothing result is treated as a failed query: the user is told and the form closes.
            ' An empty result leaves the grid unbound and unformatted, but the client label is
            ' still set.
            If Not ddtmain Is Nothing Then
                If (ddtmain.Rows.Count > 0) Then
                    grConNSDLpoaDet.DataSource = ddtmain.DefaultView
                    FormatGridViewstrmain()
                End If
            Else
                WaitForm.Instance.Visible = False
                Dim dr As DialogResult = XtraMessageBox.Show("Problems on Getting The Data" & vbCrLf & "Call Your Software Team", "Attention " + Me.Text)
                Me.Close()
                Exit Sub
            End If

            lblclientname.Text = strClientname
            WaitForm.Instance.Visible = False
        Catch ex As Exception
            showerr(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Assumes the view has at least seven columns, auto-created from the bound table in query
    ''' order. Columns from instruction_Signed onward keep their default settings.
    ''' </summary>
    Private Sub FormatGridViewstrmain()
        grVWNSDLpoaDet.Columns(0).Caption = "S.No"
        grVWNSDLpoaDet.Columns(0).Width = 25
        grVWNSDLpoaDet.Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(0).FieldName = "Number"

        grVWNSDLpoaDet.Columns(1).Caption = "Holder"
        grVWNSDLpoaDet.Columns(1).Width = 25
        grVWNSDLpoaDet.Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(1).FieldName = "Holder"

        grVWNSDLpoaDet.Columns(2).Caption = "Relation"
        grVWNSDLpoaDet.Columns(2).Width = 25
        grVWNSDLpoaDet.Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(2).FieldName = "Relationship"

        grVWNSDLpoaDet.Columns(3).Caption = "%"
        grVWNSDLpoaDet.Columns(3).Width = 10
        grVWNSDLpoaDet.Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(3).FieldName = "percent_Holding"

        grVWNSDLpoaDet.Columns(4).Caption = "From"
        grVWNSDLpoaDet.Columns(4).Width = 10
        grVWNSDLpoaDet.Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(4).FieldName = "EffectiveFrom"

        grVWNSDLpoaDet.Columns(5).Caption = "Till"
        grVWNSDLpoaDet.Columns(5).Width = 10
        grVWNSDLpoaDet.Columns(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(5).FieldName = "EffectiveTill"

        grVWNSDLpoaDet.Columns(6).Caption = "Ins Date"
        grVWNSDLpoaDet.Columns(6).Width = 10
        grVWNSDLpoaDet.Columns(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        grVWNSDLpoaDet.Columns(6).FieldName = "instruction_ReceivedDt"

        ' i is also incremented inside the body, so this loop adds five rows (i = 0, 2, 4, 6, 8),
        ' not ten.
        If (grVWNSDLpoaDet.RowCount = 0) Then
            For i As Integer = 0 To 9
                grVWNSDLpoaDet.AddNewRow()
                i = i + 1
            Next
        End If
    End Sub
    Private Sub grVWNSDLpoaDet_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grVWNSDLpoaDet.BeforeLeaveRow
        ' The picture is cleared only when the last recorded focus change moved to a different row
        ' and the focused column is not the first visible one.
        If Temp_BeforeRow <> Temp_CurRow And Temp_BeforeColVisibleIndex <> 0 Then
            KillFileInUse(strFileName)
            PicNSDLpoasign.Image = Nothing
        End If
    End Sub

    Private Sub grVWNSDLpoaDet_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVWNSDLpoaDet.FocusedColumnChanged
        If Not e.PrevFocusedColumn Is Nothing Then
            Temp_ColVisibleIndex = e.PrevFocusedColumn.VisibleIndex
        End If
        Temp_BeforeColVisibleIndex = e.FocusedColumn.VisibleIndex
    End Sub

    Private Sub grVWNSDLpoaDet_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVWNSDLpoaDet.FocusedRowChanged
        Try
            ' Negative handles mark non-data rows in the grid; RowClick skips anything below zero.
            Temp_BeforeRow = e.PrevFocusedRowHandle
            Temp_CurRow = e.FocusedRowHandle
            KillFileInUse(strFileName)
            PicNSDLpoasign.Image = Nothing
        Catch ex As Exception
            showerr(ex, Me)
        End Try
    End Sub
    Private Sub grVWNSDLpoaDet_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVWNSDLpoaDet.RowClick
        Dim DDocVwPic As DataTable
        Dim streffectfrom As String = ""
        Dim streffectTill As String = ""
        Dim Strmainsql As String = ""
        Dim StrErr As String = ""
        Try
            ' This is true whenever the column has not changed since the last
            ' FocusedColumnChanged, so a click normally clears the old image before a new one is
            ' loaded.
            If grVWNSDLpoaDet.FocusedColumn.VisibleIndex = Temp_BeforeColVisibleIndex Then
                KillFileInUse(strFileName)
                PicNSDLpoasign.Image = Nothing
            End If
            If Temp_CurRow >= 0 Then
                ' Rows with an empty Holder are ignored and leave the picture as it is.
                If grVWNSDLpoaDet.GetRowCellValue(Temp_CurRow, "Holder").ToString <> "" Then
                    streffectfrom = grVWNSDLpoaDet.GetRowCellValue(Temp_CurRow, "EffectiveFrom")
                    ' streffectTill actually receives the Relationship cell and is used below as
                    ' the Relationship filter.
                    streffectTill = grVWNSDLpoaDet.GetRowCellValue(Temp_CurRow, "Relationship")

                    Strmainsql = ""
                    Strmainsql = Strmainsql + " select instruction_Signed from tbl_ClientNSDLpoaDet "
                    Strmainsql = Strmainsql + " where tbl_ClientNSDLpoaDet.Commonno = " & LngCommonNo & ""
                    Strmainsql = Strmainsql + " and tbl_ClientNSDLpoaDet.holder = '" & Replace(strClientid, "'", "''") & "'"
                    Strmainsql = Strmainsql + " and tbl_ClientNSDLpoaDet.RecordSource ='3' "
                    ' Matches on the dd/mm/yyyy text shown in the grid, so this conversion must
                    ' stay identical to the one in the Load query.
                    Strmainsql = Strmainsql + " and convert(char(10),EffectiveFrom,103) = '" & Replace(streffectfrom, "'", "''") & "'"
                    Strmainsql = Strmainsql + " and Relationship = '" & Replace(streffectTill, "'", "''") & "'"

                    DDocVwPic = ExecDataTable(Strmainsql, gcon, gCommondatabase, gServerList(0), StrErr, Nothing)
                    If Not DDocVwPic Is Nothing Then
                        If DDocVwPic.Rows.Count > 0 Then
                            ' WinForms throws if a property is bound twice, so any earlier Picture
                            ' binding is removed first. Binding to the table shows the first
                            ' matching row.
                            PicNSDLpoasign.DataBindings.Clear()
                            PicNSDLpoasign.DataBindings.Add(New System.Windows.Forms.Binding("Picture", DDocVwPic, "instruction_Signed"))
                        Else
                            ' Zero matching rows leaves the picture empty and the focused-row
                            ' colour unchanged.
                            Dim dr As DialogResult = XtraMessageBox.Show("Problems on Picture Storage" & vbCrLf & "Call Your Software Team", "Attention " + Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    Else
                        Dim dr As DialogResult = XtraMessageBox.Show("Problems on Getting The Data" & vbCrLf & StrErr & vbCrLf & "Call Your Software Team", "Attention " + Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' The navy focused-row colour is applied only after an image binding
                    ' succeeded.
                    grVWNSDLpoaDet.Appearance.FocusedRow.BackColor = Color.Navy
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            showerr(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same strFileName field that the row and focus handlers pass to KillFileInUse.
    ''' </summary>
    Private Sub PicDPDematSign_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicNSDLpoasign.MouseDown
        Try
            If strFileName = "" Then
                Exit Sub
            End If
        Catch ex As Exception
            showerr(ex, Me)
        End Try
    End Sub
End Class
