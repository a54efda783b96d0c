' Maintains mail-merge letter templates on a form that can only be closed through a confirmed
' Exit. On load it fills the document type combo, partly based on a global configuration entry,
' sets up two check editors and loads the document list. Save asks for confirmation and passes a
' concurrency check and required-field checks. It then looks up the row for the letter name and
' sub letter pair and builds an INSERT or an UPDATE. The two rich edit documents are sent as
' Oracle BLOB parameters in one transaction, after which the entry is cleared and the lists
' reload. Option Compare Text makes every string comparison in this file case-insensitive.
Option Compare Text

#Region "IMPORTS"

Imports System.Data.OleDb
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Registry
Imports DevExpress.Xpo.DB
Imports System.IO
Imports DevExpress.Xpo
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils.Text
Imports DevExpress.XtraSpreadsheet.Export

Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports WindowsApplication1.FrmGenerateLetter
Imports DevExpress.XtraRichEdit.API.Native
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraRichEdit

#End Region
Partial Public Class FrmMailMergeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents HeaderFooterRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.HeaderFooterRibbonPageGroup
    Friend WithEvents TextRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TextRibbonPageGroup
    Friend WithEvents SymbolsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.SymbolsRibbonPageGroup
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RichEditBarController2 As DevExpress.XtraRichEdit.UI.RichEditBarController

    ''' <summary>
    ''' Starts False and is set True only in CmdExit_Click; nothing in this file sets it back.
    ''' </summary>
    Private canClose As Boolean
    Private RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents CboLetterName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cbosublettername As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cTxtLetterDesc As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Saved in Doc format into the TEMPLATETEXT column.
    ''' </summary>
    Friend WithEvents templateRichEditControl As DevExpress.XtraRichEdit.RichEditControl
    ''' <summary>
    ''' Saved as HTML into the EMAILTEMPLATE column.
    ''' </summary>
    Friend WithEvents rchtxtEmailBody As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton

    Private Sub FrmMailMergeMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form closes only once canClose is True, which only a confirmed Exit sets; every other
        ' close attempt, including the window's close button, is cancelled here.
        If (canClose = False) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        ' Answering No leaves canClose False, so the form stays open.
        If XtraMessageBox.Show("Are you sure [Close] this form?", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            canClose = True
            ' The flag must be set before Close, because Close raises FormClosing, which cancels
            ' unless canClose is True.
            MyBase.Close()
        End If
    End Sub

    Private Sub FrmMailMergeMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Items.Add returns the new item's index. Types 1 to 10 are always added in this
            ' order, and the later types are appended after them.
            CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 1")
            Dim IdxOfCtx As Integer = CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 2")
            CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 3")
            Dim IdxOfFlo As Integer = CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 4")
            Dim IdxOfHF As Integer = CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 5")
            CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 6")
            Dim IdxOfAWB As Integer = CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 7")
            Dim IdxOfAWBPri As Integer = CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 8")
            CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 9")
            CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 10")
            ' Because comparison is case-insensitive, "true" or "TRUE" in this configuration entry
            ' also adds types 11 to 14.
            If GblConfigValues(16) = "True" Then
                CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 11")
                Dim IdxOfCounter As Integer = CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 12")
                CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 13")
                Dim IdxOfKeyInControlReleaseLetter As Integer = CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 14")
            End If
            ' Type 15 is added only when the same entry equals "SEA" in any letter case, so it
            ' never appears together with types 11 to 14.
            Select Case GblConfigValues(16)
                Case "SEA"
                    CboLetterName.Properties.Items.Add($"DOCUMENT TYPE 15")
            End Select

            ' Checked maps to decimal 1, while unchecked, grayed and null all map to 0, so a null
            ' bound value displays as unchecked.
            RepositoryItemCheckEdit2.ValueChecked = 1D
            RepositoryItemCheckEdit2.ValueUnchecked = 0D
            RepositoryItemCheckEdit2.ValueGrayed = 0D
            RepositoryItemCheckEdit2.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked

            RepositoryItemCheckEdit1.ValueChecked = 1D
            RepositoryItemCheckEdit1.ValueUnchecked = 0D
            RepositoryItemCheckEdit1.ValueGrayed = 0D
            RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked


            ' Runs only after the combo and editors are set up. Any exception in these steps goes
            ' to ShowError, and the form still opens.
            Call LoadDocumentList()


        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Try
            ' Nothing is saved unless the user confirms. The sub category is shown trimmed and
            ' upper-cased, the same form it is stored in.
            If XtraMessageBox.Show("Save New Document Type with Sub Category " & cbosublettername.Text.Trim.ToUpper, "Confirm " & ParentForm.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                '###################################################
                'CHECK CONCURENCY
                '###################################################
                Dim cnt As String = "FrmMailMergeMaster-Save"
                Dim msg As String = ""
                ' A False result ends the save before any validation or database work.
                If (modGeneral.CheckConcurrency(cnt, msg) = False) Then
                    Exit Sub
                End If
                '###################################################

                'Check to see if there is text to save

                If CboLetterName.Text.Trim = "" Then
                    ' A blank or whitespace-only document type stops the save and moves focus back
                    ' to the combo. Only this field and the description are required, so the sub
                    ' letter may be blank.
                    Dim result As DialogResult = XtraMessageBox.Show($"Document Type number is empty. Please enter document type number before saving this document.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    CboLetterName.Focus()
                    Exit Sub
                End If

                If cTxtLetterDesc.Text.Trim = "" Then
                    ' The description is checked after trimming but stored untrimmed and in its
                    ' original case.
                    Dim result As DialogResult = XtraMessageBox.Show($"Document Type description is empty. Please enter document type description before saving this document.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cTxtLetterDesc.Focus()
                    Exit Sub
                End If



                Dim ScriptSet As String = String.Empty 'SCRIPT FOR UPDATE

                Dim strsql As String = ""
                Dim dt As New DataTable

                '#######################################################

                'WHEN NEW LETTER
                strsql = ""
                strsql += "select * from MailMergeLetters"
                ' The key is normalised as trimmed, upper-cased text with single quotes doubled,
                ' for example o'neil becomes 'O''NEIL'. The INSERT and UPDATE use the same
                ' normalisation, so the lookup and the write address the same row.
                strsql = strsql & " where LetteRName = '" & CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "'"
                strsql = strsql & " and SubLetter = '" & cbosublettername.Text.Trim.ToUpper.Replace("'", "''") & "'"

                If modGeneral.DbPANELTYPE = "ORACLE" Then
                    ' On an Oracle panel, a token from Rnd is kept in modGeneral.SqlRandomToken
                    ' and appended as an SQL line comment. The statement is logged, encrypted and
                    ' logged again before it reaches GetDataTable.
                    modGeneral.SqlRandomToken = CStr(Rnd())
                    strsql = strsql & " --" & modGeneral.SqlRandomToken
                    Logger.WriteLog(LogCategory.Debug, "SQL: " & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strsql)
                End If

                dt = modGeneral.GetDataTable(strsql, DbPANELTYPE)

                '######################################
                strsql = ""
                ' Zero matching rows produce an INSERT. One or more rows produce an UPDATE of
                ' every row with that letter name and sub letter.
                If dt.Rows.Count = 0 Then
                    strsql = "INSERT INTO MAILMERGELETTERS "
                    strsql += "(ID, "
                    strsql += "LETTERNAME, "
                    strsql += "LETTERDESC, "
                    strsql += "SubLetter, TEMPLATETEXT, EMAILTEMPLATE) "
                    strsql += "VALUES ("
                    ' The ID column receives the literal 'WINNO'.
                    strsql += "'WINNO', "
                    strsql = strsql & "'" & CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "', "
                    strsql = strsql & "'" & cTxtLetterDesc.Text.Replace("'", "''") & "', "
                    strsql += " "
                    strsql = strsql & "'" & cbosublettername.Text.Trim.ToUpper.Replace("'", "''") & "', "
                    ' :TEMPLATETEXT and :EMAIL are bind placeholders filled by the BLOB parameters
                    ' below. The UPDATE uses them in the same order.
                    strsql += ":TEMPLATETEXT, :EMAIL)"
                Else
                    strsql = "UPDATE MAILMERGELETTERS "
                    strsql += "SET "
                    strsql = strsql & " LETTERDESC = '" & cTxtLetterDesc.Text.Replace("'", "''") & "', "
                    strsql += " TEMPLATETEXT = :TEMPLATETEXT, "
                    strsql += " EMAILTEMPLATE = :EMAIL"
                    strsql = strsql & " where LetteRName = '" & CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "'"
                    strsql = strsql & " and SubLetter = '" & cbosublettername.Text.Trim.ToUpper.Replace("'", "''") & "'"
                End If


                '###########################################
                Dim conn As New OracleConnection()
                ' The connection uses the module-level server and user name and the first element
                ' of DbPASSWORD. The write always goes through the Oracle client, whatever
                ' DbPANELTYPE holds.
                Dim connOrcl As String = "Data Source = " & DbSERVERNAME & "; User Id = " & DbUSERNAME & "; Password = " & DbPASSWORD(0) & "; Enlist = true"
                conn = New OracleConnection(connOrcl)
                conn.Open()
                Dim cmd As OracleCommand = conn.CreateCommand()
                Dim trans As OracleTransaction
                ' The transaction begins outside the inner Try, so a failure to open or begin
                ' reaches the outer handler with nothing to roll back.
                trans = conn.BeginTransaction()
                Try
                '###########################################

                Dim aBLOBImage As Byte() = Nothing
                ' Each document gets its own stream, so each byte array holds exactly one
                ' serialised document.
                Dim memStream As New MemoryStream()
                Dim memStream2 As New MemoryStream()
                ' Save the current RichEditControl content to the memory stream.
                Dim aBLOBHtml As Byte() = Nothing


                '###########################################

                templateRichEditControl.SaveDocument(memStream, DevExpress.XtraRichEdit.DocumentFormat.Doc)
                ' Save the memory stream to the byte array.
                aBLOBImage = memStream.ToArray()


                ' The email body is stored as HTML bytes, while the template above is stored as a
                ' binary Doc.
                rchtxtEmailBody.SaveDocument(memStream2, DevExpress.XtraRichEdit.DocumentFormat.Html)

                ' Save the memory stream to the byte array.
                aBLOBHtml = memStream2.ToArray()

                '###########################################
                Dim i As Integer
                cmd.CommandText = strsql

                '###########################################

                'ADD PARAMATER
                Dim nParam As OracleParameter = New OracleParameter() With {
                    .OracleDbType = OracleDbType.Blob,
                    .ParameterName = "TEMPLATETEXT",
                    .Value = aBLOBImage
                }

                ' OracleCommand binds by position unless BindByName is set. Adding nParam before
                ' nParam2 therefore matches the placeholder order in both statements.
                Dim nParam2 As OracleParameter = New OracleParameter() With {
                    .OracleDbType = OracleDbType.Blob,
                    .ParameterName = "EMAIL",
                    .Value = aBLOBHtml
                }
                Dim parX As OracleParameter = cmd.Parameters.Add(nParam)
                Dim parY As OracleParameter = cmd.Parameters.Add(nParam2)
                ' The affected row count is kept in i but not checked, so an UPDATE that matches
                ' no rows still commits.
                i = cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                ' Commit is reached only after the statement succeeds.
                trans.Commit()
                Catch
                    ' Any failure rolls back and is rethrown to the outer handler, which skips the
                    ' clear, the reloads and the success message.
                    trans.Rollback()
                    Throw
                Finally
                    ' Runs on success and on failure, releasing the transaction, command and
                    ' connection in that order.
                    trans.Dispose()
                    cmd.Dispose()
                    conn.Dispose()
                End Try


                '################################################
                Call ClearEntry()
                ' The sub letter list reloads after the entry is cleared, so it reflects the row
                ' just written.
                Call LoadSubLetterNames()
                '################################################

                Dim resultSaved As DialogResult = XtraMessageBox.Show($"Document type details successfully created.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The document list reloads only after the user dismisses the success message.
                Call LoadDocumentList()


            End If
        Catch ex As Exception
            ' Reports any failure from the save, including a rethrown database error.
            ShowError(ex, Me)
        End Try
    End Sub


End Class
