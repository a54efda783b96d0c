' Validating handlers copy the correspondence country and PIN into the CDSL and KRA detail
' controls on the MDI parent forms, and when parameter 16 is "KRA" they also check the PIN against
' a PARTYMST query. Two HandleCreated handlers fill the prefix and relation lookups from the
' database the first time each handle is made. Every query follows the same path: it is built as
' text, salted, logged and encrypted when gEncryptSqlFlag is 1, then run through a shared helper.
' Because Option Compare Text is set, string tests such as the tab name and the "KRA" check ignore
' case.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.XtraReports.UI
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraEditors
Imports itextsharp
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.ViewInfo
Imports CCUtil
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Office.Utils
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.Export.Xl
Imports System.Data.OleDb
Imports System.IO.Compression
Imports System.DirectoryServices
Imports clientlevel
Imports CCMService.Common
Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs the PIN check query in ctxtGencorrepin_Validating; its GetRecord result is treated as a
    ''' failure when it comes back as an empty string.
    ''' </summary>
    Dim verrctxtgencorrepinocdl As clsValidate

    Private Sub ctxtGencorrecountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorrecountry.Validating
        If MDIParent1.SelectedTabText = "Individual" Then
            ' Type 3 is also in the KRA set below, so for that type the country reaches both the
            ' CDSL and the KRA controls.
            If gURFtype = 2 Or gURFtype = 3 Or gURFtype = 6 Or gURFtype = 7 Then
                MDIParent1.loUsrCDSLDetails.lecdslcorrcountry.EditValue = ctxtGencorrecountry.Text.ToString.Trim().ToUpper()

                ' EditValue and Text are both set to the trimmed, upper-cased value, so the lookup
                ' and its shown text agree.
                MDIParent1.loUsrCDSLDetails.lecdslcorrcountry.Text = ctxtGencorrecountry.Text.ToString.Trim().ToUpper()
            End If
        End If

        ' Only this copy ignores gURFtype and the tab, and it keeps the original casing.
        If ctxtGencorrecountry.Text <> "" Then MDIParent1.loUsrKRADetails.lefhkracorraddresscountry.Text = ctxtGencorrecountry.Text
        If gParamValues(16) = "KRA" Then
            ' sender is typed Object, so .Text is resolved late at run time.
            If sender.Text <> "" Then

                If gURFtype = 1 Or gURFtype = 3 Or gURFtype = 5 Then
                    My.Forms.MDIParentZalrara.loUsrKRADetails.leCountryofIncorporation.EditValue = ctxtGencorrecountry.EditValue
                    My.Forms.MDIParentZalrara.loUsrKRADetails.leCountryofIncorporation.Text = ctxtGencorrecountry.Text

                    My.Forms.MDIParentZalrara.loUsrKRADetails.leCountryofResidence.EditValue = ctxtGencorrecountry.EditValue
                    My.Forms.MDIParentZalrara.loUsrKRADetails.leCountryofResidence.Text = ctxtGencorrecountry.Text

                End If
            End If
        End If
    End Sub



    ''' <summary>
    ''' Copies the PIN to CDSL, then under KRA looks for a TMM party row whose address prefix passes
    ''' the test, or whose state and PIN match appadminsttmm.
    ''' </summary>
    Private Sub ctxtGencorrepin_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorrepin.Validating
        Dim ssql As String = String.Empty
        Dim strcheckkraidExist As String = String.Empty
        If MDIParent1.SelectedTabText = ("Individual") Then

            If gURFtype = 2 Or gURFtype = 3 Or gURFtype = 6 Or gURFtype = 7 Then
                MDIParent1.loUsrCDSLDetails.ctxtcdslcorrpincode.Text = ctxtGencorrepin.Text.ToString.Trim()

            End If
        End If

        If gParamValues(16) = "KRA" Then
            ' An address whose first five upper-cased characters sort at or below 'AA' qualifies
            ' at once; otherwise the prefix must be an acno for the chosen state whose pinconcat
            ' contains the typed PIN.
            ssql = "SELECT pa.acno,pa.partyname, pa.revalidatekradate,SUBSTR(pa.kraidconcat,1,12) kraid  from PARTYMST pa"
            ssql &= " where parentcode='TMM'"
            ' Single quotes in the state and PIN text are doubled so each value stays inside its
            ' SQL literal.
            ssql = ssql & " and (substr(upper(nvl(pa.gencorreaddress1,'1')),1,5) <='AA' or substr(upper(nvl(pa.gencorreaddress1,'1')),1,5) in(select acno from appadminsttmm where statename='" & leGencorrestate.Text.Trim().Replace("'", "''") & "'"
            ssql = ssql & " and pinconcat like '%" & ctxtGencorrepin.Text.Trim().Replace("'", "''") & "%')) order by pa.Acno"
            ' When the flag is 1, a random salt is appended, the plain query is logged at Debug
            ' level, and the text is encrypted; the same flag goes to GetRecord.
            If CDbl(gEncryptSqlFlag) = 1 Then
                gSqlSalt = CStr(Rnd())
                ssql = ssql & "<SQL_SALT_SEPARATOR>" & gSqlSalt
                Logger.WriteLog(LogCategory.Debug, "<SQL_LOG_PREFIX>" & ssql)
                ssql = CommonCryptoEngine.EncryptSql(ssql, "<SQL_ENCRYPTION_KEY>")
            End If
            strcheckkraidExist = verrctxtgencorrepinocdl.GetRecord(ssql, CInt(gEncryptSqlFlag))
            ' e.Cancel is never set, so after the message the user can still leave the field with
            ' the PIN unchanged.
            If strcheckkraidExist = "" Then
                Dim results As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence AddressPIN Code invalid per KRA Guidelines", "KRA")
            End If

        End If
    End Sub

    Private Sub leFatherSpousePrefix_HandleCreated(sender As Object, e As System.EventArgs) Handles leFatherSpousePrefix.HandleCreated

        Dim ssql As String = String.Empty
        Dim strcheckkraid As String = String.Empty
        Try
            With sender

                ' The lookup is filled only while DataSource is Nothing, so a recreated handle
                ' does not add the Prefix column a second time.
                If .Properties.DataSource Is Nothing Then
                    ' cCode is aliased as cDesc, giving one column that serves as both value and
                    ' display.
                    ssql &= "select cCode cDesc"
                    ssql &= " from"
                    ssql &= " derivativecodemst"
                    ssql &= " where"
                    ssql &= " parentcode="
                    ssql &= "'PREFIX'"
                    If CDbl(gEncryptSqlFlag) = 1 Then
                        gSqlSalt = CStr(Rnd())
                        ssql = ssql & "<SQL_SALT_SEPARATOR>" & gSqlSalt
                        Logger.WriteLog(LogCategory.Debug, "<SQL_LOG_PREFIX>" & ssql)
                        ssql = CommonCryptoEngine.EncryptSql(ssql, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = GetDataTable(ssql, gCon, connopen, gSESSIONIDN(0), strcheckkraid, gEncryptSqlFlag).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cDesc", 10, "Prefix"))
                    .Properties.DisplayMember = "cDesc"
                    .Properties.ValueMember = "cDesc"
                    ' With the text editor disabled, a prefix can only be picked from the list.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try

    End Sub

    Private Sub leFatherSpouseFlag_HandleCreated(sender As Object, e As System.EventArgs) Handles leFatherSpouseFlag.HandleCreated

        Dim ssql As String = String.Empty
        Dim strcheckkraid As String = String.Empty

        Try
            With sender

                If .Properties.DataSource Is Nothing Then

                    ' The first row comes from a numeric literal; the four fixed rows pair codes
                    ' 001 to 004 with labels, and order by 1 sorts on cDesc.
                    ssql = "Select to_char(nvl(05018,'')) cDesc, to_char(nvl(05018,'')) codeDesc1  from dual  union select '001' cDesc, '(F)' codeDesc1 from dual"
                    ssql &= " union select '002' cDesc, '(H)' codeDesc1 from dual union select '003' cDesc, '(S)' codeDesc1 from dual union select '004' cDesc, '(W)' codeDesc1 from dual order by 1"
                    If CDbl(gEncryptSqlFlag) = 1 Then
                        gSqlSalt = CStr(Rnd())
                        ssql = ssql & "<SQL_SALT_SEPARATOR>" & gSqlSalt
                        Logger.WriteLog(LogCategory.Debug, "<SQL_LOG_PREFIX>" & ssql)
                        ssql = CommonCryptoEngine.EncryptSql(ssql, "<SQL_ENCRYPTION_KEY>")
                    End If

                    .Properties.DataSource = GetDataTable(ssql, gCon, connopen, gSESSIONIDN(0), strcheckkraid, gEncryptSqlFlag).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cDesc", 10, "Relation Type"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codeDesc1", 10, "Relation"))

                    ' The code in cDesc is stored while the label in codeDesc1 is shown.
                    .Properties.ValueMember = "cDesc"
                    .Properties.DisplayMember = "codeDesc1"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Hiding the first column leaves only the relation label visible in the
                    ' dropdown.
                    .Properties.Columns(0).Visible = False

                End If
            End With
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try


    End Sub

End Class
