' Marks mailing-list grid rows as approved and keeps each row's approval and exclusion flags
' apart. The approval refresh reloads the grid, then queries the distinct unit manager,
' unit-in-charge and initial combinations stored for the chosen letter and sub-letter. It sets
' approval to 1 on grid rows matching one of those combinations. When the system locale equals
' CRYP_ENCRYPT, the query gets a random encryption ID filter and is encrypted before loading.
Option Compare Text

Imports TORVEDOR.FCW.Core
Imports System.Data
Imports TORVEDOR.FCW.Crypto
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPdfViewer
Imports System.Data.OleDb
Imports DevExpress.Utils.Extensions
Imports System.Data.Common
Imports clientlevel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports Microsoft.VisualBasic.ApplicationServices
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.CodeParser
Imports System
Imports DevExpress.XtraEditors


Partial Public Class FrmMailMergeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub prgrefreshapproval()
        ' The grid is reloaded first so the approval flags land on freshly loaded rows. Any
        ' exception is shown to the user through ShowErrorMessage instead of being raised.
        Try
            Call prgMailingList()

            Dim strSql As String = ""
            Dim dtSupervisor As New DataTable
            Dim getDatacond As String = ""
            strSql = ""

            strSql += "select distinct unitmanagerid, unit_in_charge, initial"
            ' The letter and sub-letter names are trimmed, upper-cased and have single quotes
            ' doubled before going into the literals, matching the UPPER() applied to the columns.
            strSql = strSql & " FROM LeasingApplication.mailing_list a, LeasingApplication.letter_master m  where A.LETTER_ID = M.LETTER_ID and UPPER(m.LETTER_NAME)='" & UCase(Me.CboLetterName.Text.Trim).Replace("'", "''") & "'"
            strSql = strSql & " and UPPER(m.sub_LETTER_NAME)='" & UCase(Me.cbosublettername.Text.Trim).Replace("'", "''") & "'"
            strSql += " ORDER BY unitmanagerid ASC "

            If clsLoad.classLoadCodes.envSystemLocale = CRYP_ENCRYPT Then
                clsLoad.classLoadCodes.envEncryptID = Rnd()
                ' The filter is spliced in just before ORDER BY, so this replace relies on the
                ' spaces around ORDER BY in the clause above. Rnd() yields a value from 0 up to
                ' but not including 1.
                strSql = strSql.Replace(" ORDER BY ", " and LK_ENCRYPT_ID = " & clsLoad.classLoadCodes.envEncryptID & " ORDER BY ")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Personal, "......FrmMailMergeMaster.vb - prgrefreshapproval() - Encrypt with ID Connected>>" + strSql)
                strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "YOUR_SQL_ENCRYPTION_KEY")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Personal, "......FrmMailMergeMaster.vb - prgrefreshapproval() - After Encryption Connected>>" + strSql)

            End If
            dtSupervisor = clsLoad.classLoadCodes.clsLoadSupervisor(strSql, clsLoad.classLoadCodes.envSystemLocale)
            If dtSupervisor.Rows.Count > 0 Then
                For i As Integer = 0 To dtSupervisor.Rows.Count - 1

                    ' Every supervisor row is compared with every grid row. For example, a result
                    ' of U01, A, X sets approval on each grid row holding u01, a, x after
                    ' trimming, because the comparison ignores case.
                    For r As Integer = 0 To grvwMailingList.RowCount - 1
                        If UCase(grvwMailingList.GetRowCellValue(r, "unitmanagerid").ToString.Trim) = UCase(dtSupervisor.Rows(i)("unitmanagerid").ToString.Trim) And UCase(grvwMailingList.GetRowCellValue(r, "unit_in_charge").ToString.Trim) = UCase(dtSupervisor.Rows(i)("unit_in_charge").ToString.Trim) And UCase(grvwMailingList.GetRowCellValue(r, "initial").ToString.Trim) = UCase(dtSupervisor.Rows(i)("initial").ToString.Trim) Then

                            grvwMailingList.SetRowCellValue(r, "approval", 1)
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            clsLoad.classLoadCodes.ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub grvwMailingList_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwMailingList.CellValueChanging
        ' Keeps the two flags exclusive: setting exclude to 1 clears approval, and setting
        ' approval to 1 clears exclude. Setting either one to 0 leaves the other as it is.
        If e.Column.FieldName = "exclude" Then
            If e.Value = 1 Then
                grvwMailingList.SetRowCellValue(e.RowHandle, "approval", 0)
            End If
        Else

            If e.Column.FieldName = "approval" Then
                If e.Value = 1 Then
                    grvwMailingList.SetRowCellValue(e.RowHandle, "exclude", 0)
                End If
            End If
        End If
    End Sub

    Private Sub bbiUploadPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frm2 As New frmEkycFinalpdf
        frm2.p_formcode = "frmEkycFinalpdf"
        frm2.StartPosition = FormStartPosition.CenterParent
        Dim result As DialogResult

        result = frm2.ShowDialog(Me)
        ' The dialog result is not used. The form is disposed as soon as it closes because forms
        ' shown with ShowDialog are not disposed automatically.
        frm2.Dispose()
    End Sub

    Private Sub tabctrlMailmerge_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabctrlMailmerge.SelectedPageChanged

    End Sub
End Class
