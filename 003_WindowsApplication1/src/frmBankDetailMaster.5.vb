' Sets up a bank detail master form and forwards its toolbar actions to subscribers as events. On
' load it builds the toolbar, disables editing except the client code, and shows or hides the
' relation and bank status fields based on setting 16. It then loads bank data, gives the grid
' editors blank-row placeholders and, when setting 16 is not "True" and rows exist, displays the
' first bank. loadclientdetail resets the multi-firm state and runs its loaders in a fixed order
' for the account in CliAcNo. Option Compare Text makes every string comparison here ignore case,
' including the toolbar name checks.
Option Compare Text
Imports DevExpress.Office.Utils
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Xpo.Metadata.Helpers
Imports System.Net.Http
Imports System.Text.Json
Imports System.Windows.Forms

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Toolbar helper that fills Bar2 in the load handler with the six actions listed there.
    ''' </summary>
    Dim myditoolbar As New LDToolBar
    Dim tbBankDetailmast As DataTable
    Dim myFunctions As New LDcommonFunctions

    ''' <summary>
    ''' The toolbar click handler raises one of these six events, one for each toolbar action.
    ''' </summary>
    Public Event RaiseCadd As RaiseCaddEventHandler
    Public Event RaiseCSave As RaiseCSaveEventHandler
    Public Event RaiseCedit As RaiseCeditEventHandler
    Public Event RaiseCCancel As RaiseCCancelEventHandler
    Public Event RaiseCClose As RaiseCCloseEventHandler
    Public Event RaiseCHelp As RaiseCHelpEventHandler

    Private RepositoryItemLookUpEdit10 As New RepositoryItemLookUpEdit
    Private repluproddesc As New RepositoryItemLookUpEdit
    Private grcdmfcdsltype As New RepositoryItemGridLookUpEdit
    Private grcdmfdefmode As New RepositoryItemGridLookUpEdit
    Private grvdmfpoaflag As New RepositoryItemLookUpEdit
    Private ImageComboBommodetype As New RepositoryItemImageComboBox
    Private ImageComboUpdDefCdsl As New RepositoryItemImageComboBox
    Private RepositoryItemCheckEdit1 As New RepositoryItemCheckEdit
    Private RepositoryItemTextEdit14 As New RepositoryItemTextEdit
    Friend RepositoryItemGridLookUpEdit2 As New RepositoryItemGridLookUpEdit
    Friend RepositoryItemGridLookUpEdit8 As New RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Account number passed to each loader in loadclientdetail.
    ''' </summary>
    Private CliAcNo As Integer
    ''' <summary>
    ''' Cleared at the start of loadclientdetail so a new client load starts with no account search.
    ''' </summary>
    Private strsearchbankacno As String

    Private Sub frmBankDetailMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With the close button disabled, the form is closed through the toolbar Close action,
        ' which raises RaiseCClose.
        myFunctions.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = imgBankMaster
            Dim lArrayList As New ArrayList, strCaption As String = ""
            With lArrayList
                .Add("Add")
                .Add("Save")
                .Add("Edit")
                .Add("Cancel")
                .Add("Close")
                .Add("Help")
            End With
            myditoolbar.LD_ToolBar(Me, brMainMenu, Bar2, lArrayList)
            myFunctions.LD_EnableChange(Me, False)
            ctxtclientcode.Enabled = True
            btnnsdlverify.Enabled = False
            btncdslverify.Enabled = False
            ' Because text comparison ignores case, "true" or "TRUE" also shows these fields.
            If gobjSettings(16) = "True" Then
                lblRelID.Visible = True
                ctxtRelId.Visible = True
                leldbankstatus.Visible = True
                LabelControl46.Visible = True
                leldbankstatus.Visible = True
                LabelControl46.Visible = True
            Else
                lblRelID.Visible = False
                ctxtRelId.Visible = False
                leldbankstatus.Visible = False
                LabelControl46.Visible = False
            End If
            ' Edit starts disabled and every other bar item starts enabled. Each item's hint is
            ' set to its caption.
            For Each MyItem In brMainMenu.Items
                If MyItem.Caption = "Edit" Then
                    MyItem.Enabled = False
                Else
                    MyItem.Enabled = True
                End If
                MyItem.Hint = MyItem.Caption
            Next
            MFBankdetailsload()
            ' Each mode combo offers two entries, default and non-default. Each stores the
            ' matching mode value and uses image index 0 or 1.
            ImageComboBommodetype.Items.AddRange(New Object() {New ImageComboBoxItem(ChrW(9678) & " " & gstrDEFAULTMODEDESC, gstrDEFAULTMODE, 0), New ImageComboBoxItem(ChrW(9678) & " " & gstrNONDEFAULTMODEDESC, gstrNONDEFAULTMODE, 1)})
            ImageComboUpdDefCdsl.Items.AddRange(New Object() {New ImageComboBoxItem(ChrW(9678) & " " & gstrDEFAULTMODEDESC, gstrDEFAULTMODE, 0), New ImageComboBoxItem(ChrW(9678) & " " & gstrNONDEFAULTMODEDESC, gstrNONDEFAULTMODE, 1)})
            RepositoryItemLookUpEdit10.NullText = gstrBLANKROW
            grcdmfcdsltype.NullText = gstrBLANKROW
            grcdmfdefmode.NullText = gstrBLANKROW
            repluproddesc.NullText = gstrBLANKROW
            grvdmfpoaflag.NullText = gstrBLANKROW
            RepositoryItemGridLookUpEdit2.NullText = gstrBLANKROW
            RepositoryItemGridLookUpEdit8.NullText = gstrBLANKROW
            ImageComboBommodetype.NullText = gstrBLANKROW
            ImageComboUpdDefCdsl.NullText = gstrBLANKROW
            ctxtcdslBankMICR.Text = gstrBLANKROW
            lecdslBankactype.EditValue = gstrBLANKROW
            lecdslBankactype.Text = gstrBLANKROW
            ctxtcdsldivflag.Text = gstrBLANKROW
            ctxtcdslInstruction.Text = gstrBLANKROW
            ctxtcdslIFSC.Text = gstrBLANKROW
            ctxtcdslID.Text = gstrBLANKROW
            ctxtcdslacno.Text = gstrBLANKROW
            lecdslcurrency.EditValue = gstrBLANKROW
            lecdslcurrency.Text = gstrBLANKROW
            lblcdslBankName.Text = gstrBLANKROW
            ' The check editor stores decimal 1 when checked and 0 when unchecked. A grayed or
            ' null value also reads as 0, so the column never holds anything but 0 or 1.
            Dim ckEditChkItem As RepositoryItemCheckEdit = RepositoryItemCheckEdit1
            ckEditChkItem.ValueChecked = CType(1, Decimal)
            ckEditChkItem.ValueUnchecked = CType(0, Decimal)
            ckEditChkItem.ValueGrayed = CType(0, Decimal)
            ckEditChkItem.NullStyle = StyleIndeterminate.Unchecked
            ckEditChkItem.NullText = CType(0, Decimal)
            ckEditChkItem.CheckStyle = CheckStyles.Standard

            ckEditChkItem.ValueChecked = CType(1, Decimal)
            ckEditChkItem.ValueUnchecked = CType(0, Decimal)
            ckEditChkItem.ValueGrayed = CType(0, Decimal)
            ckEditChkItem.NullStyle = StyleIndeterminate.Unchecked
            ckEditChkItem.NullText = CType(0, Decimal)
            ckEditChkItem.CheckStyle = CheckStyles.Standard

            ' Text typed through this editor is forced to upper case.
            RepositoryItemTextEdit14.CharacterCasing = DevExpress.XtraEditors.Controls.CharacterCasing.Upper
            stbarMaker.Caption = gstrLoginName
            cdslBankStatusload()
            ' Only the first row's BANK_CODE, trimmed, is displayed, and only when setting 16 is
            ' not "True". An empty table leaves the fields blank.
            If tbBankDetailmast.Rows.Count > 0 Then
                If gobjSettings(16) <> "True" Then
                    MFBankdetailsdisp((tbBankDetailmast.Rows(0).Item("BANK_CODE").ToString.Trim))
                End If
            End If
            AddCustUIDControlsToLookup(sender, e)
            Dim intResult As Object
            ' Runs last in the load sequence, so the fields it locks stay disabled only when a
            ' bank name has already been displayed.
            intResult = disableallbankflag()
            chkDefaultBankChange.Enabled = False
            ' Hides and closes the wait form once loading succeeds. An exception skips these lines
            ' and goes straight to the error log.
            WaitForm.Instance("Visible", Nothing) = False
            CloseWaitForm()
        Catch ex As Exception
            CatchExceptionToErrorlog(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Locks all eight MF bank fields once leMFBankName shows any text, so a displayed bank cannot
    ''' be edited here. With an empty name, their enabled state is left unchanged.
    ''' </summary>
    Private Function disableallbankflag()
        If leMFBankName.Text <> "" Then
            leMFBankName.Enabled = False
            ctxtMFbankacno.Enabled = False
            leMFbankactype.Enabled = False
            leMFbankdefaultmode.Enabled = False
            ctxtMFbankmicr.Enabled = False
            leMFbankpoaflag.Enabled = False
            leMFproddesc.Enabled = False
            ctxtMFbrcode.Enabled = False
        End If
    End Function
    Private Sub loadclientdetail()
        ' Resets the multi-firm flag to gstrNO before the loaders run, so they start from a
        ' single-firm state.
        mcmultifirm = gstrNO
        strsearchbankacno = ""

        ' The grid is loaded first, then the firm, bank and POA loaders run, all for the same
        ' CliAcNo.
        Call gridviewmultiload(CliAcNo)
        Call getmultifirmdetail()
        Call Mulitifirm_multi(CliAcNo)
        Call bankdetails(CliAcNo)
        Call poaflag_multi(CliAcNo)
        Call poadetail(CliAcNo)
        ' GridItemsAdded runs only when the multi-firm grid ended up with a data source.
        If Not IsNothing(grVwMultifirmDetails.DataSource) Then
            Call GridItemsAdded(CliAcNo)
        End If
    End Sub
    ''' <summary>
    ''' Maps the clicked item's name to the matching event. Because comparison ignores case, "ADD"
    ''' also matches "Add". Names that match none do nothing.
    ''' </summary>
    Private Sub frmBankDetailMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "ADD" Then
                RaiseEvent RaiseCadd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent RaiseCedit()
            ElseIf e.Item.Name = "SAVE" Then
                RaiseEvent RaiseCSave()
            ElseIf e.Item.Name = "CANCEL" Then
                RaiseEvent RaiseCCancel()
            ElseIf e.Item.Name = "CLOSE" Then
                RaiseEvent RaiseCClose()
            ElseIf e.Item.Name = "HELP" Then
                RaiseEvent RaiseCHelp()
            End If
        Catch ex As Exception
            CatchExceptionToErrorlog(ex, Me)
        End Try
    End Sub

End Class
