' Shows each consent field from tblckycconsent in a check-box grid and lets the user store which
' fields carry consent. Loading binds the query result to the grid, hides the Consent column and
' ticks every row whose Consent is Y. Save writes Y for ticked rows and N for the rest, one update
' per row, then reloads the grid so the ticks match the stored values. Exit turns the menu entry
' back on and closes the form.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Public Class frmCKYCConsentSetting
    Private moLdcommFunc As LDcommonFunctions = New LDcommonFunctions()
    Private moLDToolBar As LDToolBar = New LDToolBar()
    Private IsExiting As Boolean
    Private loFrmBrowse As FrmCommonBrowse = New FrmCommonBrowse()
    Private mbFormClose As Boolean
    Private mcSourceFile As String
    Private mcTargetFile As String
    Private lcCKYCfilename As String = ""
    Private lcSql As String = ""
    Private lcResult As String = ""
    Private moDataTable As DataTable
    Private lVarList As ArrayList
    Private lcQuery As String = ""
    Dim LnRetval As String

    Private Sub frmCKYCConsentSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0
        ' With the close button disabled, the Exit button is the way out, so the menu entry is
        ' reset there.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        showConsentData()
    End Sub

    Private Sub showConsentData()
        Try
            grvwConsent.OptionsSelection.MultiSelect = True
            grvwConsent.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect

            lcSql = " "
            lcSql = lcSql & " select tblckycconsent.ccolumncaption as ""Field Name"",tblckycconsent.cconsent as ""Consent"" from  tblckycconsent order by ccolumncaption asc "
            moDataTable = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            grconConsent.DataSource = moDataTable

            If grvwConsent.RowCount = 0 Then
                XtraMessageBox.Show("Consent Details not found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' Index 1 is Consent, the second query column, so only the field name stays visible
            ' and the tick marks stand for consent.
            grvwConsent.Columns(1).Visible = False
            With grvwConsent
                For iLoop As Integer = 0 To grvwConsent.RowCount - 1
                    ' Under Option Compare Text this test ignores case, so a stored "y" also ticks
                    ' the row.
                    If grvwConsent.GetRowCellValue(iLoop, "Consent") = "Y" Then
                        grvwConsent.SelectRow(iLoop)
                    End If
                Next
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If XtraMessageBox.Show("Do You Want to Save", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Every row is written, ticked or not, so clearing a tick stores N rather than
                ' leaving the old Y.
                For iLoop = 0 To grvwConsent.RowCount - 1
                    If grvwConsent.IsRowSelected(iLoop) Then
                        lcSql = " "
                        ' Doubling single quotes keeps a caption such as O'Name inside the SQL
                        ' literal as O''Name.
                        lcSql = lcSql & " update tblckycconsent set cconsent='Y' where ccolumncaption='" & grvwConsent.GetRowCellValue(iLoop, "Field Name").ToString.Trim.Replace("'", "''") & "'"
                        moDataTable = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                    Else
                        lcSql = " "
                        lcSql = lcSql & " update tblckycconsent set cconsent='N' where ccolumncaption='" & grvwConsent.GetRowCellValue(iLoop, "Field Name").ToString.Trim.Replace("'", "''") & "'"
                        moDataTable = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                    End If
                    ' A failed update has been shown by the data call; no success is reported then.
                    If Not lcResult.StartsWith("99") Then Exit Sub
                Next
                XtraMessageBox.Show("Consent Setting Save Successfully", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
                ' Reloading rereads the table, so the ticks shown come from the database rather
                ' than from the previous selection.
                showConsentData()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Both flags are set before Close, so any closing logic can tell this exit was
                ' confirmed.
                IsExiting = True
                mbFormClose = True
                With frmMenu
                    .mnuCKYCConsentsetting.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
