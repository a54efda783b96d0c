' Runs the custodian master screen. On load it places the form top-left, registers its child forms
' with the toolbar helper, loads the distinct firm rows into a table bound to the navigator, fills
' the firm-number combo and shows the details of the navigator's current row. The toolbar raises
' private events, and AddNewRecord and AmendRecord handle them: each checks user rights, opens the
' controls for editing, hides some bar items and disables the navigator. FillCodebasedData must
' run before anything reads dtCodeBasedFirmDetail.
Option Compare Text

Imports WindowsApplication1.WaitForm
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports WindowsApplication1.LDcommonClass
Imports DevExpress.XtraExport.Helpers

Partial Public Class frmLDCustodianMaster
  Inherits DevExpress.XtraEditors.XtraForm

#Region "FormLevelDeclaration"
  Dim ioToolbar As LDToolBar
  ''' <summary>
  ''' Firm rows with columns FIRM_CD, FIRM_NAME and FIRM_NUMBER in that order; it backs the
  ''' navigator and lets Amend proceed only when it has rows.
  ''' </summary>
  Dim dtCodeBasedFirmDetail As DataTable
  Dim ioCommonFunctions As LDcommonFunctions
  ''' <summary>
  ''' While this stays False, FormClosing cancels the close.
  ''' </summary>
  Dim lbDoubleClickEventOccurred As Boolean

  Private Firmcode As String

  ''' <summary>
  ''' Raised from the toolbar; only the Add and Amend handlers are in this part of the class.
  ''' </summary>
  Private Event AddNewRequested As AddNewRequestedEventHandler
  Private Event AmendRequested As AmendRequestedEventHandler
  Private Event SaveRequested As SaveRequestedEventHandler
  Private Event CancelRequested As CancelRequestedEventHandler
  Private Event DeleteRequested As DeleteRequestedEventHandler
  Private Event AuthoriseRequested As AuthoriseRequestedEventHandler
  Private Event RejectRequested As RejectRequestedEventHandler
  Private Event CloseRequested As CloseRequestedEventHandler

