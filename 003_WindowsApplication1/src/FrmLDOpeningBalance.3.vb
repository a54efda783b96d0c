' Shows account opening balances in a grid and lets the user jump to an account through a search
' dialog. On load, the form disables Save and Find, locks the credit, debit and current-balance
' columns, fills the branch, chit fund and exchange lists, and fills the grid. Ctrl shortcuts call
' the same handlers as the buttons. Find builds a scheme filter from the checked firms, gets its
' query from objLdmasterdetails, and focuses the grid row the dialog returns. Option Compare Text
' makes string comparisons in this file case-insensitive.
Option Compare Text

Partial Public Class FrmLDOpeningBalance
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objLdmasterdetails As TORVEDOR.clsLdmasterdetails

    Private Sub FrmLDOpeningBalance_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.R AndAlso e.Control Then
                BtnRefresh1.Focus()
                BtnRefresh1_Click(sender, e)
            ElseIf e.KeyCode = Keys.P AndAlso e.Control Then
                BtnPrinter.Focus()
                BtnPrinter_Click(sender, e)
            ElseIf e.KeyCode = Keys.S AndAlso e.Control AndAlso BtnSave.Enabled Then
                BtnSave.Focus()
                BtnSave_Click(sender, e)
            ElseIf e.KeyCode = Keys.F AndAlso e.Control AndAlso BtnFind.Enabled Then
                BtnFind.Focus()
                BtnFind_Click(sender, e)
            ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
                BtnExit.Focus()
                BtnExit_Click(sender, e)
            End If

        Catch ex As Exception
            ErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDOpeningBalance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Me.Left = 0
            Me.Top = 0
            BtnSave.Enabled = False
            BtnFind.Enabled = False
            ' Locking these three columns leaves only the other grid columns editable.
            grVwOpeningBalance.Columns("CREDIT").OptionsColumn.AllowEdit = False
            grVwOpeningBalance.Columns("DEBIT").OptionsColumn.AllowEdit = False
            grVwOpeningBalance.Columns("CURBALANCE").OptionsColumn.AllowEdit = False
            loadBranch()
            loadchitfund()
            loadexchange()
            filldatagridview()
            ' Hides the shared wait form only after every list and the grid have loaded.
            WaitForm.Instance.Visible = False
        Catch ex As Exception
            ErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub ChkcmbFirm_CloseUp(sender As Object, e As EventArgs)
        filldatagridview()
    End Sub

    Private Sub LeBranch_EditValueChanged(sender As Object, e As EventArgs)
        loadexchange()
    End Sub

    Private Sub LeBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles LeBranch.KeyDown
        If e.KeyCode = Keys.Space Then
            LeBranch.ShowPopup()
        End If
    End Sub

    Private Sub leexchange_KeyDown(sender As Object, e As KeyEventArgs) Handles leexchange.KeyDown
        If e.KeyCode = Keys.Space Then
            leexchange.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Loading firms when the handle is created fills the list before its popup can first open.
    ''' </summary>
    Private Sub ChkcmbFirm_HandleCreated(sender As Object, e As EventArgs) Handles ChkcmbFirm.HandleCreated
        loadFirms()
    End Sub

    Private Sub ChkcmbFirm_KeyDown(sender As Object, e As KeyEventArgs) Handles ChkcmbFirm.KeyDown
        If e.KeyCode = Keys.Space Then
            ChkcmbFirm.ShowPopup()
        End If
    End Sub

    Private Sub BtnPrinter_Click(sender As Object, e As EventArgs) Handles BtnPrinter.Click
        Dim frmPrint As New FrmLDOpeningBalPrint
        frmPrint.Show()
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Try
            Dim sCusSelectQry As String = ""

            ' Each '*' token in the checked firm values becomes '2' inside the IN list, so
            ' "'1','*'" becomes "'1','2'".
            Dim cond As String = String.Format("AND DL.SCHEMEID IN ({0})", ChkcmbFirm.EditValue.ToString().Replace("'*'", "'2'"))
            sCusSelectQry = objLdmasterdetails.getLdOpeningBalance(CCM, 2, CStr(leexchange.EditValue), LeBranch.Text, cond, DbType)

            If DbType = "MSSQL" Then
                ' For MSSQL the returned text is decrypted, then cut at the first "OCBALANCE" (in
                ' any case), keeping only the part before it; without a match the whole text is
                ' kept.
                sCusSelectQry = CCMService.Common.CommonCryptoEngine.DecryptSql(sCusSelectQry, "<SQL_DECRYPT_KEY>")
                Dim spArray() As String = Split(sCusSelectQry, "OCBALANCE", -1, CompareMethod.Text)
                sCusSelectQry = spArray(0)
            End If

            Dim Finder As New frmCommonSearch
            With Finder
                .pcSearchFormCap = "OPENING BALANCE"
                .SearchSQL = sCusSelectQry
                ' The dialog searches by account name and current balance.
                .SearchFiledsList = "ACNAME,CURBALANCE"
                .ShowDialog()
            End With
            ' The first '|' field is the account name used to locate the grid row; an empty result
            ' leaves focus unchanged.
            Dim strReturn() As String = Split(Finder.pcSearchRetString, "|", -1, CompareMethod.Text)
            If Finder.pcSearchRetString <> "" Then
                grVwOpeningBalance.FocusedRowHandle = grVwOpeningBalance.LocateByValue("ACNAME", strReturn(0))
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandling(ex, Me)
        End Try
    End Sub

End Class
