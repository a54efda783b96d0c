' Fills five DevExpress lookup editors on this user control with rows read from the database, each
' loading itself the first time its window handle is created. Every handler follows the same path:
' build a SELECT over two columns, optionally append a random value and encrypt the text when the
' shared globalndbenabled flag is on, run it through DMLSQL with the global connection settings,
' then bind the result's DefaultView and define the visible and hidden columns. All handlers share
' the class-level code variable and the global connection fields, and log and swallow any
' exception.
Option Compare Text
Imports CCMService.Common
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTab
Imports System.Security.Cryptography
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads the geo code list; here Codeid is the text shown and codename is the stored EditValue.
    ''' </summary>
    Private Sub lecdslgeocode_HandleCreated(sender As Object, e As EventArgs) Handles lecdslgeocode.HandleCreated
        Dim strsql As String = ""
        Dim errorCode As String = ""
        Try
            ' HandleCreated can fire again if the handle is recreated, so this check stops a
            ' second query and a second set of duplicate columns once data is bound.
            If Me.lecdslgeocode.Properties.DataSource Is Nothing Then
                strsql = strsql & " "
                strsql = strsql & " 	Select Codeid,codename "
                strsql = strsql & "	From   GeoCodeDetails "

                ' When the flag is set, a random number from Rnd is added as its own line after
                ' the SQL, so the text handed to EncryptSql changes with each call.
                If globalndbenabled = 1 Then
                    code = CStr(Rnd())
                    strsql = strsql & vbCrLf & code
                    CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Query: " & strsql)

                    ' The plain query is logged before encryption, and after this line strsql
                    ' holds only the encrypted text that DMLSQL receives.
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "CSP")
                End If

                ' If DMLSQL throws, DataSource stays Nothing, so the next handle creation retries
                ' the whole load.
                Me.lecdslgeocode.Properties.DataSource = DMLSQL(strsql, GLOBALCONNSTRING, GLOBALuserdefinedschema, GlobalConnPass(0), errorCode, globalndbenabled).DefaultView

                Dim Columncodeid As Integer = Me.lecdslgeocode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Codeid", 10, "Codeid"))
                Dim Columncodename As Integer = Me.lecdslgeocode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codename", 10, "codename"))
                ' The hidden codename column still serves as ValueMember below, so selecting a row
                ' stores its codename while the user sees only Codeid.
                Me.lecdslgeocode.Properties.Columns("codename").Visible = False

                Me.lecdslgeocode.Properties.DisplayMember = "Codeid"
                Me.lecdslgeocode.Properties.ValueMember = "codename"
                Me.lecdslgeocode.Properties.ShowPopupShadow = False
                Me.lecdslgeocode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            End If

        Catch ex As Exception
            ' Errors are logged, not rethrown, so the editor simply stays empty or half configured
            ' and the form keeps running.
            LogException(ex, Nothing)

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads guardian relationships, showing the relationship text and storing its id.
    ''' </summary>
    Private Sub lecdslguardianrelationship_HandleCreated(sender As Object, e As EventArgs) Handles lecdslguardianrelationship.HandleCreated
        Dim strsql As String = ""
        Dim errorCode As String = ""
        Try
            ' Same guard as the geo code handler, so columns are added only on the first
            ' successful load.
            If Me.lecdslguardianrelationship.Properties.DataSource Is Nothing Then
                strsql = strsql & " 	Select guardian_relationship_id,guardian_relationship "
                strsql = strsql & "	From   mstr_guardian_relationship "

                If globalndbenabled = "1" Then
                    code = CStr(Rnd())
                    strsql = strsql & vbCrLf & code
                    CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Query: " & strsql)

                    ' Unlike the geo code handler, this one also logs the encrypted text.
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "CSP")
                    CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Encrypted query: " & strsql)
                End If

                Me.lecdslguardianrelationship.Properties.DataSource = DMLSQL(strsql, GLOBALCONNSTRING, GLOBALuserdefinedschema, GlobalConnPass(0), errorCode, globalndbenabled).DefaultView

                ' Column order sets popup order: the relationship name comes first and the id
                ' column is added second, then hidden.
                Dim Columncodeid As Integer = Me.lecdslguardianrelationship.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("guardian_relationship", 10, "guardian_relationship"))
                Dim Columncodename As Integer = Me.lecdslguardianrelationship.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("guardian_relationship_id", 10, "guardian_relationship_id"))
                Me.lecdslguardianrelationship.Properties.Columns("guardian_relationship_id").Visible = False

                Me.lecdslguardianrelationship.Properties.DisplayMember = "guardian_relationship"
                Me.lecdslguardianrelationship.Properties.ValueMember = "guardian_relationship_id"
                Me.lecdslguardianrelationship.Properties.ShowPopupShadow = False
                Me.lecdslguardianrelationship.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            End If

        Catch ex As Exception
            LogException(ex, Nothing)

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads the language list from langmasterDetails, showing username under the caption
    ''' Language(Profession) and storing IDNo.
    ''' </summary>
    Private Sub lecdsllanguage_HandleCreated(sender As Object, e As EventArgs) Handles lecdsllanguage.HandleCreated
        Dim strsql As String = ""
        Dim errorCode As String = ""
        Try
            If Me.lecdsllanguage.Properties.DataSource Is Nothing Then
                ' The two fragments are joined in one statement; the tab and spaces keep SELECT
                ' and FROM apart in the final SQL.
                strsql = strsql & " 	Select IDNo,username " &
                                  "	From   langmasterDetails "

                If globalndbenabled = "1" Then
                    code = CStr(Rnd())
                    strsql = strsql & vbCrLf & code
                    CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Query: " & strsql)

                    strsql = CommonCryptoEngine.EncryptSql(strsql, "CSP")
                    CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Encrypted query: " & strsql)
                End If

                Me.lecdsllanguage.Properties.DataSource = DMLSQL(strsql, GLOBALCONNSTRING, GLOBALuserdefinedschema, GlobalConnPass(0), errorCode, globalndbenabled).DefaultView

                ' The returned index is discarded here, and only the IDNo column index is kept in
                ' a local.
                Me.lecdsllanguage.Properties.Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("username", 10, "Language(Profession)")))
                Dim columnUsername As Integer = Me.lecdsllanguage.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IDNo", 10, "IDNo"))
                Me.lecdsllanguage.Properties.Columns("IDNo").Visible = False

                Me.lecdsllanguage.Properties.DisplayMember = "username"
                Me.lecdsllanguage.Properties.ValueMember = "IDNo"
                Me.lecdsllanguage.Properties.ShowPopupShadow = False
                Me.lecdsllanguage.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            End If

        Catch ex As Exception
            LogException(ex, Nothing)

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads the mandatory phone list by working on sender rather than a named field, so it
    ''' configures whichever control raised the event.
    ''' </summary>
    Private Sub lecdslmandatoryphone_HandleCreated(sender As Object, e As EventArgs) Handles lecdslmandatoryphone.HandleCreated
        Dim strsql As String = ""
        Dim errorCode As String = ""
        Try
            ' Members of sender, typed Object, are resolved at run time; if the raiser has no
            ' Properties member the call throws and is logged by the Catch below.
            With sender
                If .Properties.DataSource Is Nothing Then
                    strsql = strsql & " 	Select name,mail "
                    strsql = strsql & "	From   mandatory_phone_master "

                    If globalndbenabled = "1" Then
                        code = CStr(Rnd())
                        strsql = strsql & vbCrLf & code
                        CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Query: " & strsql)

                        strsql = CommonCryptoEngine.EncryptSql(strsql, "CSP")
                        CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Encrypted query: " & strsql)
                    End If

                    ' The query result is bound to the raising control, with name as the shown
                    ' text and mail as the stored value.
                    .Properties.DataSource = DMLSQL(strsql, GLOBALCONNSTRING, GLOBALuserdefinedschema, GlobalConnPass(0), errorCode, globalndbenabled).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("name", 10, "Phone"))
                    ' Both columns carry the caption Phone, but mail is hidden right after, so
                    ' only one Phone header appears in the popup.
                    .Properties.Columns.Add(New LookUpColumnInfo("mail", 10, "Phone"))
                    .Properties.Columns("mail").Visible = False

                    .Properties.DisplayMember = "name"
                    .Properties.ValueMember = "mail"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            LogException(ex, Nothing)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads countries, showing country_name and storing country_id.
    ''' </summary>
    Private Sub lecdslnationality_HandleCreated(sender As Object, e As EventArgs) Handles lecdslnationality.HandleCreated
        Dim strsql As String = ""
        Dim errorCode As String = ""
        Try

            ' There is no DataSource check in this handler, so the country query runs and the data
            ' is rebound on every handle creation.
            strsql = strsql & " 	Select cln.country_name,cln.country_id "
            strsql = strsql & "	From   locations_country cln "
            If globalndbenabled = "1" Then
                code = CStr(Rnd())
                strsql = strsql & vbCrLf & code
                CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Query: " & strsql)

                strsql = CommonCryptoEngine.EncryptSql(strsql, "CSP")
                CCMService.Common.Logger.WriteLog(LogCategory.Debugger, "Encrypted query: " & strsql)
            End If

            ' Rebinding replaces the previous view each time, while the column check below keeps
            ' the column set from growing on repeat calls.
            Me.lecdslnationality.Properties.DataSource = DMLSQL(strsql, GLOBALCONNSTRING, GLOBALuserdefinedschema, GlobalConnPass(0), errorCode, globalndbenabled).DefaultView
            ' Columns are added only when the list is empty, so a second handle creation reuses
            ' the two columns from the first run.
            If Me.lecdslnationality.Properties.Columns.Count = 0 Then
                Me.lecdslnationality.Properties.Columns.Add(New LookUpColumnInfo("country_name", 10, "country Name"))
                Dim columncountry_id As Integer = Me.lecdslnationality.Properties.Columns.Add(New LookUpColumnInfo("country_id", 10, "id"))
            End If

            ' The id column is hidden by name on every run, so this lookup throws if country_id
            ' was never added, for example if the first Add failed.
            Me.lecdslnationality.Properties.Columns("country_id").Visible = False

            Me.lecdslnationality.Properties.DisplayMember = "country_name"
            Me.lecdslnationality.Properties.ValueMember = "country_id"

            Me.lecdslnationality.Properties.ShowPopupShadow = False
            Me.lecdslnationality.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

        Catch ex As Exception
            ' Any failure, including a failed query, is logged and swallowed, leaving whatever
            ' binding was already in place.
            LogException(ex, Nothing)

        Finally

        End Try
    End Sub

End Class
