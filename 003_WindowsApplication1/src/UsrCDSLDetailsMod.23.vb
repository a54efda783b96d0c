' Sets up part of a user control for CDSL details: it validates several e-mail fields, fills four
' lookup editors from code tables, and turns guardian groups on or off from check boxes. Each
' lookup is loaded once, when its handle is first created: a query on CCMTABLECODES is built,
' encrypted when the connection switch is SQL, and run through GetLookUpDataSource. The lookups,
' the e-mail handler and the mental-disability handler log any exception through LogException
' rather than letting it reach the form. Option Compare Text makes string comparisons here
' case-insensitive, so a switch value of "sql" also takes the SQL branch.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports CCMService.Common
Imports WindowsApplication1.LDCommon

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves seven e-mail text boxes. sender is late-bound, so each control it handles
    ''' must expose Text and Properties.Tag at run time.
    ''' </summary>
    Private Sub ctxtcdslnomineeEmail_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnomineeEmail.Validating, ctxtcdsl2ndnomEmail.Validating, ctxtcdsl3rdnomEmail.Validating, ctxtcdslshemailid.Validating, ctxtcdslthemailid.Validating, ctxtcdsl2ndnomgurEmail.Validating, ctxtcdsl3rdnomgurEmail.Validating
        Try
            ' Text that contains a comma skips both the e-mail check and the rewrite below, and
            ' the field is accepted exactly as typed.
            If sender.Text.IndexOf(",") < 0 Then
                ' An empty field is not checked, but it still goes through the Tag and
                ' LD_AlphaNumeric step below.
                If sender.Text <> "" Then
                    Dim f As New LDcommonFunctions
                    If f.LD_EmailCheck(sender.Text, True) = False Then
                        ' When the check fails, the event is cancelled so focus stays in the field
                        ' and the text is left untouched.
                        e.Cancel = True
                        f = Nothing
                        Exit Sub
                    End If
                End If
                ' The raw text is kept in Properties.Tag before the field's text is replaced with
                ' the result LD_AlphaNumeric returns for it.
                sender.Properties.Tag = sender.Text
                sender.Text = LD_AlphaNumeric("'", sender.Properties.Tag)
            End If
        Catch ex As Exception
            ' If an exception is thrown, e.Cancel is left unset unless the failing check had
            ' already set it, so validation normally passes and focus can leave the field.
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The nominee guardian group is usable only while the minor flag is checked, and it is
    ''' disabled again as soon as the box is cleared.
    ''' </summary>
    Private Sub chkcdslnomineeminorflag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcdslnomineeminorflag.CheckedChanged
        If chkcdslnomineeminorflag.Checked = True Then
            grpcdslnomineeguardian.Enabled = True
        Else
            grpcdslnomineeguardian.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the category lookup from the CDSL_CATEGORY rows of the LD division, showing the
    ''' description and storing the code as the value.
    ''' </summary>
    Private Sub lecdslcategory_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslcategory.HandleCreated
        Dim strQry As String = ""
        Dim strError As String = ""
        Try
            With lecdslcategory
                ' The DataSource check makes this setup run only once. HandleCreated can fire
                ' again if the handle is recreated, and without the check the two columns would be
                ' added a second time.
                If .Properties.DataSource Is Nothing Then
                    strQry = strQry & "select T.CCMCODE,T.CCMDESCRIPTION from CCMTABLECODES T where T.CCMTABLEDIV='LD' and T.CCMTABLENAME='CDSL_CATEGORY' ORDER BY T.CCMCODE "
                    ' Only the SQL path changes the query. For other switch values, the plain
                    ' query text is passed to GetLookUpDataSource.
                    If DefaultConnectionSwitch = "SQL" Then
                        ' rn is a field outside this method, shared by all four lookups. Rnd()
                        ' gives a Single in [0, 1), so CStr produces something like "0.7055475",
                        ' which is appended after the delimiter before the whole string is
                        ' encrypted.
                        rn = CStr(Rnd())
                        strQry = strQry & "<DELIMITER>" & rn
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                        strQry = CommonCryptoEngine.EncryptSql(strQry, "<XOR_KEY>")
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                    End If
                    ' The DefaultView of the returned table is bound, and the Oracle connection,
                    ' SQL connection, first Oracle service id and switch are passed so
                    ' GetLookUpDataSource can choose the back end.
                    .Properties.DataSource = GetLookUpDataSource(strQry, DefaultOraConnection, DefaultSQLConnection, DefaultOraServiceId(0), strError, DefaultConnectionSwitch).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete together with ShowDropDown.Never lets the user type to match a
                    ' description without the list opening, and the Space key closes the popup.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    Dim str1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMCODE", 8, "value_member"))
                    Dim str2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMDESCRIPTION", 8, "display_member"))
                    .Properties.DisplayMember = "CCMDESCRIPTION"
                    .Properties.ValueMember = "CCMCODE"
                    ' The code column is hidden but stays the ValueMember, so EditValue holds
                    ' CCMCODE while the user sees CCMDESCRIPTION.
                    .Properties.Columns("CCMCODE").Visible = False
                End If
            End With

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same setup as the category lookup, but it reads the CDSL_CASMODE rows.
    ''' </summary>
    Private Sub lecdslCASMode_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslCASMode.HandleCreated
        Dim strQry As String = ""
        Dim strError As String = ""
        Try
            With lecdslCASMode
                If .Properties.DataSource Is Nothing Then
                    strQry = strQry & "select T.CCMCODE,T.CCMDESCRIPTION from CCMTABLECODES T where T.CCMTABLEDIV='LD' and T.CCMTABLENAME='CDSL_CASMODE' ORDER BY T.CCMCODE "
                    If DefaultConnectionSwitch = "SQL" Then
                        rn = CStr(Rnd())
                        strQry = strQry & "<DELIMITER>" & rn
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                        strQry = CommonCryptoEngine.EncryptSql(strQry, "<XOR_KEY>")
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                    End If
                    .Properties.DataSource = GetLookUpDataSource(strQry, DefaultOraConnection, DefaultSQLConnection, DefaultOraServiceId(0), strError, DefaultConnectionSwitch).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    Dim str1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMCODE", 8, "value_member"))
                    Dim str2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMDESCRIPTION", 8, "CCMDESCRIPTION"))
                    .Properties.DisplayMember = "CCMDESCRIPTION"
                    .Properties.ValueMember = "CCMCODE"
                    ' Index 0 is CCMCODE because that column is added first, so this hides the
                    ' same column that the category lookup hides by name.
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Same setup, reading the CDSL_PREFDP rows. Here the index returned by the first Columns.Add
    ''' is not stored.
    ''' </summary>
    Private Sub lecdslPreferredDP_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslPreferredDP.HandleCreated
        Dim strQry As String = ""
        Dim strError As String = ""
        Try
            With lecdslPreferredDP
                If .Properties.DataSource Is Nothing Then
                    strQry = strQry & "select T.CCMCODE,T.CCMDESCRIPTION from CCMTABLECODES T where T.CCMTABLEDIV='LD' and T.CCMTABLENAME='CDSL_PREFDP' ORDER BY T.CCMCODE "
                    If DefaultConnectionSwitch = "SQL" Then
                        rn = CStr(Rnd())
                        strQry = strQry & "<DELIMITER>" & rn
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                        strQry = CommonCryptoEngine.EncryptSql(strQry, "<XOR_KEY>")
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                    End If
                    .Properties.DataSource = GetLookUpDataSource(strQry, DefaultOraConnection, DefaultSQLConnection, DefaultOraServiceId(0), strError, DefaultConnectionSwitch).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMCODE", 8, "CCMCODE"))
                    Dim str2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMDESCRIPTION", 8, "CCMDESCRIPTION"))
                    .Properties.DisplayMember = "CCMDESCRIPTION"
                    .Properties.ValueMember = "CCMCODE"
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Same setup, reading the CDSL_CASFLAG rows.
    ''' </summary>
    Private Sub lecdslCASFlag_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslCASFlag.HandleCreated
        Dim strQry As String = ""
        Dim strError As String = ""
        Try
            With lecdslCASFlag
                If .Properties.DataSource Is Nothing Then
                    strQry = strQry & "select T.CCMCODE,T.CCMDESCRIPTION from CCMTABLECODES T where T.CCMTABLEDIV='LD' and T.CCMTABLENAME='CDSL_CASFLAG' ORDER BY T.CCMCODE "
                    If DefaultConnectionSwitch = "SQL" Then
                        rn = CStr(Rnd())
                        strQry = strQry & "<DELIMITER>" & rn
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                        strQry = CommonCryptoEngine.EncryptSql(strQry, "<XOR_KEY>")
                        Logger.WriteLog(LogCategory.Functional, "query as input " & strQry)
                    End If
                    .Properties.DataSource = GetLookUpDataSource(strQry, DefaultOraConnection, DefaultSQLConnection, DefaultOraServiceId(0), strError, DefaultConnectionSwitch).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    Dim str1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMCODE", 8, "CCMCODE"))
                    Dim str2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCMDESCRIPTION", 8, "CCMDESCRIPTION"))
                    .Properties.DisplayMember = "CCMDESCRIPTION"
                    .Properties.ValueMember = "CCMCODE"
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reacts to CheckStateChanged rather than CheckedChanged, so it also runs when the box changes
    ''' to or from an indeterminate state.
    ''' </summary>
    Private Sub chkcdslMentalDisability_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcdslMentalDisability.CheckStateChanged
        Try
            ' Only a fully checked state enables the guardian details group. Both Unchecked and
            ' Indeterminate disable it.
            If chkcdslMentalDisability.CheckState = CheckState.Checked Then
                grpcdslguardiandetails.Enabled = True
            Else
                grpcdslguardiandetails.Enabled = False
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

End Class
