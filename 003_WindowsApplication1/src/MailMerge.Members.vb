' Members that the mail merge screens call and no file declares: each with only what its callers use.

' The designer of FrmMailMergeNewRichedit makes and places these; the piece that declared them is in no file.
Partial Public Class FrmMailMergeNewRichedit
    Friend WithEvents AddSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem
    Friend WithEvents AddSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup3 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup4 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup5 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup6 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup7 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ChangeFontBackColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontBackColorItem
    Friend WithEvents ChangeFontColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontColorItem
    Friend WithEvents ChangeFontNameItem1 As DevExpress.XtraRichEdit.UI.ChangeFontNameItem
    Friend WithEvents ChangeFontSizeItem1 As DevExpress.XtraRichEdit.UI.ChangeFontSizeItem
    Friend WithEvents ChangeParagraphBackColorItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphBackColorItem
    Friend WithEvents ChangeParagraphLineSpacingItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem
    Friend WithEvents ChangeTextCaseItem1 As DevExpress.XtraRichEdit.UI.ChangeTextCaseItem
    Friend WithEvents ClearFormattingItem1 As DevExpress.XtraRichEdit.UI.ClearFormattingItem
    Friend WithEvents CopyItem1 As DevExpress.XtraRichEdit.UI.CopyItem
    Friend WithEvents CutItem1 As DevExpress.XtraRichEdit.UI.CutItem
    Friend WithEvents DecreaseIndentItem1 As DevExpress.XtraRichEdit.UI.DecreaseIndentItem
    Friend WithEvents FindItem1 As DevExpress.XtraRichEdit.UI.FindItem
    Friend WithEvents FontSizeDecreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem
    Friend WithEvents FontSizeIncreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem
    Friend WithEvents GalleryChangeStyleItem1 As DevExpress.XtraRichEdit.UI.GalleryChangeStyleItem
    Friend WithEvents IncreaseIndentItem1 As DevExpress.XtraRichEdit.UI.IncreaseIndentItem
    Friend WithEvents InsertMergeFieldItem1 As DevExpress.XtraRichEdit.UI.InsertMergeFieldItem
    Friend WithEvents MakeTextLowerCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem
    Friend WithEvents MakeTextUpperCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PasteItem1 As DevExpress.XtraRichEdit.UI.PasteItem
    Friend WithEvents PasteSpecialItem1 As DevExpress.XtraRichEdit.UI.PasteSpecialItem
    Friend WithEvents RemoveSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem
    Friend WithEvents RemoveSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem
    Friend WithEvents ReplaceItem1 As DevExpress.XtraRichEdit.UI.ReplaceItem
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents RepositoryItemRichEditFontSizeEdit1 As DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents SetDoubleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem
    Friend WithEvents SetSesquialteralParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem
    Friend WithEvents SetSingleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem
    Friend WithEvents ShowAllFieldCodesItem1 As DevExpress.XtraRichEdit.UI.ShowAllFieldCodesItem
    Friend WithEvents ShowAllFieldResultsItem1 As DevExpress.XtraRichEdit.UI.ShowAllFieldResultsItem
    Friend WithEvents ShowLineSpacingFormItem1 As DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem
    Friend WithEvents ToggleBulletedListItem1 As DevExpress.XtraRichEdit.UI.ToggleBulletedListItem
    Friend WithEvents ToggleFontBoldItem1 As DevExpress.XtraRichEdit.UI.ToggleFontBoldItem
    Friend WithEvents ToggleFontDoubleStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem
    Friend WithEvents ToggleFontDoubleUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem
    Friend WithEvents ToggleFontItalicItem1 As DevExpress.XtraRichEdit.UI.ToggleFontItalicItem
    Friend WithEvents ToggleFontStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem
    Friend WithEvents ToggleFontSubscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem
    Friend WithEvents ToggleFontSuperscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem
    Friend WithEvents ToggleFontUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem
    Friend WithEvents ToggleMultiLevelListItem1 As DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem
    Friend WithEvents ToggleNumberingListItem1 As DevExpress.XtraRichEdit.UI.ToggleNumberingListItem
    Friend WithEvents ToggleParagraphAlignmentCenterItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem
    Friend WithEvents ToggleParagraphAlignmentJustifyItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem
    Friend WithEvents ToggleParagraphAlignmentLeftItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem
    Friend WithEvents ToggleParagraphAlignmentRightItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem
    Friend WithEvents ToggleShowWhitespaceItem1 As DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem
    Friend WithEvents ToggleTextCaseItem1 As DevExpress.XtraRichEdit.UI.ToggleTextCaseItem
