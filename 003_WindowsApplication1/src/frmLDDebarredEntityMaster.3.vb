' Handles the debarred-entity master form's grid, toolbar and closing events, with Option Compare
' Text making string comparisons in the file case-insensitive. Focus changes in the entity grid
' reload its firm numbers and details through LoadFirmNumbers and LoadEntityDetails, and move the
' dnFillDisplay navigator to match. The add and edit handlers check user rights, and the add,
' browse and edit handlers respond to record events, switch mcMode and reset the toolbar and
' controls. The shared fields mcMode, mcEditChoice and mbAllowClose decide which branch runs, and
' each handler sends its errors to ShowErrorMessage instead of letting them escape.
Option Compare Text
Imports System.Net.Mail
Imports DevExpress.Utils.CommonDialogs
Imports CCMService.Authentication
Imports DevExpress.XtraEditors.Mask
Imports Renci
Imports Renci.SshNet
Imports System.Web.UI.Page
Imports System.Web.UI
Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports DevExpress.Internal
Imports DevExpress.XtraScheduler
Imports CCMService.Entity
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports ChilkatDotNet4
Imports System.ServiceModel.Description
Imports System.ServiceModel.Security
Imports TORVEDOR
Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' These events are declared Private, so only this class raises them; the OnBrowseRecord and
    ''' OnEditRecord handlers below subscribe with Handles Me.
    ''' </summary>
    Private Event DeleteRecord As DeleteRecordEventHandler
    Private Event EditRecord As EditRecordEventHandler
    Private Event SaveRecord As SaveRecordEventHandler
    Private Event CancelRecord As CancelRecordEventHandler
    Private Event PrintRecord As PrintRecordEventHandler
    Private Event RefreshRecord As RefreshRecordEventHandler
    Private Event CloseRecord As CloseRecordEventHandler
    Private Event BrowseRecord As BrowseRecordEventHandler

    Private Sub grVwFirmNumber_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirmNumber.FocusedRowChanged
        Try
            ' Row handle 0 and negative handles are skipped; the grid uses negative handles for
            ' non-data rows such as group rows.
            If grVwFirmNumber.FocusedRowHandle > 0 Then
                LoadFirmNumbers(cTxtEntityName.Text, Nothing, Nothing)
                ' The focused row handle is reused as an index into dtFirmNumber.Rows, so this
                ' relies on the grid showing that table's rows in their own order.
                If grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, "") = 1 Then CmbFirmNumber.Text = dtFirmNumber.Rows(grVwFirmNumber.FocusedRowHandle)("").ToString()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmLDDebarredEntityMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Unless mbAllowClose was set beforehand, every close request is cancelled and the
            ' form stays open, including one from the title-bar button.
            If Not mbAllowClose Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Points the IMenuDetails contract at the main form's menu button for this screen.
            Return My.Forms.frmMain.mnuldDebarredEntityMast
        End Get
    End Property

    Private Sub grVwDebarredEntity_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwDebarredEntity.FocusedRowChanged
        Try
            If mcMode <> "" Or mcMode <> "" Then
                ' The two loaders take these values in different orders: LoadFirmNumbers takes
                ' name, code and order, while LoadEntityDetails takes name, order and code.
                Dim nRowHandle As Integer = grVwDebarredEntity.FocusedRowHandle
                Dim cEntityCode As String = grVwDebarredEntity.GetRowCellValue(nRowHandle, "")
                Dim cOrderNo As String = grVwDebarredEntity.GetRowCellValue(nRowHandle, "")
                Dim cEntityName As String = grVwDebarredEntity.GetRowCellValue(nRowHandle, "")
                LoadFirmNumbers(cEntityName, cEntityCode, cOrderNo)
                LoadEntityDetails(cEntityName, cOrderNo, cEntityCode)
                ' Keeps the navigator's position equal to the grid's focused row handle, so both
                ' controls point at the same record.
                dnFillDisplay.Position = grVwDebarredEntity.FocusedRowHandle
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub OnAddRecord() Handles Me.AddRecord
        Try
            If CheckUserRights("", "") Then
                DtOrderDate.Text = ""
                DtStartDate.Text = ""
                DtEndDate.Text = ""
                mcMode = ""
                cTxtOtherActionBy.Enabled = False
                ' Controls are enabled and the toolbar is switched before the bar item loop, which
                ' then changes individual items through late-bound property access.
                objCommon.LD_EnableChange(Me, True)
                objToolbar.LD_EnableDisableToolBar(LDBarManager, "")
                dnFillDisplay.Enabled = False
                For Each oItem As Object In LDBarManager.Items
                    If CallByName(oItem, "", CallType.Get) = "" Then CallByName(oItem, "", CallType.Let, False)
                Next
                grConFirm.DataSource = Nothing
                ' The entity grid and the navigator are disabled so focus cannot move to another
                ' record while the new one is being entered.
                grConDebbaredEntity.Enabled = False
                dnFillDisplay.Enabled = False
                CmbFirmNumber.Text = ""
                ClearFirmDetails()
                objCommon.LD_ClearControls(Me)
                ' The default dates are assigned after LD_ClearControls so the clearing pass does
                ' not blank them.
                DtStartDate.DateTime = Today.Date
                DtEndDate.DateTime = CDate("")
                TabbedControlGroup1.SelectedTabPageIndex = 0
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub OnBrowseRecord() Handles Me.BrowseRecord
        Try
            ' Using disposes the browse dialog once its return values have been read.
            Using frmBrowse As New FrmCommonBrowse
            Dim cQuery As String = ""
            cQuery = objService.getLDDebarredEntity(gcCompanyCode, 4, "", "", "", "", "", gcUserName)
            frmBrowse.pcBrowFormCap = ""
            frmBrowse.Width = 600
            frmBrowse.pcBrowseoption = ""
            frmBrowse.pcBrowQuery = cQuery
            frmBrowse.mbmultivalue = True
            frmBrowse.StartPosition = FormStartPosition.Manual
            frmBrowse.Location = New Point(100, 200)
            Dim dlgResult As DialogResult = frmBrowse.ShowDialog(Me)
            Dim aValues() As String = Split(frmBrowse.pcBrowRetString, "")
            ' The navigator and grid are repositioned from pnNetPosition whatever the dialog
            ' result was.
            dnFillDisplay.Position = frmBrowse.pnNetPosition
            grVwDebarredEntity.FocusedRowHandle = frmBrowse.pnNetPosition
            If frmBrowse.pcBrowRetString <> "" Then
                ' The returned string is split by position, matching the argument order
                ' LoadFirmNumbers receives in the grid focus handler: name, code, then order
                ' number; LoadEntityDetails gets Nothing for the order number.
                LoadFirmNumbers(aValues(0), aValues(1), aValues(2))
                LoadEntityDetails(aValues(0), Nothing, aValues(1))
            End If
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub OnEditRecord() Handles Me.EditRecord
        Try
            If CheckUserRights("", "") Then
                ' Once mcEditChoice holds a remembered choice, editing starts at once without
                ' asking again.
                If mcEditChoice = "" Then
                    mcMode = ""
                    EditDebarredEntity()
                    Return
                End If
                ' The DialogResult is stored as its numeric text, so Yes, No and Cancel are tested
                ' below as 6, 7 and 2.
                Dim cResult As String = XtraMessageBox.Show("", "", MessageBoxButtons.YesNoCancel)
                If cResult = 6 Then
                    mcMode = ""
                    objToolbar.LD_EnableDisableToolBar(LDBarManager, "")
                    EditDebarredEntity()
                    Return
                End If
                If cResult = 7 Then
                    ' Choosing No stores the answer in mcEditChoice; after the user confirms, only
                    ' the firm grid is made editable and bound to dtFirmDetails.
                    mcEditChoice = cResult
                    If XtraMessageBox.Show("", "", MessageBoxButtons.OK) = DialogResult.OK Then
                        grVwFirmNumber.OptionsBehavior.Editable = True
                        grConFirm.DataSource = dtFirmDetails
                    Else
                        Return
                    End If
                ElseIf cResult = 2 Then
                    Return
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

End Class