#End Region

  Private Sub FormClosingIceed(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    Try
      ' Cancellation depends only on the flag, and ClosingForm runs whether or not the close is
      ' cancelled.
      If lbDoubleClickEventOccurred = False Then
        e.Cancel = True
      End If

      ClosingForm()

    Catch ex As Exception
      ' Errors are logged against this form and not rethrown.
      LDEventLog.EventLog_WriteEntry(ex, Me)
    End Try
  End Sub

  Private Sub LoadFormIceed(sender As Object, e As System.EventArgs) Handles MyBase.Load
    Me.Top = 0
    Me.Left = 0

    ' Lets the form see key presses before the focused control does.
    Me.KeyPreview = True

    ' Names of the child forms handed to the toolbar helper.
    Dim arChildeventControl As New ArrayList
    Dim dockableChangeForm As New ArrayList

    Try
      With arChildeventControl

        .Add("frmLDCustodianMasterAdd")
        .Add("frmLDCustodianMasterView")

        .Add("frmLDCustodianBreakList")
        .Add("frmLDCustodianBreaksAdd")
        .Add("frmLDCustodianBreakSplitAdd")

        .Add("frmLDCustodianSettlementListView")
        .Add("frmLDCustodianSettlementInstructions")
        .Add("frmLDCustodianSettlementInstructionsAdd")

        .Add("frmLDCustodianAllCommEventList")
      End With

      'If FormClosed of Confirmation of Master is coming then this check will decide whether to show and hide the form.
      WaitForm.Instance.FormLoading = False
      ioToolbar.LD_ToolBar(Me, brMainMenu, BarMainMenu, arChildeventControl)

      ' Loading must come first, because the detail call below reads the table at the navigator's
      ' position.
      FillCodebasedData()
      LD_SetCheckedCombo(ccboFirmnumber)

      FillFirmnumber()

      ' The table is Nothing if the query threw, since the exception is only logged; items 0, 1
      ' and 2 are code, name and number.
      If dtCodeBasedFirmDetail IsNot Nothing AndAlso dtCodeBasedFirmDetail.Rows.Count > 0 Then
        SetViewDetail(dtCodeBasedFirmDetail.Rows(dnFillDisplay.Position).Item(0).ToString, dtCodeBasedFirmDetail.Rows(dnFillDisplay.Position).Item(1).ToString, dtCodeBasedFirmDetail.Rows(dnFillDisplay.Position).Item(2).ToString)
      End If

      ' The screen opens read-only until Add or Amend enables it.
      ioCommonFunctions.LD_EnableChange(Me, False)
      Dim dev As Object

      ' Items tagged sAddNew are hidden and every other item is shown.
      For Each dev In brMainMenu.Items
        If dev.Tag = sAddNew Then
          dev.Visibility = False
        Else
          dev.Visibility = True
        End If
      Next
      ioCommonFunctions.LD_DisableCloseButton(Me.Handle)
    Catch ex As Exception
      LDEventLog.EventLog_WriteEntry(ex, Me)
    End Try
  End Sub

#Region "Tool-Bar Events"

  Private Sub FillCodebasedData()

    Try
      Dim sqlStr As String = ""
      Dim db As String = ""

      ' ORDER BY 2 sorts on FIRM_NAME, the second selected column.
      sqlStr = sqlStr & "SELECT DISTINCT FIRM_CD , FIRM_NAME, FIRM_NUMBER FROM LDCMS_CUTODIAN_MASTERS ORDER BY 2; "
      sqlStr = sqlStr & ""

      dtCodeBasedFirmDetail = LDDataAccess.LD_DataTable(sqlStr, Nothing)

      ' With no sort or filter on the view, a navigator position is also the row index used in the
      ' load handler.
      dnFillDisplay.DataSource = dtCodeBasedFirmDetail.DefaultView

    Catch ex As Exception
      LDEventLog.EventLog_WriteEntry(ex, Me)
    End Try

  End Sub

#Region "Tool Bar"
#Region "Add"
  'Add
  Private Sub AddNewRecord() Handles Me.AddNewRequested
    Dim lsMenuCode As String
    Dim lsMessage As String

    Try
      lsMenuCode = ""
      lsMessage = ""
      ' If the rights check fails, the handler leaves before touching any control.
      If Not CheckUserRights(lsMenuCode, lsMessage) Then Exit Sub

      ioCommonFunctions.LD_ClearControls(Me)
      ioCommonFunctions.LD_EnableChange(Me, True)
      Firmcode = ""
      ioToolbar.LD_EnableDisableToolBar(brMainMenu, "")

      For Each dev In brMainMenu.Items
        If dev.Tag = "" Or dev.Tag = "" Then
          dev.Visibility = False
        End If
      Next

      ' The grid is unbound and the navigator disabled, so the user cannot move to another record
      ' during entry.
      grConFirmDetail.DataSource = Nothing
      dnFillDisplay.Enabled = False
      ccboFirmnumber.Visible = True
      ccboFirmnumber.Focus()
    Catch ex As Exception
      LDEventLog.EventLog_WriteEntry(ex, Me)
    End Try
  End Sub
#End Region

#Region "Amend"
  Private Sub AmendRecord() Handles Me.AmendRequested
    Dim lsMenuCode As String
    Dim lsMessage As String

    Try
      lsMenuCode = ""
      lsMessage = ""
      If Not CheckUserRights(lsMenuCode, lsMessage) Then Exit Sub

      ' With no firm rows there is nothing to amend, so a message box is shown instead.
      If dtCodeBasedFirmDetail.Rows.Count > 0 Then
        Firmcode = ""
        ioCommonFunctions.LD_EnableChange(Me, True)
        ioToolbar.LD_EnableDisableToolBar(brMainMenu, "")

        For Each dev In brMainMenu.Items
          If dev.Tag = "" Or dev.Tag = "" Then
            dev.Visibility = False
          End If
        Next

        dnFillDisplay.Enabled = False
        ' Unlike Add, Amend keeps the exchange and term-institution fields locked.
        leexchange.Enabled = False
        ctxtterminstitution.Enabled = False
      Else
        XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
      End If
    Catch ex As Exception
      LDEventLog.EventLog_WriteEntry(ex, Me)
    End Try
  End Sub
#End Region
#End Region

#End Region

End Class
