' Manages slip book details for a customer's firm numbers through Add, Edit, Save and Cancel
' toolbar actions. Each action sets strMode and the toolbar state, and Save and Cancel then hand
' off to RegisterPartialView. updateApplicationDetails fills both the firm-number checked combo
' and the grid from the same lookup. Save and Cancel share one range rule: the end number must be
' at least the start number plus the slip books used. Option Compare Text makes the string
' comparisons in this class case-insensitive.
Option Compare Text

#Region "Imports"
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPdfViewer
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms.Design
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.VisualBasic.Devices
Imports System.Data.Common
Imports TORVEDOR

#End Region

Partial Public Class FrmLDSlipBookDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents cTxtEntriesAllowed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtEndNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtStartNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents CmbFirmNumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConFirmNo As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwFirmNo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtslipbookprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtSlipBookUsed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtprefix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

#Region "Menu and Toolbar properties"

    ''' <summary>
    ''' Returns the MDI parent's slip book menu item, so code working through IMenuDetails can tie
    ''' this form to its menu entry.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.FrmMdiParent.mnuSlipBookDetails
        End Get
    End Property

#End Region

#Region "Declaration"
    ''' <summary>
    ''' Source of the customer's firm numbers used to fill the combo and grid.
    ''' </summary>
    Dim objBkDetails As clsLdmasterdetails

    ''' <summary>
    ''' Switches toolbar buttons on and off by a mode name such as "Save" or "Edit".
    ''' </summary>
    Dim _objToolbar As LDToolBar
    'Common Function Class
    Dim _objcommon As LDcommonFunctions
    ''' <summary>
    ''' Holds "Add", "Edit" or "Save"; it is set before RegisterPartialView runs.
    ''' </summary>
    Dim strMode As String
    ''' <summary>
    ''' Grid data put back when the user declines to save.
    ''' </summary>
    Dim rtdt As DataTable
    ''' <summary>
    ''' Holds the answer from a declined save prompt; SaveButton checks it first.
    ''' </summary>
    Dim IsCancel As String
#End Region

#Region "Modifing slipbook number"
    Private Sub updateApplicationDetails()
        Try
            Dim strFirmNumber As String = ""
            Dim strError As String = ""
            ' The firm-number string fetched here is passed unchanged to both updateLDdetails
            ' calls below, so the combo and the grid are built from the same input.
            strFirmNumber = objBkDetails.getALLFirmnumber(gblCustomerNo, 1, gstrCLIENTID)

            With Me.CmbFirmNumber
                .Properties.DataSource = updateLDdetails(strFirmNumber, gstrSlipBookMasterTable, gstrFirmNumberColumn, gstrFirmNumberColumns(0), strError, gstrCLIENTID)
                ' UIDSL is the text shown for each firm, and KEYSL is the value stored when it is
                ' checked.
                .Properties.DisplayMember = "UIDSL"
                .Properties.ValueMember = "KEYSL"
            End With

            grConFirmNo.DataSource = updateLDdetails(strFirmNumber, gstrSlipBookMasterTable, gstrFirmNumberColumn, gstrFirmNumberColumns(0), strError, gstrCLIENTID)

        Catch ex As Exception
            clsExceptions.LogError(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Add Button"
    Private Sub AddButton()
        Try
            strMode = "Add"
            ' The firm list is reloaded before the controls are cleared and unlocked, so the new
            ' entry starts from current data.
            Call updateApplicationDetails()
            _objToolbar.LD_EnableDisableToolBar(LDBarManager, "Save")
            _objcommon.LD_ClearControls(Me)
            _objcommon.LD_EnableChange(Me, True)

            CmbFirmNumber.Focus()
            dnFillDisplay.Enabled = False
            ' Disables every bar item tagged "DisableWhenBtnAction", and the navigator above, so
            ' no other action can run while adding.
            For Each BtnItem In LDBarManager.Items
                If BtnItem.Tag = "DisableWhenBtnAction" Then BtnItem.Enabled = False
            Next
            CmbFirmNumber.Focus()


        Catch ex As Exception
            clsExceptions.LogError(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Edit Button"
    Private Sub EditButton()
        Try
            ' Unlike Add, nothing is cleared here, so the grid and number fields are edited in
            ' place.
            grVwFirmNo.OptionsBehavior.Editable = True

            strMode = "Edit"
            _objToolbar.LD_EnableDisableToolBar(LDBarManager, "Edit")
            dnFillDisplay.Enabled = False
            For Each BtnItem In LDBarManager.Items
                If BtnItem.Tag = "DisableWhenBtnAction" Then BtnItem.Enabled = False
            Next
            cTxtStartNumber.Enabled = True
            cTxtEndNumber.Enabled = True
            cTxtEntriesAllowed.Enabled = True
            cTxtSlipBookUsed.Enabled = True
            ctxtslipbookprefix.Enabled = True
        Catch ex As Exception
            clsExceptions.LogError(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Save Button"
    Private Sub SaveButton()
        Try
            ' Skips the confirmation prompt and goes straight to saving.
            If IsCancel = "Yes" Then

                strMode = "Save"

                RegisterPartialView()

                Exit Sub
            End If

            Dim strResult As String = CStr(XtraMessageBox.Show("Are you sure want to save?", msgTitle, MessageBoxButtons.YesNo))

            Select Case strResult
                Case DialogResult.Yes
                    ' Val treats empty or non-numeric text as 0. Example: start 100 and used 50
                    ' need an end of at least 150, so an end of 140 is rejected.
                    If Val(cTxtEndNumber.Text) < Val(cTxtStartNumber.Text) + Val(cTxtSlipBookUsed.Text) Then
                        XtraMessageBox.Show("End Number of LD Books must be greater than or equal to Entries Allowed per Book", msgTitle)
                        Exit Sub
                    End If

                    strMode = "Save"

                    RegisterPartialView()

                Case DialogResult.No
                    ' The answer is stored so that SaveButton can check it on a later call.
                    IsCancel = strResult
                    If XtraMessageBox.Show("Changes will not be saved.", msgTitle, MessageBoxButtons.OK) = DialogResult.OK Then
                        grVwFirmNo.OptionsBehavior.Editable = True
                        ' Rebinds the grid to rtdt so the edits shown are replaced by that table.
                        Me.grConFirmNo.DataSource = rtdt
                    Else
                        Exit Sub
                    End If

                Case DialogResult.Cancel
                    Exit Sub

            End Select

        Catch ex As Exception
            clsExceptions.LogError(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Cancel Button"
    Private Sub CancelButton()
        Try
            If XtraMessageBox.Show("Are you sure want to cancel?", msgTitle, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim strTotal As String = ""
                ' Same sum as the Save check, built through a string. Example: start 1 plus used
                ' 25 gives "26", which Val reads back as 26.
                strTotal = CStr(Val(cTxtStartNumber.Text) + Val(cTxtSlipBookUsed.Text))
                If Val(cTxtEndNumber.Text) < Val(strTotal) Then
                    XtraMessageBox.Show("End Number of LD Books must be greater than or equal to Entries Allowed per Book", msgTitle)
                    Exit Sub
                End If

                ' strMode is not changed here, so RegisterPartialView runs with whatever mode the
                ' last Add or Edit action set.
                RegisterPartialView()
            End If

        Catch ex As Exception
            clsExceptions.LogError(ex, Nothing)
        End Try

    End Sub
#End Region

End Class
