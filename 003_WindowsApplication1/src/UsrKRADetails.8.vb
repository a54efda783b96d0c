' Option Compare Text makes every string comparison done with = in this file ignore case. Each
' HandleCreated handler below fills one lookup editor the first time its window handle exists. It
' picks a stored command, optionally tags and encrypts it, runs it through binddata with the
' shared server connection settings, and binds the result's DefaultView as the editor's list.
' Every editor is then set up the same way: a hidden ID column holds the value, a visible
' description column is shown, and the popup never opens on its own. The module-level p_ settings
' are shared by all five handlers and must be set before any of these controls gets a handle.
Option Compare Text

Imports CCMService.Common, ClsCCM.Tables
Imports CCMService.Entity
Imports System.ServiceModel
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpreadsheet.Commands
Imports TORVEDOR.ExtendedObjects

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads the address-proof choices, the only list whose command can be extended by the
    ''' multistack setting.
    ''' </summary>
    Private Sub leshkrapfraddproof_HandleCreated(sender As Object, e As EventArgs) Handles leshkrapfraddproof.HandleCreated
        Dim l_varcommand As String = ""
        Dim error1 As String = ""
        Try
            ' A control's handle can be recreated while the form is open, which raises
            ' HandleCreated again. The Nothing check stops a second query and keeps Columns.Add
            ' from adding duplicate columns to an editor that already has data.
            If leshkrapfraddproof.Properties.DataSource Is Nothing Then
                l_varcommand = cmdstackloadkraproofaddrs
                ' When p_multistack differs from scor_free, cmdstackstring is appended to the base
                ' command. With Option Compare Text, a string comparison here ignores case, so
                ' "Free" and "FREE" count as equal.
                If Not p_multistack = scor_free Then
                    l_varcommand = l_varcommand & cmdstackstring
                End If
                ' Only the value 1 turns on encryption. Any other value sends the plain command
                ' and passes that same flag to binddata.
                If p_EncyptSqlCommands = 1 Then
                    p_strRandomname = Rnd()
                    l_varcommand = l_varcommand & " /*" & p_strRandomname
                    ' The log entry holds the full command text as it was before EncryptSql
                    ' replaced it.
                    Logger.WriteLog(LogCategory.INFO, "Before encryption:::" & l_varcommand)
                    l_varcommand = CommonCryptoEngine.EncryptSql(l_varcommand, p_strKeyStringSQL)
                End If
                With leshkrapfraddproof
                    ' Only DefaultView of binddata's result is bound. If binddata throws,
                    ' DataSource stays Nothing and the next HandleCreated tries again.
                    .Properties.DataSource = binddata(l_varcommand, p_strserverdatabaseconnection, p_serverdatabaseuser, p_serverdatabasepwd(0), error1, p_EncyptSqlCommands).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With ShowDropDown set to Never, typing or clicking does not open the popup
                    ' by itself. Space is registered as the close-up key, and HideTextEditor below
                    ' hides the editor's text box.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' The first column is the ID and the second is the description. Both use a
                    ' width of 20, with the captions taken from the caption fields passed in.
                    Dim lidindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("appproofid", 20, txtid))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("appproofname", 20, txtdesc))
                    .Properties.DisplayMember = "appproofname"
                    .Properties.ValueMember = "appproofid"
                    ' The value column is hidden, so the popup lists only the names while
                    ' EditValue still holds the ID.
                    .Properties.Columns("appproofid").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Any failure, including one from encryption or column setup, goes to HandleException.
            ' If the failure comes after DataSource was assigned, the Nothing guard skips this
            ' setup on every later HandleCreated.
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the country list. No multistack suffix is added here.
    ''' </summary>
    Private Sub leshkrapfrcountry_HandleCreated(sender As Object, e As EventArgs) Handles leshkrapfrcountry.HandleCreated
        Dim l_varcommand As String = ""
        Dim error1 As String = ""
        Try
            If leshkrapfrcountry.Properties.DataSource Is Nothing Then
                l_varcommand = cmdstackloadkracountry
                If p_EncyptSqlCommands = 1 Then
                    p_strRandomname = Rnd()
                    l_varcommand = l_varcommand & " /*" & p_strRandomname
                    Logger.WriteLog(LogCategory.INFO, "Before encryption:::" & l_varcommand)
                    l_varcommand = CommonCryptoEngine.EncryptSql(l_varcommand, p_strKeyStringSQL)
                End If
                With leshkrapfrcountry
                    .Properties.DataSource = binddata(l_varcommand, p_strserverdatabaseconnection, p_serverdatabaseuser, p_serverdatabasepwd(0), error1, p_EncyptSqlCommands).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' The ctrycodedesc column is given the txtcntryid caption, and the ctrycode
                    ' column gets txtcntrydesc.
                    Dim liddindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ctrycodedesc", 20, txtcntryid))
                    Dim lidindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ctrycode", 20, txtcntrydesc))
                    ' The roles are reversed compared with the other editors. The visible text is
                    ' ctrycode while the stored value is ctrycodedesc, and ctrycodedesc is the
                    ' column hidden below. Any code that reads this editor's EditValue gets
                    ' ctrycodedesc.
                    .Properties.DisplayMember = "ctrycode"
                    .Properties.ValueMember = "ctrycodedesc"
                    .Properties.Columns("ctrycodedesc").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the state list from cmdstackloadkrastate. It binds stateid as the value and statedesc
    ''' as the text, and hides stateid.
    ''' </summary>
    Private Sub leshkrapfrstate_HandleCreated(sender As Object, e As EventArgs) Handles leshkrapfrstate.HandleCreated
        Dim l_varcommand As String = ""
        Dim error1 As String = ""
        Try
            If leshkrapfrstate.Properties.DataSource Is Nothing Then
                l_varcommand = cmdstackloadkrastate
                If p_EncyptSqlCommands = 1 Then
                    p_strRandomname = Rnd()
                    l_varcommand = l_varcommand & " /*" & p_strRandomname
                    Logger.WriteLog(LogCategory.INFO, "Before encryption:::" & l_varcommand)
                    l_varcommand = CommonCryptoEngine.EncryptSql(l_varcommand, p_strKeyStringSQL)
                End If
                With leshkrapfrstate
                    .Properties.DataSource = binddata(l_varcommand, p_strserverdatabaseconnection, p_serverdatabaseuser, p_serverdatabasepwd(0), error1, p_EncyptSqlCommands).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    Dim liddindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("stateid", 20, txtstaetid))
                    Dim lidindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("statedesc", 20, txtsatedesc))
                    .Properties.DisplayMember = "statedesc"
                    .Properties.ValueMember = "stateid"
                    .Properties.Columns("stateid").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the political-connection choices from cmdstackloadkrapolconn. polexpid is bound as the
    ''' value and polexpdesc as the text.
    ''' </summary>
    Private Sub leshkrapoliticalconn_HandleCreated(sender As Object, e As EventArgs) Handles leshkrapoliticalconn.HandleCreated
        Dim l_varcommand As String = ""
        Dim error1 As String = ""
        Try
            If leshkrapoliticalconn.Properties.DataSource Is Nothing Then
                l_varcommand = cmdstackloadkrapolconn
                If p_EncyptSqlCommands = 1 Then
                    p_strRandomname = Rnd()
                    l_varcommand = l_varcommand & " /*" & p_strRandomname
                    Logger.WriteLog(LogCategory.INFO, "Before encryption:::" & l_varcommand)
                    l_varcommand = CommonCryptoEngine.EncryptSql(l_varcommand, p_strKeyStringSQL)
                End If
                With leshkrapoliticalconn
                    .Properties.DataSource = binddata(l_varcommand, p_strserverdatabaseconnection, p_serverdatabaseuser, p_serverdatabasepwd(0), error1, p_EncyptSqlCommands).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' The column captions reuse the state editor's txtstaetid and txtsatedesc
                    ' fields, so both editors show the same headers.
                    Dim liddindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("polexpid", 20, txtstaetid))
                    Dim lidindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("polexpdesc", 20, txtsatedesc))
                    .Properties.DisplayMember = "polexpdesc"
                    .Properties.ValueMember = "polexpid"
                    .Properties.Columns("polexpid").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the residence address-proof list. It uses the same appproofid and appproofname columns
    ''' as the address-proof editor but runs its own command, cmdstackloadkraresaddressproof, with
    ''' no multistack suffix.
    ''' </summary>
    Private Sub leshkraresproof_HandleCreated(sender As Object, e As EventArgs) Handles leshkraresproof.HandleCreated
        Dim l_varcommand As String = ""
        Dim error1 As String = ""
        Try
            If leshkraresproof.Properties.DataSource Is Nothing Then
                l_varcommand = cmdstackloadkraresaddressproof
                If p_EncyptSqlCommands = 1 Then
                    p_strRandomname = Rnd()
                    l_varcommand = l_varcommand & " /*" & p_strRandomname
                    Logger.WriteLog(LogCategory.INFO, "Before encryption:::" & l_varcommand)
                    l_varcommand = CommonCryptoEngine.EncryptSql(l_varcommand, p_strKeyStringSQL)
                End If
                With leshkraresproof
                    .Properties.DataSource = binddata(l_varcommand, p_strserverdatabaseconnection, p_serverdatabaseuser, p_serverdatabasepwd(0), error1, p_EncyptSqlCommands).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' The captions come from the state caption fields, not from the txtid and
                    ' txtdesc fields the other proof editor uses.
                    Dim liddindex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("appproofid", 20, txtstaetid))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("appproofname", 20, txtsatedesc))
                    .Properties.DisplayMember = "appproofname"
                    .Properties.ValueMember = "appproofid"
                    ' As in the other editors, hiding appproofid leaves only appproofname visible
                    ' in the popup, while the ID is still kept as EditValue.
                    .Properties.Columns("appproofid").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub


End Class