End Class

' The other program's names that FrmMailMergeNewRichedit's load calls, handing on to this program's own.
Public Module MailMergeMembers
    ' The other program's SQL Server connection, which this program never opens: empty, so the load sends its
    ' query encrypted, as it does for its own database.
    Public gscnnSQLConnection As String = ""
    Public gsMechineCode As String
    ' The database is this program's Oracle (the stand-in), so the mail merge master sends its queries encrypted.
    Public DbPANELTYPE As String = "ORACLE"
    Public ReadOnly Property DbSERVERNAME As String
        Get
            Return gcDataString(0)
        End Get
    End Property
    Public ReadOnly Property DbUSERNAME As String
        Get
            Return gcUserId
        End Get
    End Property
    ' A query's rows through the signed-in login (modGeneral.GetDataTable); with no SQL Server connection the query
    ' came encrypted with its key, and is decrypted first.
    Public Function GetdtfromDatabasepathIncludeEnterAndQuotes(ByVal pcSql As String, ByVal pcConnection As String) As DataTable
        If pcConnection = "" Then pcSql = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSql, "SELECTQUERY")
        Return modGeneral.GetDataTable(pcSql, "")
    End Function
End Module

Namespace Global.Shared
    ' Form titles from the hidden string table (HiddenStrings.vb): the offset is handed on, nothing is decoded.
    Public Module SharedTitles
        Public Function frmTitle(ByVal n As Integer) As String
            Return Global.Resources.StringResources.ReadString(n)
        End Function
    End Module
End Namespace

' The other program's names that FrmMailMergeMaster's load and save call: its panel type, its database login (this
' program's signed-in login) and its data call, handing on to this program's own.
Public NotInheritable Class modGeneral
    Public Shared SqlRandomToken As String
    Public Shared ReadOnly Property DbPANELTYPE As String
        Get
            Return MailMergeMembers.DbPANELTYPE
        End Get
    End Property
    ' Whether another session holds the save's key (FrmMailMergeMaster-Save): no table, procedure or piece of this
    ' program holds such keys, so no check is made and the save goes on (README says so).
    Public Shared Function CheckConcurrency(ByVal pcKey As String, ByRef pcMessage As String) As Boolean
        Return True
    End Function
    ' A query's rows through the signed-in login; on an Oracle panel the query came encrypted with its key.
    Public Shared Function GetDataTable(ByVal pcSql As String, ByVal pcPanelType As String) As DataTable
        If pcPanelType = "ORACLE" Then pcSql = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSql, "<SQL_ENCRYPTION_KEY>")
        Dim lcErr As String = ""
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
    End Function
End Class

Partial Public Class FrmMailMergeMaster
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConMailingList As DevExpress.XtraGrid.GridControl
    ' The password of the login (the client master's DBPassword is another, a single text).
    Private ReadOnly Property DbPASSWORD As String()
        Get
            Return {gcUserPass}
        End Get
    End Property

    ' The document types saved (MAILMERGELETTERS), listed after the load and after each save.
    Private Sub LoadDocumentList()
        grConMailingList.DataSource = modGeneral.GetDataTable("select lettername, subletter, letterdesc from mailmergeletters order by lettername, subletter", "")
    End Sub
    ' The sub categories saved for the document type chosen.
    Private Sub LoadSubLetterNames()
        Dim loTable As New DataTable
        Using loConn As New Oracle.ManagedDataAccess.Client.OracleConnection("Data Source = " & DbSERVERNAME & "; User Id = " & DbUSERNAME & "; Password = " & DbPASSWORD(0))
            loConn.Open()
            Dim loCmd = loConn.CreateCommand()
            loCmd.CommandText = "select distinct subletter from mailmergeletters where upper(lettername) = :letter order by subletter"
            loCmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("letter", CboLetterName.Text.Trim.ToUpper))
            loTable.Load(loCmd.ExecuteReader())
        End Using
        cbosublettername.Properties.Items.Clear()
        cbosublettername.Properties.Items.AddRange(loTable.Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray())
    End Sub
    ' A new entry: the sub category, description, letter and e-mail body emptied.
    Private Sub ClearEntry()
        cbosublettername.Text = ""
        cTxtLetterDesc.Text = ""
        templateRichEditControl.Text = ""
        rchtxtEmailBody.Text = ""
    End Sub
End Class
