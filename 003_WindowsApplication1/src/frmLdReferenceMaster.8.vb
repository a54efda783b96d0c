' Fills the form's DevExpress lookup editors on demand and keeps dependent fields in step with
' what the user picks. Each HandleCreated handler, and the address-proof GotFocus handler, asks
' obj for a lookup string only while the editor's DataSource is still Nothing. It turns that
' string into a table and binds its default view with display and value members. Validated
' handlers enable or disable the companion inputs, but only when tIsDocument is non-empty. Option
' Compare Text makes every string "=" in the file case-insensitive. obj must refer to an instance
' before any editor handle is created; otherwise the call throws and ShowErrors reports it.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraBars
Imports System.Net.Sockets

Imports CCMNewService
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports CCMService.Doc
Imports DevExpress.SpreadsheetSource.Core
Imports DevExpress.Docs.Model
Imports System.Data.OleDb
Imports System.Windows
Imports Oracle.ManagedDataAccess.Client
Imports clientlevel
Imports DevExpress.XtraPivotGrid.Customization
Imports DevExpress.XtraEditors
Imports CCMService
Imports CCMService.Authentication
Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Supplies every lookup string used below; each loader passes gblFinYear and gblPATH plus a
    ''' numeric selector.
    ''' </summary>
    Dim obj As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Acts as a gate: while it is empty, the nationality, occupation and PAN Validated handlers
    ''' return at once. In VB a Nothing string also compares equal to "", so an unassigned value
    ''' gates them too.
    ''' </summary>
    Dim tIsDocument As String

#Region "Dev"
    ''' <summary>
    ''' Shared by leState and lePerState and late-bound through sender. Unlike the other loaders, it
    ''' converts the data with ConvertToDataTable rather than ConvertCaseInsensitive.
    ''' </summary>
    Private Sub leState_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leState.HandleCreated, lePerState.HandleCreated
        Dim pData As String = ""
        Dim DecryptMessage As String = ""
        Try
            With sender
                ' The Nothing check makes the setup run once per editor, so a recreated handle
                ' does not add a second STATE_NAME column.
                If .Properties.DataSource Is Nothing Then
                    pData = obj.getStateLookup(gblFinYear, 1, "", gblPATH)
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATE_NAME", 40, "State"))
                    .Properties.DataSource = ConvertToDataTable(pData, gblPATH).DefaultView
                    .Properties.DisplayMember = "STATE_NAME"
                    ' Display and value are both STATE_NAME, so EditValue holds the state name
                    ' itself rather than a code.
                    .Properties.ValueMember = "STATE_NAME"
                End If
            End With
        Catch ex As Exception

            Call ShowErrors(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Called from both HandleCreated and GotFocus; the DataSource guard means only the first call
    ''' fetches and adds columns, and later calls do nothing.
    ''' </summary>
    Private Sub FillAddressProof()
        Dim pData As String = ""
        Dim DecryptMessage As String = ""
        Try

            If leAddressProof.Properties.DataSource Is Nothing Then
                pData = obj.getAddressproof(gblFinYear, 1, "", gblPATH)
                With leAddressProof
                    ' Decodes the fetched string using the global key, IV and the first salt
                    ' entry, and binds the result's DefaultView.
                    .Properties.DataSource = UtilityM.ConvertCaseInsensitive(pData, gblEncKey, gblEncIV, gblEncSalt(0), DecryptMessage, gblPATH).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup never opens by itself; CloseUpKey makes Space the key that opens
                    ' and closes it.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ADD_PROOF_ID", 20, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ADD_PROOF_NAME", 20, "Description"))
                    .Properties.DisplayMember = "ADD_PROOF_NAME"
                    .Properties.ValueMember = "ADD_PROOF_ID"
                    ' The code column is hidden, so the list shows only descriptions while
                    ' EditValue still carries ADD_PROOF_ID.
                    .Properties.Columns("ADD_PROOF_ID").Visible = False
                End With
            End If
        Catch ex As Exception

            Call ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub leAddressProof_GotFocus(sender As Object, e As EventArgs) Handles leAddressProof.GotFocus
        FillAddressProof()
    End Sub

    Private Sub leAddressProof_HandleCreated(sender As Object, e As EventArgs) Handles leAddressProof.HandleCreated
        FillAddressProof()
    End Sub

    ''' <summary>
    ''' Follows the same load-once pattern as FillAddressProof, binding OCCU_NAME for display and
    ''' OCCU_ID as the value.
    ''' </summary>
    Private Sub leOccupation_HandleCreated(sender As Object, e As EventArgs) Handles leOccupation.HandleCreated
        Dim pData As String = ""
        Dim DecryptMessage As String = ""
        Try

            If leOccupation.Properties.DataSource Is Nothing Then
                pData = obj.getOccupation(gblFinYear, 1, "", gblPATH)
                With leOccupation
                    .Properties.DataSource = UtilityM.ConvertCaseInsensitive(pData, gblEncKey, gblEncIV, gblEncSalt(0), DecryptMessage, gblPATH).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("OCCU_ID", 20, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("OCCU_NAME", 20, "Description"))
                    .Properties.DisplayMember = "OCCU_NAME"
                    .Properties.ValueMember = "OCCU_ID"
                    .Properties.Columns("OCCU_ID").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception

            Call ShowErrors(ex, Me)
        End Try
    End Sub

#End Region
#Region "leNationality"
    Private Sub leNationality_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leNationality.Validated
        If tIsDocument = "" Then
            Exit Sub
        End If
        ' The text is trimmed and upper-cased before comparing, so " indian " disables
        ' leOtherNationality; any other text, including empty, enables it.
        If leNationality.Text.Trim.ToUpper = "INDIAN" Then
            leOtherNationality.Enabled = False
        Else
            leOtherNationality.Enabled = True
        End If
    End Sub
#End Region

#Region "leOccupation"
    Private Sub leOccupation_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leOccupation.Validated
        If tIsDocument = "" Then
            Exit Sub
        End If
        ' Only "OTHERS" (any case, with surrounding spaces ignored) enables the free-text
        ' occupation box; every other choice disables it.
        If leOccupation.Text.Trim.ToUpper = "OTHERS" Then
            ctxtOccupationOther.Enabled = True
        Else
            ctxtOccupationOther.Enabled = False
        End If
    End Sub
#End Region
#Region "Keypress Event"
    ''' <summary>
    ''' Shared by the unique-id and PAN boxes. The rule string is the sender's Properties.Tag
    ''' followed by ESCAPEKEY, so each box's allowed characters come from its own Tag.
    ''' </summary>
    Private Sub ctxtUniqueId_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtUniqueId.KeyPress, ctxtpanNo.KeyPress
        Try
            Dim validate As New clsValidate.CustomValidationRule
            Dim ValidateVal As Boolean

            ValidateVal = validate.Validate(CType(sender, Control), CType(e.KeyChar, Object), CStr(sender.Properties.Tag & ESCAPEKEY), "Invalid character", False)

            ' Setting KeyChar to Chr(0) swallows the rejected keystroke so it never reaches the
            ' text.
            If ValidateVal = False Then e.KeyChar = Chr(0)
        Catch ex As Exception
            Call ShowErrors(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "ctxtpanNo"
    Private Sub ctxtpanNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtpanNo.Validated
        ' Or is not short-circuiting, so both tests are evaluated; the handler stops if either the
        ' gate is empty or the PAN is blank.
        If tIsDocument = "" Or ctxtpanNo.Text.ToString.Trim = "" Then Exit Sub

        Try
            Dim pTypeIndividual As String = ""
            ' Takes the fourth character, so "ABCDE" gives "D". Text shorter than four characters
            ' throws, and the Catch reports it.
            pTypeIndividual = ctxtpanNo.Text.Substring(3, 1)

        Catch ex As Exception
            Call ShowErrors(ex, Nothing)
        End Try
    End Sub
#End Region


#Region "leCountryOfBirth"
    ''' <summary>
    ''' Runs on Validating, before the Validated stage, and copies both Text and EditValue, so the
    ''' tax country follows the birth country each time the birth field is left. A user can still
    ''' change it afterwards.
    ''' </summary>
    Private Sub leCountryOfBirth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leCountryOfBirth.Validating
        Me.leCountryofTax.Text = Me.leCountryOfBirth.Text
        Me.leCountryofTax.EditValue = Me.leCountryOfBirth.EditValue
    End Sub
    ''' <summary>
    ''' Loads with selector 3 and uses P_LONG_DESC for both display and value, so the EditValue
    ''' copied into leCountryofTax is a name string.
    ''' </summary>
    Private Sub leCountryOfBirth_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCountryOfBirth.HandleCreated
        Dim pData As String = ""
        Dim DecryptMessage As String = ""
        Try

            If leCountryOfBirth.Properties.DataSource Is Nothing Then
                pData = obj.getCountryLookup(gblFinYear, 3, gblPATH)
                With leCountryOfBirth
                    .Properties.DataSource = UtilityM.ConvertCaseInsensitive(pData, gblEncKey, gblEncIV, gblEncSalt(0), DecryptMessage, gblPATH).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.DisplayMember = "P_LONG_DESC"
                    .Properties.ValueMember = "P_LONG_DESC"
                End With
            End If
        Catch ex As Exception

            Call ShowErrors(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "leCountryOfTax"
    ''' <summary>
    ''' Loads with selector 4 and matches on COUNTRY_NAME, so a value copied from leCountryOfBirth
    ''' selects a row only when the two lists share the same name text.
    ''' </summary>
    Private Sub leCountryofTax_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCountryofTax.HandleCreated
        Dim pData As String = ""
        Dim DecryptMessage As String = ""
        Try

            If leCountryofTax.Properties.DataSource Is Nothing Then
                pData = obj.getCountryLookup(gblFinYear, 4, gblPATH)
                With leCountryofTax
                    .Properties.DataSource = UtilityM.ConvertCaseInsensitive(pData, gblEncKey, gblEncIV, gblEncSalt(0), DecryptMessage, gblPATH).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.DisplayMember = "COUNTRY_NAME"
                    .Properties.ValueMember = "COUNTRY_NAME"
                End With
            End If
        Catch ex As Exception

            Call ShowErrors(ex, Nothing)
        End Try
    End Sub


#End Region

End Class
