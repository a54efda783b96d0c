' Validation, lookup and loading handlers for a form that maintains debarred-entity records, with
' DevExpress grids and lookup editors. Most Validating handlers decide what is required from the
' action text in cmbDebActionBy ("New", "Modification" or "Other") and show a tooltip when a field
' is blank. Only the pin-code and firm-number checks set e.Cancel to hold focus, and both are
' skipped when id equals CRUD.Cancel. The loaders ask obj for a query string by mode number (1, 2,
' 3, or 7 for the client-code check), fetch a DataTable and bind it to a grid or lookup. Option
' Compare Text makes every string comparison here case-insensitive, so "new" matches "New".
Option Compare Text
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity
Imports CCMService.CRUD
Imports CCMService.Master
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Object
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Utils
Imports CCMService.Report

Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the query strings used by the loaders and the client-code check, so it must be set
    ''' before any of them runs.
    ''' </summary>
    Dim obj As TORVEDOR.clsLdmasterdetails
    Dim DT_DAsll As DataTable
    Dim DT_Firmnumber As DataTable
    ''' <summary>
    ''' Compared with CRUD.Cancel; when they are equal, the pin-code and firm-number checks let
    ''' focus leave even if the field is invalid.
    ''' </summary>
    Dim id As String
    ''' <summary>
    ''' Despite its name, Load_FirmNumber stores the firm-number rows here.
    ''' </summary>
    Dim DT_city As DataTable

    Private Sub cTxtPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPinCode.Validating
        ' A non-empty pin is checked whenever the country setting in gArrSettings(16) is not
        ' India. For India it is checked only under "Modification", so an Indian "New" entry skips
        ' the length test.
        If (cTxtPinCode.Text <> "" And gArrSettings(16) <> ClsCountry.India) Or (cTxtPinCode.Text <> "" And cmbDebActionBy.Text = "Modification" And gArrSettings(16) = ClsCountry.India) Then
            ' The length test counts characters only, so "5600" (4 characters) fails and "560001"
            ' passes. e.Cancel keeps the cursor in the box until the pin is fixed.
            If cTxtPinCode.Text.Length < 6 And id <> CRUD.Cancel Then
                toolTipController.ShowToolTip(cTxtPinCode, frmMsg.cnst.InvalidPin, System.Drawing.SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftBottom, True)
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub CmbFirmNumber_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CmbFirmNumber.ButtonClick
        ' Re-runs the firm-number query on every button press, so the list reflects the database
        ' at the time of the click.
        Load_FirmNumber()

    End Sub

    Private Sub CmbFirmNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbFirmNumber.Validating
        ' Convert.ToString turns a Nothing EditValue into "", so a lookup with no selection fails
        ' this check the same way as an empty one.
        If (Convert.ToString(CmbFirmNumber.EditValue) = "" And id <> CRUD.Cancel) Then
            toolTipController.ShowToolTip(CmbFirmNumber, frmMsg.cnst.EnterFirmNumber, System.Drawing.SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If

    End Sub

    Private Sub CmbFirmNumber_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmNumber.KeyDown

        ' Key code 32 is the Space key, which opens the dropdown from the keyboard.
        If e.KeyCode = 32 Then CmbFirmNumber.ShowPopup()

    End Sub

    Private Sub CmbFirmNumber_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFirmNumber.EditValueChanged
        ' Choosing a firm moves the cursor straight to the entity name.
        cTxtEntityName.Focus()
    End Sub

    Private Sub grConDebbaredEntity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConDebbaredEntity.Load
        ' Selects the first grid row on load so a record is highlighted before the user clicks.
        grVwDebarredEntity.SelectRow(0)
        grConDebbaredEntity.Focus()
    End Sub
    Private Sub LeCity_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeCity.HandleCreated
        ' Fills the city lookup as soon as its window handle exists, before the user can open it.
        Load_City()
    End Sub

    Private Sub LeCity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeCity.KeyDown
        If e.KeyCode = 32 Then LeCity.ShowPopup()

    End Sub
    Private Sub cmbDebActionBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDebActionBy.EditValueChanged
        ' Only the "Other" action enables the free-text action box. Any other choice disables it.
        If cmbDebActionBy.Text = "Other" Then
            cTxtOtherActionBy.Enabled = True
            cTxtOtherActionBy.Focus()
        Else
            cTxtOtherActionBy.Enabled = False
            cTxtOtherActionBy.Focus()
        End If
    End Sub

    Private Sub cTxtDebEntryBasis_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtDebEntryBasis.Validating
        ' Shows a warning only; e.Cancel is not set, so the user can still leave the field. The
        ' order-source, order-date, reason, raised-by and approved-by checks below behave the same
        ' way.
        If ((cmbDebActionBy.Text = "New" Or cmbDebActionBy.Text = "Modification") And cTxtDebEntryBasis.Text = "") Then
            toolTipController.ShowToolTip(cTxtDebEntryBasis, frmMsg.cnst.Debaseis, System.Drawing.SystemIcons.Error.ToBitmap(), ToolTipLocation.LeftBottom, True)
        End If

    End Sub

    Private Sub cTxtOrderSource_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtOrderSource.Validating
        If ((cmbDebActionBy.Text = "New" Or cmbDebActionBy.Text = "Modification") And cTxtOrderSource.Text = "") Then
            toolTipController.ShowToolTip(cTxtOrderSource, frmMsg.cnst.Buycodeadd, Nothing, ToolTipLocation.LeftBottom, True)
        End If


    End Sub

    Private Sub cTxtOrderNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtOrderNo.Validating
        ' Unlike the other order fields, the order number is required only for "New", not for
        ' "Modification".
        If (cmbDebActionBy.Text = "New" And cTxtOrderNo.Text = "") Then
            toolTipController.ShowToolTip(cTxtOrderNo, frmMsg.cnst.Buycodeadd, Nothing, ToolTipLocation.LeftBottom, True)

        End If

    End Sub

    ''' <summary>
    ''' Handles a single type code, "IOB". For it, the tooltip is shown and focus is moved back to
    ''' the sender, but only under "New" or "Modification" with a blank value.
    ''' </summary>
    Private Function Check_BlankValue(ByVal Str_Type As String, ByVal sender As Object, ByVal Str_Value As String) As String
        If (cmbDebActionBy.Text = "New" Or cmbDebActionBy.Text = "Modification") And Str_Value = "" Then
            Select Case Str_Type
                Case "IOB"
                    toolTipController.ShowToolTip(sender, frmMsg.cnst.Debaseis, Nothing, ToolTipLocation.LeftBottom, False)
                    TryCast(sender, Control).Focus()
            End Select
        End If
    End Function

    Private Sub DtOrderDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtOrderDate.Validating
        If ((cmbDebActionBy.Text = "New" Or cmbDebActionBy.Text = "Modification") And DtOrderDate.Text = "") Then
            toolTipController.ShowToolTip(DtOrderDate, frmMsg.cnst.orderdate, Nothing, ToolTipLocation.LeftBottom, True)

        End If
    End Sub

    Private Sub cTxtReason_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtReason.Validating
        If ((cmbDebActionBy.Text = "New" Or cmbDebActionBy.Text = "Modification") And cTxtReason.Text = "") Then
            toolTipController.ShowToolTip(cTxtReason, frmMsg.cnst.elarntandcation, Nothing, ToolTipLocation.LeftBottom, True)
        End If

    End Sub

    Private Sub cTxtRaisedBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtRaisedBy.Validating
        ' Raised-by and approved-by are required only when modifying an existing entry.
        If (cmbDebActionBy.Text = "Modification" And cTxtRaisedBy.Text = "") Then
            toolTipController.ShowToolTip(cTxtRaisedBy, frmMsg.cnst.Raisedby, Nothing, ToolTipLocation.LeftBottom, True)

        End If
    End Sub
    Private Sub cTxtApprovedBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtApprovedBy.Validating
        If (cmbDebActionBy.Text = "Modification" And cTxtApprovedBy.Text = "") Then
            toolTipController.ShowToolTip(cTxtApprovedBy, frmMsg.cnst.ApprovedBy, Nothing, ToolTipLocation.LeftBottom, True)
        End If

    End Sub
    Private Sub BtnVerify_Click(sender As Object, e As EventArgs) Handles BtnVerify.Click
        ' Both verify buttons call the same shared instance and pass their own Name, so that
        ' instance can tell which check was asked for. sender.Name is resolved through late
        ' binding because sender is typed Object.
        CCM_UIDAI.UidAuthSingleton.UidAuth.SetParam(sender.Name, gSelectedCompId)
        CCM_UIDAI.UidAuthSingleton.UidAuth.Show()
    End Sub
    Private Sub BtnPanVerify_Click(sender As Object, e As EventArgs) Handles BtnPanVerify.Click
        CCM_UIDAI.UidAuthSingleton.UidAuth.SetParam(sender.Name, gSelectedCompId)
        CCM_UIDAI.UidAuthSingleton.UidAuth.Show()
    End Sub
    Private Sub cTxtPanName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPanName.Validating
    End Sub

    Private Sub cTxtReason_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cTxtReason.KeyDown
        If e.KeyValue = 9 Then
        End If
    End Sub

    Private Sub cTxtMobileNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtMobileNo.Validating

    End Sub
    Private Sub cTxtTelephoneNo2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtTelephoneNo2.Validating
    End Sub


    Private Sub cTxtClientcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cTxtClientcode.KeyDown
        ' F2 opens the help list of debarred client codes.
        If e.KeyCode = Keys.F2 Then
            Load_DebarredCLientcode_Help()
        End If
    End Sub
    Private Sub cTxtClientcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtClientcode.Validating
        ' Under "Modification" a blank code only gets a warning. Under any action, a non-empty
        ' code is checked against the database.
        If cmbDebActionBy.Text = "Modification" And cTxtClientcode.Text = "" Then
            toolTipController.ShowToolTip(cTxtClientcode, frmMsg.cnst.Hindivaildata, Nothing, ToolTipLocation.LeftBottom, True)
        ElseIf (cTxtClientcode.Text <> "") Then
            Dim Str_Query As String = ""

            Dim DT_CodeVerfiy As New DataTable
            ' Mode 7 looks up the trimmed client code.
            Str_Query = obj.getLDDebarredEntity(LoginId, 7, cTxtClientcode.Text.Trim, "", "", "", "", ClientId)

            DT_CodeVerfiy = fnGetTable(Str_Query, ClientId)
            ' A Nothing table ends the check silently, zero rows shows a "no record" tooltip, and
            ' one or more rows passes the code to Lookupmappingdetails with a blank first
            ' argument.
            If DT_CodeVerfiy Is Nothing Then
                Exit Sub
            Else
                If DT_CodeVerfiy.Rows.Count = 0 Then
                    toolTipController.ShowToolTip(cTxtClientcode, frmMsg.cnst.Hinnoofreocrd, Nothing, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                Else
                    Lookupmappingdetails("", cTxtClientcode.Text)
                End If
            End If
        End If
    End Sub

    Private Sub cmbDebActionBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbDebActionBy.Validating
        If (cmbDebActionBy.Text = "") Then
            ' Warns only. Exit Sub is the last statement either way, so the user may still leave
            ' the box empty.
            toolTipController.ShowToolTip(cmbDebActionBy, frmMsg.cnst.tollecorrect, Nothing, ToolTipLocation.LeftBottom, True)
            Exit Sub
        End If
    End Sub

    Private Sub Load_FirmNumber()
        Dim Str_Query As String = ""
        Dim config As String = ""
        ' Mode 1 returns the firm numbers.
        Str_Query = obj.getALLFirmnumber(LoginId, 1, ClientId)
        DT_city = clsDBAccess.fnGetDataTable(Str_Query, gConnectionString, gDBProvider, gArrDBNames(0), config, ClientId)
        ' The same table backs the firm grid and the lookup, so both always show the same rows.
        grConFirm.DataSource = DT_city

        With CmbFirmNumber
            .Properties.DataSource = DT_city
            ' Display and value members are both FIRMNUMBER, so EditValue holds the firm number
            ' itself.
            .Properties.DisplayMember = "FIRMNUMBER"
            .Properties.ValueMember = "FIRMNUMBER"
        End With
    End Sub

    Private Sub Load_Address()
        Try
            Dim Str_Query As String = ""
            Dim config As String = ""
            ' Mode 2 returns the address list shown in dnFillDisplay.
            Str_Query = obj.getLDDebarredEntity(LoginId, 2, "", "", "", "", "", ClientId)

            DT_DAsll = clsDBAccess.fnGetDataTable(Str_Query, gConnectionString, gDBProvider, gArrDBNames(0), config, ClientId)
            dnFillDisplay.DataSource = DT_DAsll
        Catch ex As Exception
            ErrowLog(ex, Me)
        End Try
    End Sub
    Private Sub Load_DebarredEntity()
        Try
            Dim Str_Query As String = ""
            Dim config As String = ""

            ' Mode 3 returns the debarred-entity list. Its result must include the columns named
            ' below, because they are looked up by name.
            Str_Query = obj.getLDDebarredEntity(LoginId, 3, "", "", "", "", "", ClientId)
            DT_Firmnumber = clsDBAccess.fnGetDataTable(Str_Query, gConnectionString, gDBProvider, gArrDBNames(0), config, ClientId)
            grConDebbaredEntity.DataSource = DT_Firmnumber
            grVwDebarredEntity.Columns.Item("DEBARREDENTITYNAME").Width = 320
            grVwDebarredEntity.Columns.Item("CLIENTCODE").Width = 110

            grVwDebarredEntity.Columns.Item("BUCODE").Width = 110
            ' The ID column is hidden from view but stays in the bound table.
            grVwDebarredEntity.Columns.Item("DEBARREDENTITYID").Visible = False

            ' Shared grid styling is applied after the column widths and visibility are set.
            ApplyGridAppear(grVwDebarredEntity)

        Catch ex As Exception
            ErrowLog(ex, Me)
        End Try
    End Sub

End Class
