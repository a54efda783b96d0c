' Fills three DevExpress lookup editors with choice lists from the database the first time each
' editor's window handle is created, and copies a marital status choice into a field on another
' details control. Each list load follows the same path. It takes a shared query string. When
' strEncryptFlag is 1 it appends REPLACE_CHAR and a random number and encrypts the result. It runs
' the query through DataLayer.GetData with the shared connection settings, then binds the returned
' view with a hidden id column as ValueMember and a visible text column as DisplayMember. The
' marital status handler reads the mode and account type from BOKRAAddress and writes into its
' loUsrLDDetails control.
Option Compare Text

Imports CDSLCONV.CryptoHelper
Imports CDSLCONV.CDSLEDP
Imports CDSLCONV.ClsEsign
Imports CDSLCONV.CtrlProperties
Imports CDSLCONV.CommonFunct
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports TORVEDOR.AccessDataClass
Imports TORVEDOR.clsUtility
Imports CCMService.Entity
Imports CCMService.Service
Imports CCMService.AccessLayer
Imports CCMService.SqlGenerator
Imports CCMService.Common
Imports LdSchil

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' HandleCreated can fire again if the control's handle is recreated, so the load below is
    ''' guarded to run once.
    ''' </summary>
    Private Sub lefhkrapoliticalconn_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapoliticalconn.HandleCreated
        'Agar LookUpEdit ka DataSource already set hai toh kuch mat karo
        Dim vstrLKSQuery As String = ""
        Dim Table As String = ""

        Try
            ' Without this guard a second run would query again and add the two lookup columns a
            ' second time.
            If lefhkrapoliticalconn.Properties.DataSource Is Nothing Then
                vstrLKSQuery = strPoliticalconn

                ' The same flag goes to GetData, which is how it learns that the query text
                ' arrives encrypted.
                If strEncryptFlag = 1.0# Then  ' Check if encryption is enabled
                    ' Rnd() returns a Single from 0 up to but not including 1; it is stored in the
                    ' shared Rand_SpacialChar field before being appended.
                    Rand_SpacialChar = Rnd()
                    vstrLKSQuery &= REPLACE_CHAR & Rand_SpacialChar
                    CCMService.Common.Logger.WriteLog(LogCategory.Application, "Query before encryption: " & vstrLKSQuery)
                    ' The plain query, suffix included, has already been logged on the line above
                    ' before it is replaced by its encrypted form.
                    vstrLKSQuery = CommonCryptoEngine.EncryptSql(vstrLKSQuery, keyencrypt)
                End If
                With lefhkrapoliticalconn
                    ' Any exception from the query or the binding skips the rest of this block and
                    ' goes to HandleError.
                    .Properties.DataSource = DataLayer.GetData(vstrLKSQuery, strDbConnection, strDbUser, arrDbSchema(0), Table, strEncryptFlag).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    ' Pressing Space closes the open dropdown.
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    'Setting Add Column Information
                    Dim intVisibleColumnId As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_poldisid", 20, ""))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_poldisvalue", 20, ""))
                    .Properties.DisplayMember = "kra_poldisvalue" 'Values Shown in LookUpEdit
                    .Properties.ValueMember = "kra_poldisid" 'Value Passed Hidden when user selects from the DropDown
                    ' The id column stays in the popup only so it can serve as ValueMember; users
                    ' see only the text column.
                    .Properties.Columns("kra_poldisid").Visible = False
                    ' With the text box hidden, the user must pick from the list rather than type
                    ' a value.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With

                ' The placeholder is shown only when binding left the editor with no text;
                ' EditValue stays empty, so no id is selected.
                If lefhkrapoliticalconn.Text = "" Then ' For Default "--Select--"
                    lefhkrapoliticalconn.EditValue = ""
                    lefhkrapoliticalconn.Text = "--Select--"
                End If
            End If
        Catch ex As Exception
            ' The Nothing argument means HandleError receives no extra context object.
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The load follows the same steps as the political connection list but does not set a
    ''' "--Select--" placeholder afterwards.
    ''' </summary>
    Private Sub lefhkraresproof_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraresproof.HandleCreated
        'Handles the Event When the Control Is Completed/Enabled for Data Biniding/Loading the Appropriate Search Result Data
        Dim vstrLKSQuery As String = ""
        Dim Table As String = ""

        Try
            ' This guard also prevents the id and value columns from being added a second time.
            If lefhkraresproof.Properties.DataSource Is Nothing Then
                vstrLKSQuery = strresproof

                If strEncryptFlag = 1.0# Then
                    Rand_SpacialChar = Rnd()
                    vstrLKSQuery &= REPLACE_CHAR & Rand_SpacialChar
                    CCMService.Common.Logger.WriteLog(LogCategory.Application, "Query before encryption: " & vstrLKSQuery)
                    vstrLKSQuery = CommonCryptoEngine.EncryptSql(vstrLKSQuery, keyencrypt)
                End If
                With lefhkraresproof
                    .Properties.DataSource = DataLayer.GetData(vstrLKSQuery, strDbConnection, strDbUser, arrDbSchema(0), Table, strEncryptFlag).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    'Setting Add Column Information
                    Dim intVisibleColumnId As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_residentproofid", 20, ""))
                    Dim intVisibleColumnDisc As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_residentproofvalue", 20, ""))
                    .Properties.DisplayMember = "kra_residentproofvalue" 'Values Shown in LookUpEdit
                    .Properties.ValueMember = "kra_residentproofid" 'Value Passed Hidden when user selects from the DropDown
                    ' The hidden id is what EditValue returns after a selection.
                    .Properties.Columns("kra_residentproofid").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the residence status list with the same steps and placeholder handling as the
    ''' political connection list.
    ''' </summary>
    Private Sub lefhkraresstatus_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraresstatus.HandleCreated
        Dim vstrLKSQuery As String = ""
        Dim Table As String = ""

        Try
            If lefhkraresstatus.Properties.DataSource Is Nothing Then
                vstrLKSQuery = strresistatus

                If strEncryptFlag = 1.0# Then
                    Rand_SpacialChar = Rnd()
                    vstrLKSQuery &= REPLACE_CHAR & Rand_SpacialChar
                    CCMService.Common.Logger.WriteLog(LogCategory.Application, "Query before encryption: " & vstrLKSQuery)
                    vstrLKSQuery = CommonCryptoEngine.EncryptSql(vstrLKSQuery, keyencrypt)
                End If
                With lefhkraresstatus
                    .Properties.DataSource = DataLayer.GetData(vstrLKSQuery, strDbConnection, strDbUser, arrDbSchema(0), Table, strEncryptFlag).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    ' The id column is added before the value column, matching the order in the
                    ' other two loaders.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_presiddisstatusid", 20, ""))
                    'Setting Add Column Information
                    Dim intVisibleColumnDisc As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_presiddisstatusvalue", 20, ""))
                    .Properties.DisplayMember = "kra_presiddisstatusvalue" 'Values Shown in LookUpEdit
                    .Properties.ValueMember = "kra_presiddisstatusid" 'Value Passed Hidden when user selects from the DropDown
                    .Properties.Columns("kra_presiddisstatusid").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With

                ' After binding, an empty Text gets the "--Select--" placeholder with an empty
                ' EditValue.
                If lefhkraresstatus.Text = "" Then ' For Default "--Select--"
                    lefhkraresstatus.EditValue = ""
                    lefhkraresstatus.Text = "--Select--"
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs after the marital status editor passes validation and mirrors its choice into
    ''' leldmaritalstatus on the loUsrLDDetails control, then locks that field.
    ''' </summary>
    Private Sub lefhkraMaritalstatus_Validated(sender As Object, e As EventArgs) Handles lefhkraMaritalstatus.Validated
        ' An empty strKRAMode means no mode is active, so nothing is copied.
        If BOKRAAddress.strKRAMode = "" Then
            Exit Sub
        End If
        ' Only account types 1, 3 and 5 are handled. Types 2 and 4, or any other value, leave the
        ' target field unchanged and enabled.
        Select Case BOKRAAddress.leAcType.EditValue
            Case 1, 3, 5 '1-Sole,2-Joint, 3-Minor, 4-NRI, 5-HUF
                ' Because of Option Compare Text, "married" or "MARRIED" also matches. Text other
                ' than Married, Single or blank, such as "--Select--", changes no value but still
                ' locks the field below.
                If sender.text.Trim = "Married" Then
                    BOKRAAddress.loUsrLDDetails.leldmaritalstatus.EditValue = "Married"
                    BOKRAAddress.loUsrLDDetails.leldmaritalstatus.Text = "Married"
                ElseIf sender.text.Trim = "Single" Then
                    BOKRAAddress.loUsrLDDetails.leldmaritalstatus.EditValue = "Single"
                    BOKRAAddress.loUsrLDDetails.leldmaritalstatus.Text = "Single"
                ElseIf sender.text.Trim = "" Then
                    BOKRAAddress.loUsrLDDetails.leldmaritalstatus.EditValue = "--Select--"
                    BOKRAAddress.loUsrLDDetails.leldmaritalstatus.Text = "--Select--"
                End If
                ' Locking happens for every type 1, 3 or 5 call, whichever branch ran, so the user
                ' can no longer edit the mirrored field directly.
                BOKRAAddress.loUsrLDDetails.leldmaritalstatus.Enabled = False
        End Select
    End Sub
End Class
