' Maintains NSDL charge records: on load it builds the toolbar from a fixed list of action names,
' fills its lookups and shows the current row of dtLoadData with editing switched off.
' BrMainMenu_ClickItem turns toolbar clicks into events, and this form handles Add and Browse
' itself by clearing or filling its controls. Every read goes through
' objNSDLCharges.getNSDLCharges, whose second argument picks the query (used here as 1 for the
' default check, 2 for the add prefill and 3 for the browse list); LD_SelectSQL then runs that SQL
' under TransactionID. Option Compare Text makes string comparisons such as the button-name checks
' case-insensitive, and each handler reports its errors through CloseMessageBox.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports TORVEDOR
Imports DevExpress.XtraEditors

Partial Public Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim objNSDLCharges As clsNSDLmasterdetails
    Dim ObjToolBar As LDToolBar
    Dim objCommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Rows shown by the form; Load reads the row at dnFillDisplay.Position, taking column 0 as
    ''' text and column 1 as an integer.
    ''' </summary>
    Dim dtLoadData As DataTable
    ''' <summary>
    ''' Set to empty when Add starts, dropping any previously selected record.
    ''' </summary>
    Dim recordselected As String
    ''' <summary>
    ''' Integer Code of the DP chosen in leDP, set when its drop-down closes.
    ''' </summary>
    Dim ldPosition As Integer
    ''' <summary>
    ''' Set once a record has been picked in the browse dialog.
    ''' </summary>
    Dim isBrowsed As Boolean

    ''' <summary>
    ''' Raised by BrMainMenu_ClickItem according to the toolbar item name; in this file only
    ''' PerformAdd and PerfromBrowse have handlers.
    ''' </summary>
    Public Event PerformAdd As PerformAddEventHandler
    Public Event PerformModify As PerformModifyEventHandler
    Public Event PerformExit As PerformExitEventHandler
    Public Event PerfromFind As PerfromFindEventHandler
    Public Event PerfromBrowse As PerfromBrowseEventHandler
    Public Event PerformDelete As PerformDeleteEventHandler
    Public Event PerformPrint As PerformPrintEventHandler
    Public Event PerformHelp As PerformHelpEventHandler
    Public Event PerformOther As PerformOtherEventHandler

    Private Sub FrmNSDLCharges_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            objCommonFunctions.LD_DisableCloseButton(Me.Handle)
            Dim ctrlItem As Control
            Me.Top = 0
            Me.Left = 0
            ' The menu form's logo and motto controls are sent to the back so that this form,
            ' placed at the top-left, shows over them.
            ctrlItem = CType(My.Forms.frmMenu, frmMenu).PicApexLogo
            ctrlItem.SendToBack()
            ctrlItem = CType(My.Forms.frmMenu, frmMenu).PnlCntrApexlogo
            ctrlItem.SendToBack()
            ctrlItem = CType(My.Forms.frmMenu, frmMenu).lblapexMoto
            ctrlItem.SendToBack()
            ctrlItem = CType(My.Forms.frmMenu, frmMenu).PnlApexMoto
            ctrlItem.SendToBack()
            ' Names of the toolbar buttons LD_ToolBar builds; the trailing empty name matches the
            ' case in BrMainMenu_ClickItem that raises PerformOther.
            Dim ldValidate As New ArrayList()
            Dim LDStrChk As String = ""
            With ldValidate
                .Add(clsconstants.Add)
                .Add(clsconstants.Modify)
                .Add(clsconstants.Find)
                .Add(clsconstants.Browse)
                .Add(clsconstants.Delete)
                .Add(clsconstants.Print)
                Dim intCurrentRow As Integer = ldValidate.Add(clsconstants.Help)
                .Add("")
            End With
            ObjToolBar.LD_ToolBar(Me, BrMainMenu, brToolBar, ldValidate)
            objCommonFunctions.LD_EnableChange(Me, False)
            ' Browse starts disabled, while every other button is enabled and captioned with its
            ' own name.
            For Each tlButton As Object In BrMainMenu.Items
                If tlButton.Name = clsconstants.Browse Then
                    tlButton.Enabled = False
                Else
                    tlButton.Enabled = True
                End If
                tlButton.Text = tlButton.Name
            Next
            Me.Text = "NSDL Charges for Online Transactions"
            leDPLoading()
            MainCodeLoading()
            OperatorLoading()
            ' With a null or empty table no record is shown and the form opens blank, still locked
            ' by DisableControls.
            If dtLoadData IsNot Nothing Then
                If dtLoadData.Rows.Count() > 0 Then
                    dnFillDisplayPositionChanged(dtLoadData.Rows(dnFillDisplay.Position)(0).ToString(), CInt(dtLoadData.Rows(dnFillDisplay.Position)(1)))
                End If
            End If
            DisableControls()
            ' Switches off the shared wait form once loading is done.
            WaitForm.Instance("WaitFormSkin", Nothing) = False
        Catch ex As Exception
            CloseMessageBox(ex, Me)
        End Try
    End Sub

    Private Sub BrMainMenu_ClickItem(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            'Main Menu Control of Add/Modify/Find/Delete/Exit/close

            Select Case e.Item.Name
                Case clsconstants.Add
                    RaiseEvent PerformAdd()
                Case clsconstants.Modify
                    RaiseEvent PerformModify()
                Case clsconstants.Exit1
                    RaiseEvent PerformExit()
                Case clsconstants.Browse
                    RaiseEvent PerfromBrowse()
                Case clsconstants.Find
                    RaiseEvent PerfromFind()
                Case clsconstants.Delete
                    RaiseEvent PerformDelete()
                Case clsconstants.Print
                    RaiseEvent PerformPrint()
                Case clsconstants.Help
                    RaiseEvent PerformHelp()
                Case ""
                    RaiseEvent PerformOther()
            End Select
        Catch ex As Exception
            CloseMessageBox(ex, Me)
        End Try
    End Sub

    Private Sub leDP_CloseUp(sender As Object, e As CancelEventArgs)
        Try
            ' A Code that is not numeric makes CInt throw; the error is reported and ldPosition
            ' keeps its old value.
            ldPosition = CInt(leDP.GetColumnValue("Code").ToString().Trim())
        Catch ex As Exception
            CloseMessageBox(ex, Me)
        End Try

    End Sub

    Private Sub FillKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F1 Then
                ' The control's Name selects the help topic id held by objNSDLCharges; a name
                ' matching no case opens no help.
                Select Case sender.Name
                    Case clsconstants.CtxtMainCode
                        Help.ShowHelp(Me, Application.StartupPath + clsconstants.helpFileName, HelpNavigator.TopicId, objNSDLCharges.PcHelpMainCode)
                    Case clsconstants.CtxtOperator
                        Help.ShowHelp(Me, Application.StartupPath + clsconstants.helpFileName, HelpNavigator.TopicId, objNSDLCharges.PcHelpOperator)
                    Case clsconstants.chkDefault
                        Help.ShowHelp(Me, Application.StartupPath + clsconstants.helpFileName, HelpNavigator.TopicId, objNSDLCharges.PcHelpDefault)
                    Case clsconstants.LeDP
                        Help.ShowHelp(Me, Application.StartupPath + clsconstants.helpFileName, HelpNavigator.TopicId, objNSDLCharges.PcHelpDP)
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath + clsconstants.helpFileName, HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath + clsconstants.helpFileName, HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath + clsconstants.helpFileName, HelpNavigator.TopicId, "")
                End Select
            End If
        Catch ex As Exception
            CloseMessageBox(ex, Me)
        End Try
    End Sub

    Private Sub chkLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Ldresult As String
        Try
            ' An unticked box needs no check. The default check below applies both to a new record
            ' and to a loaded one.
            If Not chkDefault.Checked Then
                Exit Sub
            End If
            If chkDefault.Checked Then
                Dim dsLDFetchDefaultRecord As New DataTable
                ' Query mode 1 is run, and any row it returns refuses the tick: the user is shown
                ' the message and the box is cleared.
                Ldresult = objNSDLCharges.getNSDLCharges(DbString, 1, "", True, 0, "", TransactionID)
                dsLDFetchDefaultRecord = LD_SelectSQL(Ldresult, TransactionID)

                If dsLDFetchDefaultRecord.Rows.Count() > 0 Then
                    Dim dr As DialogResult = XtraMessageBox.Show(clsMessageBox.pcM110, clsMessageBox.pcM1 & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.chkDefault.Checked = False
                    dsLDFetchDefaultRecord = Nothing
                End If
                dsLDFetchDefaultRecord = Nothing
            End If
        Catch ex As Exception
            CloseMessageBox(ex, Me)
        End Try
    End Sub

    Private Sub AddRecord() Handles Me.PerformAdd
        Dim Ldresult As String
        Dim dtDefault As DataTable
        ' Without rights for this form's caption the Then branch is empty, so the form stays as it
        ' is.
        If Not LD_CheckRights("", Me.Text) Then
        Else
            Try
                objCommonFunctions.LD_ClearControls(Me)
                recordselected = ""
                objCommonFunctions.LD_EnableChange(Me, True)
                ObjToolBar.LD_EnableDisableToolBar(BrMainMenu, "")
                ' Find and the unnamed button stay disabled while a new record is being entered.
                For Each tlButton As Object In BrMainMenu.Items
                    If tlButton.Name = clsconstants.Find Or tlButton.Name = "" Then
                        tlButton.Enabled = False
                    End If
                Next
                ' Query mode 2 supplies the DP that is prefilled for a new record, taken from the
                ' first row when one exists.
                Ldresult = objNSDLCharges.getNSDLCharges(DbString, 2, "", True, 0, "", TransactionID)
                dtDefault = LD_SelectSQL(Ldresult, TransactionID)
                If dtDefault IsNot Nothing Then
                    If dtDefault.Rows.Count() > 0 Then
                        leDP.Text = dtDefault.Rows(0)("").ToString().Trim()
                    End If
                End If
                ' The operator is set to the logged-in user and locked, while the DP stays
                ' editable.
                ctxtOperator.Text = pcUserName
                leDP.Enabled = True
                ctxtOperator.Enabled = False
                EnableControls()
                ctxtMainCode.Focus()
            Catch ex As Exception
                CloseMessageBox(ex, Me)
            End Try
        End If
    End Sub

    Private Sub BrowseRecords() Handles Me.PerfromBrowse
        Try
            Dim frmBrowse As New FrmCommonBrowse
            ' The mode 3 query is handed to the shared browse dialog, which is given this form's
            ' width.
            Dim Ldresult As String = objNSDLCharges.getNSDLCharges(DbString, 3, "", True, 0, "", TransactionID)
            With frmBrowse
                .pcBrowFormCap = ""
                .Width = Me.Width
                .pcBrowQuery = Ldresult
                .pcBrowseInputString = ""
                .ShowDialog(Me)
            End With
            ' An empty return string means nothing was chosen, so the current display is kept.
            If frmBrowse.pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            isBrowsed = True
            ' The returned string becomes the key for dnFillDisplayPositionChanged, with 0 as the
            ' second argument in place of the column 1 value used at load; the controls are then
            ' locked for viewing.
            dnFillDisplayPositionChanged(frmBrowse.pcBrowRetString, 0)
            DisableControls()
        Catch ex As Exception
            CloseMessageBox(ex, Me)
        End Try
    End Sub

End Class
