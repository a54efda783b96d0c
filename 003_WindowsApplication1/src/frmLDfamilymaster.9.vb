' Validates and prepares input on a family master entry form: compulsory fields, PIN length, DP ID
' when saving to CDSL, email format and PAN format, with errors shown as tooltips or a message
' box. The shared lDmasterdetails object returns query text for a numeric selector, and FillCombo
' runs that text to bind the status-type lookup when its handle is created. F2 in the city box
' opens a common search dialog filtered by state and copies back the first field of the result.
' pcMode decides whether the PAN and city handlers act at all.
Option Compare Text

Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports CCMService
Imports TORVEDOR
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Imports System.Web

Imports System.Net.Sockets
Imports LdSchil
Imports System.Text.Json
Imports System.Security.Cryptography


Imports System.Windows.Forms.RichTextBox
Imports GOauth

Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Must be set before GetLDFamilymaster or the status lookup handler runs, since both call it
    ''' directly.
    ''' </summary>
    Dim lDmasterdetails As TORVEDOR.clsLdmasterdetails
    Dim tipMasterdetails As CCMToolTipCtrl

    ''' <summary>
    ''' Only length is checked, so an empty PIN passes as optional, "4110" fails with a tooltip, and
    ''' "411001" or anything longer passes.
    ''' </summary>
    Public Function PinCodeValidation(ByVal poTxtPinCode As DevExpress.XtraEditors.TextEdit) As Boolean

        If poTxtPinCode.Text.Length = 0 Then
            Return True
        ElseIf poTxtPinCode.Text.Length < 6 Then
            tipMasterdetails.ShowToolTip(poTxtPinCode, STRING_CONSTANTS.PINCODE_ERR, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks run in this order and return at the first failure, so the user sees one tooltip at a
    ''' time and later fields are not checked.
    ''' </summary>
    Private Function CheckValidation() As Boolean
        If chkCompulsory(leldfirmname, STRING_CONSTANTS.LD_CMP) = False Then
            Return False
        End If
        If chkCompulsory(ctxtfamilycode, STRING_CONSTANTS.LD_FAMILYCODE) = False Then
            Return False
        End If
        If chkCompulsory(lebranchcode, STRING_CONSTANTS.LD_BRANCHCODE) = False Then
            Return False
        End If
        If Not PinCodeValidation(ntxtfamilypin) Then
            Return False
        End If
        ' Trim makes a whitespace-only DP ID count as empty; the DP ID is demanded only while the
        ' CDSL box is checked.
        If chkSaveToCDSL.CheckState = CheckState.Checked And ccboDPID.Text.ToString.Trim = "" Then
            tipMasterdetails.ShowToolTip(ccboDPID, STRING_CONSTANTS.LDDPID_ERR, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            ccboDPID.Focus()
            Return False
        End If

        If Not CommonFunctions.LD_EmailCheck(ctxtEmailID.Text.Trim) Then
            tipMasterdetails.ShowToolTip(ctxtEmailID, STRING_CONSTANTS.RECIPENT_WRONG, Nothing, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If

        Return True
    End Function

    Private Function GetLDFamilymaster() As String

        Dim lcFunType As String
        ' Returns the string built for selector 7 unchanged; no query is run here.
        lcFunType = lDmasterdetails.getLDFamilyMaster(commonFunctions.gcFirmCd, 7, "", "", commonFunctions.gcEmployeeID)
        Return lcFunType

    End Function

    ''' <summary>
    ''' Wired to HandleCreated; the IsNothing guard makes setup happen once, so a recreated handle
    ''' does not add a second Status Type column.
    ''' </summary>
    Private Sub leldFAmilyFirmname_Popup(sender As Object, e As EventArgs) Handles leStatusType.HandleCreated
        Dim lcFunType As String = ""
        Dim errmsg As String = ""
        Try

            'status Type Lookup edit
            If IsNothing(leStatusType.Properties.DataSource) Then
                lcFunType = lDmasterdetails.getLDFamilyMaster(commonFunctions.gcFirmCd, 6, "", "", commonFunctions.gcEmployeeID)

                ' Display and value use the same field, so the edit value is the shown status
                ' text.
                leStatusType.Properties.DataSource = FillCombo(lcFunType, commonFunctions.gcConnectionString, commonFunctions.gcDataProvider, commonFunctions.msLDEmployee(0), errmsg, commonFunctions.gcEmployeeID).DefaultView
                leStatusType.Properties.ShowPopupShadow = False
                leStatusType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                ' The list never drops down on its own and Space closes it; the hidden text editor
                ' stops free typing.
                leStatusType.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leStatusType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                leStatusType.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(msSourceFiled_LDfRMName, 40, "Status Type"))
                leStatusType.Properties.DisplayMember = msSourceFiled_LDfRMName
                leStatusType.Properties.ValueMember = msSourceFiled_LDfRMName
                leStatusType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If

        Catch ex As Exception
            commonFunctions.LD_ExceptionHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtPanNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPanNo.Validating
        ' In an empty mode or msEdit no PAN check is made; every other mode validates.
        If (pcMode = "" Or pcMode = msEdit) Then
        Else
            ' This local shadows the commonFunctions used elsewhere in the form.
            Dim commonFunctions As New LDcommonFunctions

            ' An empty PAN skips the format check and is accepted.
            If ctxtPanNo.Text <> "" Then
                If Not (commonFunctions.LD_PANCheck(ctxtPanNo.Text.Trim)) Then

                    Dim msg As DialogResult
                    msg = XtraMessageBox.Show("Invalid PAN Format!!!", " ")

                    ' Cancelling keeps focus in the PAN box until the text is valid or cleared.
                    e.Cancel = True
                    sender.Focus()

                    Exit Sub
                Else
                    ' An accepted PAN is also copied into AccessibleDescription.
                    Me.ctxtPanNo.Properties.AccessibleDescription = Me.ctxtPanNo.Text
                End If
            End If
        End If
    End Sub

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get

            Return My.Forms.frmMain.mnuldfamily

        End Get
    End Property

    Private Sub ctxtfamilycity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtfamilycity.KeyDown
        Dim poFrmCommonSearch As New frmCommonSearch
        Try

            If pcMode = "" Then
                Exit Sub
            End If

            ' The F2 search is offered only when the trimmed, upper-cased state is not "UP".
            If UCase(Trim(ctxtfamilystate.Text.ToString)) <> "UP" Then
                If e.KeyCode = Keys.F2 Then
                    gpcSearchStr = msSearchCityNonUp
                    gpcSetCondtValue = UCase(ctxtfamilystate.Text)
                    Dim poSumRes As DialogResult = poFrmCommonSearch.ShowDialog(Me)
                    ' Cleared after the dialog closes so a later search does not reuse the city
                    ' search string.
                    gpcSearchStr = ""
                    If poFrmCommonSearch.pcSearchRetString <> "" Then
                        Dim values() As String
                        ' Only the first field of the split result is kept as the city name.
                        values = Split(poFrmCommonSearch.pcSearchRetString, STRING_CONSTANTS.SPLIT_CHAR)
                        ctxtfamilycity.Text = values(0).ToString()

                    End If
                End If
            End If


        Catch ex As Exception
            LD_ExceptionHandler(ex, Nothing)
        Finally
            ' Runs on every path, including the early exit when pcMode is empty, so the dialog is
            ' always disposed.
            poFrmCommonSearch.Dispose()
        End Try
    End Sub

    Private Delegate Sub LoadDataCallback()
    Private Delegate Sub BindGridCallback()
    Private Delegate Sub ClearControlsCallback()
    Private Delegate Sub EnableControlsCallback()
    Private Delegate Sub DisableControlsCallback()
    Private Delegate Sub RefreshGridCallback()
    Private Delegate Sub SetFocusCallback()
    Private Delegate Sub ShowProgressCallback()
    Private Delegate Sub HideProgressCallback()

End Class
