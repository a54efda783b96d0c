' Sets up the cell editors for the grvwkradirector grid view on loUsrKRADetails. Five grid lookup
' editors each get their rows from a separate database query. A set of text editors then get
' length limits, letter casing, formats and masks. SetKRADirectorRepositoryItems runs five
' identical load-and-bind blocks in order and then configures the text editors, all inside one
' Try, so an exception stops whatever setup is left. The blocks share lsQuery, lsError and ldtData
' and reset them between uses, and each overwrites the shared modGlobal.gstrRandomKey; Option
' Compare Text makes every = and <> string comparison here ignore case.
Option Compare Text

Imports TORVEDOR.Service
Imports System.Net.Mail
Imports DevExpress
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Text editor capped at two characters, with its edit value formatted as numeric by
    ''' SetKRADirectorRepositoryItems.
    ''' </summary>
    Friend repotxtkracode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Grid lookup editors filled by the query blocks in order 1 to 5 and attached as ColumnEdit of
    ''' grvwkradirector columns; an editor stays unbound when its query returns no rows.
    ''' </summary>
    Friend repoglukra5 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoglukra4 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoglukra3 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoglukra2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoglukra1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' Can be called again to reload, since each lookup's DataSource is cleared and rebound and the
    ''' text settings are simply reassigned. It must run after loUsrKRADetails and its grid view
    ''' exist, because every bound lookup is written into one of its columns.
    ''' </summary>
    Friend Sub SetKRADirectorRepositoryItems()
        Try
            Dim lsQuery As String
            Dim lsError As String = ""
            Dim ldtData As New DataTable
            lsQuery = ""
            ' The query is completed only for the database type checked here: a random value from
            ' Rnd is kept in gstrRandomKey, appended, logged, encrypted with EncryptSql and logged
            ' again. For other types lsQuery reaches GetDataTable as it was reset just above.
            If modGlobal.gstrDbType = "" Then
                modGlobal.gstrRandomKey = CStr(Rnd())
                lsQuery = lsQuery & "" & modGlobal.gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
            End If
            ' GetDataTable takes the connection string, the user name and the first entry of
            ' garrDatabase, and reports failure through lsError. A non-blank lsError is shown
            ' before the row check runs, so a failed query leaves repoglukra1 and its column as
            ' they were.
            ldtData = modDatabase.GetDataTable(lsQuery, modGlobal.gstrConnectionString, modGlobal.gstrUserName, modGlobal.garrDatabase(0), lsError, modGlobal.gstrDbType)
            If lsError <> "" Then modGlobal.ShowError(New Exception(lsError), Nothing)
            If ldtData IsNot Nothing AndAlso ldtData.Rows.Count > 0 Then
                With repoglukra1
                    ' Clearing DataSource first makes the editor drop the previous view before
                    ' binding the new one, so a repeated call shows the fresh rows.
                    .DataSource = Nothing
                    .DataSource = ldtData.DefaultView
                    .DisplayMember = ""
                    .ValueMember = ""
                    .AutoHeight = False
                    ' The popup opens as soon as the user starts typing in the cell, and the Space
                    ' key closes it again.
                    .ImmediatePopup = True
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .NullText = ""
                End With
                loUsrKRADetails.grvwkradirector.Columns("").ColumnEdit = repoglukra1
            End If
            ' Resetting before the next block matters: lsQuery is built by appending, so keeping
            ' it would prefix the next query with this one's text, and a left-over lsError could
            ' be shown again by the next check even if that query succeeded.
            ldtData = Nothing
            lsError = ""
            lsQuery = ""
            If modGlobal.gstrDbType = "" Then
                ' Each block draws a new random value and overwrites gstrRandomKey, so after the
                ' method ends it holds the value from the last block that ran this branch.
                modGlobal.gstrRandomKey = CStr(Rnd())
                lsQuery = lsQuery & "" & modGlobal.gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
            End If
            ldtData = modDatabase.GetDataTable(lsQuery, modGlobal.gstrConnectionString, modGlobal.gstrUserName, modGlobal.garrDatabase(0), lsError, modGlobal.gstrDbType)
            If lsError <> "" Then modGlobal.ShowError(New Exception(lsError), Nothing)
            ' As in the first block, a Nothing or zero-row table skips binding, so repoglukra2
            ' keeps whatever data it had and its column editor is not replaced.
            If ldtData IsNot Nothing AndAlso ldtData.Rows.Count > 0 Then
                With repoglukra2
                    .DataSource = Nothing
                    .DataSource = ldtData.DefaultView
                    .DisplayMember = ""
                    .ValueMember = ""
                    .AutoHeight = False
                    .ImmediatePopup = True
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .NullText = ""
                End With
                loUsrKRADetails.grvwkradirector.Columns("").ColumnEdit = repoglukra2
            End If
            ldtData = Nothing
            lsError = ""
            lsQuery = ""
            If modGlobal.gstrDbType = "" Then
                modGlobal.gstrRandomKey = CStr(Rnd())
                lsQuery = lsQuery & "" & modGlobal.gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
            End If
            ldtData = modDatabase.GetDataTable(lsQuery, modGlobal.gstrConnectionString, modGlobal.gstrUserName, modGlobal.garrDatabase(0), lsError, modGlobal.gstrDbType)
            If lsError <> "" Then modGlobal.ShowError(New Exception(lsError), Nothing)
            If ldtData IsNot Nothing AndAlso ldtData.Rows.Count > 0 Then
                With repoglukra3
                    .DataSource = Nothing
                    .DataSource = ldtData.DefaultView
                    .DisplayMember = ""
                    .ValueMember = ""
                    .AutoHeight = False
                    .ImmediatePopup = True
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .NullText = ""
                End With
                loUsrKRADetails.grvwkradirector.Columns("").ColumnEdit = repoglukra3
            End If
            ldtData = Nothing
            lsError = ""
            lsQuery = ""
            If modGlobal.gstrDbType = "" Then
                modGlobal.gstrRandomKey = CStr(Rnd())
                lsQuery = lsQuery & "" & modGlobal.gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
            End If
            ldtData = modDatabase.GetDataTable(lsQuery, modGlobal.gstrConnectionString, modGlobal.gstrUserName, modGlobal.garrDatabase(0), lsError, modGlobal.gstrDbType)
            If lsError <> "" Then modGlobal.ShowError(New Exception(lsError), Nothing)
            If ldtData IsNot Nothing AndAlso ldtData.Rows.Count > 0 Then
                With repoglukra4
                    .DataSource = Nothing
                    .DataSource = ldtData.DefaultView
                    .DisplayMember = ""
                    .ValueMember = ""
                    .AutoHeight = False
                    .ImmediatePopup = True
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .NullText = ""
                End With
                loUsrKRADetails.grvwkradirector.Columns("").ColumnEdit = repoglukra4
            End If
            ldtData = Nothing
            lsError = ""
            lsQuery = ""
            If modGlobal.gstrDbType = "" Then
                modGlobal.gstrRandomKey = CStr(Rnd())
                lsQuery = lsQuery & "" & modGlobal.gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & lsQuery)
            End If
            ldtData = modDatabase.GetDataTable(lsQuery, modGlobal.gstrConnectionString, modGlobal.gstrUserName, modGlobal.garrDatabase(0), lsError, modGlobal.gstrDbType)
            If lsError <> "" Then modGlobal.ShowError(New Exception(lsError), Nothing)
            If ldtData IsNot Nothing AndAlso ldtData.Rows.Count > 0 Then
                ' This is the last lookup block; after it the method moves on to the text editors
                ' whether or not this query returned rows.
                With repoglukra5
                    .DataSource = Nothing
                    .DataSource = ldtData.DefaultView
                    .DisplayMember = ""
                    .ValueMember = ""
                    .AutoHeight = False
                    .ImmediatePopup = True
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .NullText = ""
                End With
                loUsrKRADetails.grvwkradirector.Columns("").ColumnEdit = repoglukra5
            End If
            ' From here on only editor properties are set and no data is loaded. MaxLength caps
            ' typed characters and CharacterCasing.Upper converts typed letters, so typing abc
            ' into a name cell shows ABC and a 31st character is refused.
            repotxtkraname.Name = ""
            ' These two settings go to the editor held by loUsrKRADetails, while the neighbouring
            ' lines set editors on this form.
            loUsrKRADetails.repotxtkraname.CharacterCasing = CharacterCasing.Upper
            loUsrKRADetails.repotxtkraname.MaxLength = 30
            repotxtkrapan.CharacterCasing = CharacterCasing.Upper
            repotxtkrapan.MaxLength = 10
            repotxtkrapan.Name = ""
            ' The mask checks input against a regular expression, and with auto-complete turned
            ' off the editor adds no characters itself. Together with MaxLength 10 and upper
            ' casing, this bounds what can be entered.
            repotxtkrapan.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
            repotxtkrapan.Mask.EditMask = ""
            repotxtkrapan.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            repotxtkrauid.MaxLength = 12
            ' Numeric EditFormat governs how the edit value is formatted while editing, and
            ' MaxLength 12 still limits the text length.
            repotxtkrauid.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkrauid.Name = ""
            repotxtkraRelId.MaxLength = 16
            ' MaxLength 2 accepts at most two characters, so 07 is accepted and a third digit is
            ' refused.
            repotxtkracode.MaxLength = 2
            repotxtkracode.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkraadd1.MaxLength = 36
            repotxtkraadd1.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd1.Name = ""
            repotxtkraadd2.MaxLength = 36
            repotxtkraadd2.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd2.Name = ""
            repotxtkraadd3.MaxLength = 36
            repotxtkraadd3.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd3.Name = ""
            repotxtkrapin.MaxLength = 6
            repotxtkrapin.Name = ""
            repotxtkracity.MaxLength = 36
            repotxtkracity.CharacterCasing = CharacterCasing.Upper
            repotxtkracity.Name = ""
            repotxtkraotherstate.MaxLength = 75
            repotxtkraotherstate.CharacterCasing = CharacterCasing.Upper
            repotxtkraotherstate.Name = ""
            repotxtkradesignation.MaxLength = 20
            repotxtkradesignation.CharacterCasing = CharacterCasing.Upper
            repotxtkradesignation.Name = ""
            repotxtkramobileno.MaxLength = 25
            repotxtkramobileno.CharacterCasing = CharacterCasing.Upper
            ' The mobile number combines upper casing, a 25-character limit and a numeric edit
            ' format.
            repotxtkramobileno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkramobileno.Name = ""
            repotxtkraemailid.MaxLength = 50
            ' Capital letters typed here are turned to lower case, and the same regular-expression
            ' mask setup as the PAN editor follows.
            repotxtkraemailid.CharacterCasing = CharacterCasing.Lower
            repotxtkraemailid.Name = ""
            repotxtkraemailid.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
            repotxtkraemailid.Mask.EditMask = ""
            repotxtkraemailid.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            repotxtkranameasperpan.MaxLength = 135
            repotxtkranameasperpan.CharacterCasing = CharacterCasing.Upper
            repotxtkranameasperpan.Name = ""
            repotxtkraeid.MaxLength = 30
            repotxtkraeid.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkraeid.Name = ""
            repotxtkrarefid.MaxLength = 20
            repotxtkrarefid.CharacterCasing = CharacterCasing.Upper
            repotxtkrarefid.Name = ""
            repotxtkrarefcode.MaxLength = 10
            repotxtkrarefcode.CharacterCasing = CharacterCasing.Upper
            repotxtkrarefcode.Name = ""
        Catch ex As Exception
            modGlobal.ShowError(ex, Nothing)
        End Try
    End Sub
End Class
