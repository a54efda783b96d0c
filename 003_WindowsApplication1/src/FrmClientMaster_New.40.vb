' Fills the lookup editors of the KRA director grid on loUsrKRADetails and sets the limits of its
' text editors. CallKRAGridLookup runs five queries in turn, and each is built the same way. The
' query text comes from FrmLoad.CallDatabase. When objclsGlobal.i64ClearPass is 1, the text is
' extended, logged and encrypted. It is then run through sql.sqlfn_DataTable with the global user,
' key and timeout. A result with rows is bound to one repository lookup, which is attached to a
' grid column; an empty or missing result leaves that editor and column as they were.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Mask
Imports System.Text.RegularExpressions
Imports CCMService
Imports DevExpress.XtraGrid
Imports DevExpress.XtraNavBar
Imports System.Math
Imports DevExpress.Utils.OAuth.Provider
Imports System.ServiceModel
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Lookup editors that CallKRAGridLookup binds to query results; each becomes the ColumnEdit of
    ''' a grvwkradirector column only when its query returns rows.
    ''' </summary>
    Friend repoKraStatusLookup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoKraDesignationLookup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Text editor that CallKRAGridLookup limits to two characters with a numeric edit format.
    ''' </summary>
    Friend c71f80d641a050ca8c1a81161e396f82a As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend repoKraDesignationIdLookup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoKraSecondDesignationLookup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoKraTypeLookup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' Dereferences loUsrKRADetails and the repository fields without checks, so a missing one
    ''' raises an exception. Any exception ends the method at that point, skips the remaining loads
    ''' and editor settings, and goes to objclsGlobal.ErrorHandler.
    ''' </summary>
    Friend Sub CallKRAGridLookup()
        Try
            Dim lcQuery As String
            Dim lcErrorMessage As String = ""
            Dim dt_Load As New DataTable
            lcQuery = FrmLoad.CallDatabase(1001)
            ' When i64ClearPass is 1, a second query fragment and a fresh Rnd() value (a Single
            ' from 0 up to but not including 1) are appended to the base query. The result is
            ' written to the log and then encrypted; otherwise the plain text is sent. The same
            ' flag is also passed to sqlfn_DataTable.
            If objclsGlobal.i64ClearPass = 1 Then
                objclsGlobal.lcRnd = Rnd()
                lcQuery = lcQuery & FrmLoad.CallDatabase(11000) & objclsGlobal.lcRnd
                Logger.WriteLog(LogCategory.All, "Sql Query Is " & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, String.Empty)
            End If
            dt_Load = sql.sqlfn_DataTable(lcQuery, objclsGlobal.lcUserName, objclsGlobal.LCKEY, objclsGlobal.lntimeout(0), lcErrorMessage, objclsGlobal.i64ClearPass)
            ' A Nothing result or zero rows skips binding, so the editor keeps any data source and
            ' column assignment it already had.
            If dt_Load IsNot Nothing Then
                If dt_Load.Rows.Count > 0 Then
                    With repoKraDesignationLookup
                        ' Setting DataSource to Nothing first makes a repeated call replace the
                        ' previous view rather than build on it.
                        .DataSource = Nothing
                        .DataSource = dt_Load.DefaultView
                        .DisplayMember = "designation"
                        .ValueMember = "designation"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        ' ImmediatePopup opens the list as soon as typing starts, Space closes it,
                        ' and a null value shows as blank.
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    ' This is the first of three loads that set the designation column's editor;
                    ' the last of them to return rows decides which lookup the column ends with.
                    loUsrKRADetails.grvwkradirector.Columns("designation").ColumnEdit = repoKraDesignationLookup
                End If
                dt_Load.Dispose()
            End If
            dt_Load = Nothing
            lcErrorMessage = ""
            ' Statuses are shown and stored as the same Status text.
            lcQuery = FrmLoad.CallDatabase(11005)
            If objclsGlobal.i64ClearPass = 1 Then
                objclsGlobal.lcRnd = Rnd()
                lcQuery = lcQuery & FrmLoad.CallDatabase(11000) & objclsGlobal.lcRnd
                Logger.WriteLog(LogCategory.All, "Sql Query Is " & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, String.Empty)
            End If
            dt_Load = sql.sqlfn_DataTable(lcQuery, objclsGlobal.lcUserName, objclsGlobal.LCKEY, objclsGlobal.lntimeout(0), lcErrorMessage, objclsGlobal.i64ClearPass)
            If dt_Load IsNot Nothing Then
                If dt_Load.Rows.Count > 0 Then
                    With repoKraStatusLookup
                        .DataSource = Nothing
                        .DataSource = dt_Load.DefaultView
                        .DisplayMember = "Status"
                        .ValueMember = "Status"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    loUsrKRADetails.grvwkradirector.Columns("Status").ColumnEdit = repoKraStatusLookup
                End If
                dt_Load.Dispose()
            End If
            dt_Load = Nothing
            lcErrorMessage = ""
            lcQuery = FrmLoad.CallDatabase(11003)
            If objclsGlobal.i64ClearPass = 1 Then
                objclsGlobal.lcRnd = Rnd()
                lcQuery = lcQuery & FrmLoad.CallDatabase(11000) & objclsGlobal.lcRnd
                Logger.WriteLog(LogCategory.All, "Sql Query Is " & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, String.Empty)
            End If
            dt_Load = sql.sqlfn_DataTable(lcQuery, objclsGlobal.lcUserName, objclsGlobal.LCKEY, objclsGlobal.lntimeout(0), lcErrorMessage, objclsGlobal.i64ClearPass)
            If dt_Load IsNot Nothing Then
                If dt_Load.Rows.Count > 0 Then
                    ' The type lookup shows ref_desc but stores ref_code in the KRAType cell, and
                    ' an empty cell shows the prompt "Select ".
                    With repoKraTypeLookup
                        .DataSource = Nothing
                        .DataSource = dt_Load.DefaultView
                        .DisplayMember = "ref_desc"
                        .ValueMember = "ref_code"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .NullText = "Select "
                    End With
                    loUsrKRADetails.grvwkradirector.Columns("KRAType").ColumnEdit = repoKraTypeLookup
                End If
                dt_Load.Dispose()
            End If
            dt_Load = Nothing
            lcErrorMessage = ""
            lcQuery = FrmLoad.CallDatabase(11004)
            If objclsGlobal.i64ClearPass = 1 Then
                objclsGlobal.lcRnd = Rnd()
                lcQuery = lcQuery & FrmLoad.CallDatabase(11000) & objclsGlobal.lcRnd
                Logger.WriteLog(LogCategory.All, "Sql Query Is " & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, String.Empty)
            End If
            dt_Load = sql.sqlfn_DataTable(lcQuery, objclsGlobal.lcUserName, objclsGlobal.LCKEY, objclsGlobal.lntimeout(0), lcErrorMessage, objclsGlobal.i64ClearPass)
            If dt_Load IsNot Nothing Then
                If dt_Load.Rows.Count > 0 Then
                    With repoKraSecondDesignationLookup
                        .DataSource = Nothing
                        .DataSource = dt_Load.DefaultView
                        .DisplayMember = "designation"
                        .ValueMember = "designation"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    ' Replaces the editor set by the first designation load whenever this query
                    ' returns rows.
                    loUsrKRADetails.grvwkradirector.Columns("designation").ColumnEdit = repoKraSecondDesignationLookup
                End If
                dt_Load.Dispose()
            End If
            dt_Load = Nothing
            lcErrorMessage = ""
            lcQuery = FrmLoad.CallDatabase(11006)
            If objclsGlobal.i64ClearPass = 1 Then
                objclsGlobal.lcRnd = Rnd()
                lcQuery = lcQuery & FrmLoad.CallDatabase(11000) & objclsGlobal.lcRnd
                Logger.WriteLog(LogCategory.All, "Sql Query Is " & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, String.Empty)
            End If
            dt_Load = sql.sqlfn_DataTable(lcQuery, objclsGlobal.lcUserName, objclsGlobal.LCKEY, objclsGlobal.lntimeout(0), lcErrorMessage, objclsGlobal.i64ClearPass)
            If dt_Load IsNot Nothing Then
                If dt_Load.Rows.Count > 0 Then
                    ' Stores designation_id while showing designation, so if this lookup is the
                    ' last one bound, the designation column holds the id value rather than the
                    ' text shown.
                    With repoKraDesignationIdLookup
                        .DataSource = Nothing
                        .DataSource = dt_Load.DefaultView
                        .DisplayMember = "designation"
                        .ValueMember = "designation_id"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    loUsrKRADetails.grvwkradirector.Columns("designation").ColumnEdit = repoKraDesignationIdLookup
                End If
                dt_Load.Dispose()
            End If
            ' The name is set on the form's repotxtkraname, while the casing and the 30-character
            ' limit are set on the editor reached through loUsrKRADetails.
            repotxtkraname.Name = "repotxtkraname"
            loUsrKRADetails.repotxtkraname.CharacterCasing = CharacterCasing.Upper
            loUsrKRADetails.repotxtkraname.MaxLength = 30

            repotxtkrapan.CharacterCasing = CharacterCasing.Upper
            repotxtkrapan.MaxLength = 10
            repotxtkrapan.Name = "repotxtkrapan"
            repotxtkrapan.Mask.AutoComplete = AutoCompleteType.None
            ' The mask positions add up to the 10 allowed by MaxLength: three \c positions, one
            ' uppercase letter, one \c, four digits and a final \c (3+1+1+4+1).
            repotxtkrapan.Mask.EditMask = "\c{3}\p{Lu}\c\d{4}\c"
            repotxtkrapan.Mask.MaskType = MaskType.RegEx

            ' Unlike the pan and email editors, this editor gets no mask, so MaxLength is the only
            ' input limit this method applies to it.
            repotxtkrauid.MaxLength = 12
            repotxtkrauid.EditFormat.FormatType = FormatType.Numeric
            repotxtkrauid.Name = "repotxtkrauid"

            ' Only the length is set for repotxtkraRelId; its casing and name stay as configured
            ' elsewhere.
            repotxtkraRelId.MaxLength = 16

            c71f80d641a050ca8c1a81161e396f82a.MaxLength = 2
            c71f80d641a050ca8c1a81161e396f82a.EditFormat.FormatType = FormatType.Numeric


            repotxtkraadd1.MaxLength = 36
            repotxtkraadd1.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd1.Name = "repotxtkraadd1"

            repotxtkraadd2.MaxLength = 36
            repotxtkraadd2.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd2.Name = "repotxtkraadd2"

            repotxtkraadd3.MaxLength = 36
            repotxtkraadd3.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd3.Name = "repotxtkraadd3"

            ' The pin editor keeps its existing casing and gets only a six-character limit.
            repotxtkrapin.MaxLength = 6
            repotxtkrapin.Name = "repotxtkrapin"

            repotxtkracity.MaxLength = 36
            repotxtkracity.CharacterCasing = CharacterCasing.Upper
            repotxtkracity.Name = "repotxtkracity"

            repotxtkraotherstate.MaxLength = 75
            repotxtkraotherstate.CharacterCasing = CharacterCasing.Upper
            repotxtkraotherstate.Name = "repotxtkraotherstate"

            repotxtkradesignation.MaxLength = 20
            repotxtkradesignation.CharacterCasing = CharacterCasing.Upper
            repotxtkradesignation.Name = "repotxtkradesignation"

            ' With no mask on the mobile number editor, upper casing applies to any letters typed,
            ' and length is capped at 25.
            repotxtkramobileno.MaxLength = 25
            repotxtkramobileno.CharacterCasing = CharacterCasing.Upper
            repotxtkramobileno.EditFormat.FormatType = FormatType.Numeric
            repotxtkramobileno.Name = "repotxtkramobileno"

            repotxtkraemailid.MaxLength = 50
            repotxtkraemailid.CharacterCasing = CharacterCasing.Lower
            repotxtkraemailid.Name = "repotxtkraemailid"
            repotxtkraemailid.Mask.AutoComplete = AutoCompleteType.None
            repotxtkraemailid.Mask.EditMask = "[\w.%+-]+@[\w-]+(\.[\w-]+)+"
            repotxtkraemailid.Mask.MaskType = MaskType.RegEx

            ' At 135 characters, this is the longest limit this method sets.
            repotxtkranameasperpan.MaxLength = 135
            repotxtkranameasperpan.CharacterCasing = CharacterCasing.Upper
            repotxtkranameasperpan.Name = "repotxtkranameasperpan"

            repotxtkraeid.MaxLength = 30
            repotxtkraeid.EditFormat.FormatType = FormatType.Numeric
            repotxtkraeid.Name = "repotxtkraeid"

            repotxtkrarefid.MaxLength = 20
            repotxtkrarefid.CharacterCasing = CharacterCasing.Upper
            repotxtkrarefid.Name = "repotxtkrarefid"

            ' This is the last setting in the Try block; reaching it means all five loads and
            ' every editor setting ran without an exception.
            repotxtkrarefcode.MaxLength = 10
            repotxtkrarefcode.CharacterCasing = CharacterCasing.Upper
            repotxtkrarefcode.Name = "repotxtkrarefcode"
        Catch ex As Exception
            ' Errors from any query, binding or editor setting end up here and are not rethrown,
            ' so callers cannot tell how far the setup got.
            objclsGlobal.ErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
