' Extends a mail-merge form with extra editor controls, a close guard and load-time setup. Option
' Compare Text makes string comparisons in this file case-insensitive, including the
' empty-connection check. On load, letter names from a query result fill the letter combo, a grid
' check-edit is mapped to decimal values, and the date and bounce-email filters get defaults.
' Whether the form can close depends on the flag blIsFormClosing, which the close handler reads on
' every close attempt.
Option Compare Text

Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm
    'TRI-888 

    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpEmailSendStart As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlRiskprofile As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmbRiskprofile As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkSeniorCitizen As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlAddressModify As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkSendOnBothaddress As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkIndividualPdf As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbpagEmailBody As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rchtxtEmailBody As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents chkactiveclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdWhatsApp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboDateCriteria As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lbldatecriteria As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Starts False, as every Boolean field does, so the form cannot close until this is set True.
    ''' </summary>
    Dim blIsFormClosing As Boolean
    Private RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    ''' <summary>
    ''' Cancels every close attempt while the flag is False, including the title-bar close button.
    ''' </summary>
    Private Sub FrmMailMergeNewRichedit_Formclosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If (blIsFormClosing = False) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub FrmMailMergeNewRichedit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lsQuery As String = String.Empty
        Dim ldt_EmailTemplate As New DataTable
        Try

            ' Tab indexes are zero-based, so this hides the fourth page while keeping it in the
            ' collection.
            tabMain.TabPages.Item(3).PageVisible = False
            Dim dt As New System.Data.DataTable

            lsQuery = ""
            ' The query is only built here when the connection string is empty; otherwise an empty
            ' query string is passed to the database call.
            If gscnnSQLConnection = "" Then
                gsMechineCode = Rnd()
                lsQuery = lsQuery + "select querycode from ccmsbackuplicdetail where backuplickey = '" + gsMechineCode
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.NORMAL, " Select query Error : " + lsQuery)
                lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SELECTQUERY")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.NORMAL, " Select query Error : " + lsQuery)
            End If

            dt = GetdtfromDatabasepathIncludeEnterAndQuotes(lsQuery, gscnnSQLConnection)

            ' Each result row must have a LETTERNAME column; its values, in row order, replace the
            ' combo's items.
            Dim loLetterNames = dt.Rows.Cast(Of Object)().Select(Function(loRow) CType(loRow, DataRow)).Select(Function(loRow) loRow("LETTERNAME"))
            CboLetterName.Properties.Items.Clear()
            CboLetterName.Properties.Items.AddRange(loLetterNames.ToArray())

            ' Decimal values match numeric columns: 1 shows checked, 0 shows unchecked, and a null
            ' cell shows grayed rather than unchecked.
            RepositoryItemCheckEdit1.ValueChecked = 1D
            RepositoryItemCheckEdit1.ValueUnchecked = 0D
            RepositoryItemCheckEdit1.ValueGrayed = 0D
            RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed

            chkIgnoreBlankEmail.Checked = True
            nchkEntireDate.Checked = True

            'Date 
            ddpFromdate.EnterMoveNextControl = True
            ddpTodate.EnterMoveNextControl = True
            ' The advancing-caret mask moves the caret to the next date part once a part is typed,
            ' and Enter moves focus to the next control.
            ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ' The date range panel starts disabled, with both ends set to today.
            pnlDate.Enabled = False
            ddpFromdate.EditValue = Date.Today()
            ddpTodate.EditValue = Date.Today()

            ddpEmailSendStart.EnterMoveNextControl = True
            ddpEmailSendEnd.EnterMoveNextControl = True
            ddpEmailSendStart.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ddpEmailSendEnd.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ' Same defaults for the bounce-email send range: the panel is disabled, and both ends
            ' are set to today.
            pnlBounceEmail.Enabled = False
            ddpEmailSendStart.EditValue = Date.Today()
            ddpEmailSendEnd.EditValue = Date.Today()

        Catch ex As Exception
            ' Any failure above stops the remaining setup, and the exception goes to the shared
            ' handler along with this form.
            HandleException(ex, Me)
        End Try


    End Sub


End Class
