' Loads one NSDL power-of-attorney client into a DevExpress form. A mode-1 query picks the first
' client code. A mode-3 query fills the client and holder boxes and sets the global party code. A
' mode-4 query keyed on that party code fills the contact details and flags. clickedItemgrid
' builds the drop-down editors for grid columns 0 to 3, chosen by a group constant. Every query
' goes through getNSDLPOAModification and FillDataSetFromXMLString with the same connection
' settings, and Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports CCMService.Authentication
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Partial Public Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Repository editors built by clickedItemgrid: the action box serves column 0, the remarks box
    ''' column 1, the transaction-mode box column 2 and the grid lookup column 3.
    ''' </summary>
    Dim rpitemcmbboxaction As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim rpitemcmbboxremarks As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    Dim rpitemgridlookupcssdlvno As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim rpitemcmbboxndsltransmode As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim clickedItem As Object
    ''' <summary>
    ''' Result of the mode-1 query; only the clcd of its first row is read, and it chooses the
    ''' client the form opens on.
    ''' </summary>
    Dim dtnsdltransdetails As DataTable
    ''' <summary>
    ''' Set to the first letter of the focused row's bnfcnm in clickedItemgrid, then overwritten
    ''' with the full bnfcnm by getComboClientCode.
    ''' </summary>
    Dim m_cmbclientleader_changename As String
    Private CommonToolbar As LDToolBar
    Dim m_cmbclientleader_dpid As String
    Dim m_cmbclientleader_changecode As String
    Dim [lib] As LDcommonFunctions
    Dim objNSDLdet As TORVEDOR.clsNSDLmasterdetails

    Private Sub frmNSDLPOAModification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        [lib].LD_DisableCloseButton(Me.Handle)
        Dim intMDIParentFormHeight As Integer = 0
        Me.Left = 0
        Me.Top = 0

        Dim strsql As String = ""
        Dim strErr As String = ""

        ' The five toolbar event keys passed to LD_ToolBar for this form.
        Dim arrbtnEventset As New ArrayList
        With arrbtnEventset
            .Add("LD_SAVE")
            .Add("LD_CANCEL")
            .Add("LD_PREVIEW")
            .Add("LD_PRINT")
            .Add("LD_APPROVE")
        End With

        CommonToolbar.LD_ToolBar(Me, Me.brMainMenu, Bar1, arrbtnEventset)


        ' Blank null text makes empty cells show nothing in all four column editors.
        Me.rpitemcmbboxremarks.NullText = ""
        Me.rpitemcmbboxaction.NullText = ""
        Me.rpitemgridlookupcssdlvno.NullText = ""
        Me.rpitemcmbboxndsltransmode.NullText = ""
        ' The column 0 holder list is built from the second and third holder boxes as they are
        ' now, and is built again once setNSDLClientTransaction fills them.
        clickedItemgrid(LDAuthentication.gNSDLMODIGroupAction)
        clickedItemgrid(LDAuthentication.gNSDLMODIGroupID)
        clickedItemgrid(LDAuthentication.gNSDLMODIGroupTranType)
        clickedItemgrid(LDAuthentication.gNSDLMODIGroupANSNo)

        With Me


            ' Mode 1 takes no client arguments; with no rows returned, the client boxes and the
            ' grid are not filled.
            strsql = objNSDLdet.getNSDLPOAModification(LDAuthentication.CompanyCode, 1, "", "", "", "", LDAuthentication.UniqueKey)
            dtnsdltransdetails = LDCommonLib.FillDataSetFromXMLString(strsql, LDAuthentication.CDSLConnetionString, LDAuthentication.DMATOraProvider, LDAuthentication.DMATDBClient(0), strErr, LDAuthentication.UniqueKey)
            If dtnsdltransdetails.Rows.Count > 0 Then
                m_cmbclientleader_changecode = dtnsdltransdetails.Rows(0)("clcd").ToString.Trim
                ' Order matters here: setNSDLClientTransaction stores gCurrPartyCode, and the next
                ' two calls read that global value.
                setNSDLClientTransaction(m_cmbclientleader_changecode)
                getComboClientCode(CStr(LDAuthentication.gCurrPartyCode))
                getNSDLPOAGridDetails(CStr(LDAuthentication.gCurrPartyCode))
                clickedItemgrid(LDAuthentication.gNSDLMODIGroupID)

            End If
            ' After loading, the form is passed to LD_EnableChange with False and the grid is made
            ' non-editable.
            Me.lib.LD_EnableChange(Me, False)

            Me.grvwnsdlpoadet.OptionsBehavior.Editable = False
            For Each item As Object In brMainMenu.Items
                ' The caption test is case-insensitive under Option Compare Text; every menu item
                ' except Edit is enabled, and each item's caption is copied into its Tag.
                If item.Caption = "Edit" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
                item.Tag = item.Caption
            Next

            Me.chkAllowEdit.Checked = True
            Me.GroupControl1.Enabled = True

            ' clickedItem is typed Object, so these check-edit properties are bound at run time;
            ' checked maps to 1, unchecked and grayed both map to 0, and the start value is 0.
            With clickedItem
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .ValueGrayed = CDec(0)
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .EditValue = CDec(0)
                .CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
            End With
        End With

    End Sub

    ''' <summary>
    ''' Builds the drop-down editor for one grid column, picked by the group constant passed in; a
    ''' value matching no case does nothing, and any exception goes to showexception instead of
    ''' being raised.
    ''' </summary>
    Private Sub clickedItemgrid(ByRef setColComboData As String)
        Dim dtLookup As DataTable
        Dim strsql As String = ""
        Dim strErr As String = ""
        Dim introwhandle As Integer = 0

        Try
            Select Case setColComboData

                Case LDAuthentication.gNSDLMODIGroupID
                    With Me.rpitemcmbboxaction
                        .Items.Clear()
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0)})
                    End With
                    ' The holder list follows the holder boxes. It is blank only by default, or
                    ' blank plus 2nd holder when the second name is set. When the third name is
                    ' set, the list becomes blank, 2nd and 3rd (values 0, 1, 3), even if the
                    ' second name is empty.
                    If ctxtSecondHolderName.Text.Trim <> "" Then
                        With Me.rpitemcmbboxaction
                            .Items.Clear()
                            .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2nd Holder (Yes/No)", "2nd Holder (Yes/No)", 1)})
                        End With
                    End If
                    If ctxtThirdHolderName.Text.Trim <> "" Then
                        With Me.rpitemcmbboxaction
                            .Items.Clear()
                            .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2nd Holder (Yes/No)", "2nd Holder (Yes/No)", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3rd Holder (Yes/No)", "3rd Holder (Yes/No)", 3)})

                        End With
                    End If

                    ' Space closes the drop-down, and the hidden text editor means values are
                    ' picked from the list rather than typed.
                    Me.rpitemcmbboxaction.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Me.rpitemcmbboxaction.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    Me.rpitemcmbboxaction.NullText = ""

                    Me.grvwnsdlpoadet.Columns(0).ColumnEdit = Me.rpitemcmbboxaction

                Case LDAuthentication.gNSDLMODIGroupAction
                    With Me.rpitemcmbboxremarks
                        .Items.Clear()
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Active", "Active", 1)})
                    End With
                    Me.rpitemcmbboxremarks.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Me.rpitemcmbboxremarks.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    Me.grvwnsdlpoadet.Columns(1).ColumnEdit = Me.rpitemcmbboxremarks

                Case LDAuthentication.gNSDLMODIGroupANSNo
                    'Leadercode
                    introwhandle = Me.grvwnsdlpoadet.FocusedRowHandle
                    If introwhandle >= 0 Then

                        If (Me.grvwnsdlpoadet.GetRowCellValue(introwhandle, "bnfcnm")).ToString <> "" Then
                            m_cmbclientleader_changename = (Me.grvwnsdlpoadet.GetRowCellValue(introwhandle, "bnfcnm")).ToString.Substring(0, 1)
                        End If

                    End If
                    ' In VB, Nothing equals an empty string, so a field that was never set also
                    ' becomes constSelect.
                    If m_cmbclientleader_changename = "" Then m_cmbclientleader_changename = ModuleConstants.constSelect

                    ' Mode 2 takes no client arguments; the lookup both shows and returns the
                    ' ccformcolumncode column, and with no rows column 3 keeps whatever editor it
                    ' already had.
                    strsql = objNSDLdet.getNSDLPOAModification(LDAuthentication.CompanyCode, 2, "", "", "", "", LDAuthentication.UniqueKey)
                    dtLookup = LDCommonLib.FillDataSetFromXMLString(strsql, LDAuthentication.CDSLConnetionString, LDAuthentication.DMATOraProvider, LDAuthentication.DMATDBClient(0), strErr, LDAuthentication.UniqueKey)
                    If Not dtLookup Is Nothing Then
                        If dtLookup.Rows.Count > 0 Then
                            With rpitemgridlookupcssdlvno
                                .ValueMember = ModuleConstants.ccformcolumncode
                                .DisplayMember = ModuleConstants.ccformcolumncode
                                .DataSource = dtLookup.DefaultView

                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With

                            Me.grvwnsdlpoadet.Columns(3).ColumnEdit = Me.rpitemgridlookupcssdlvno

                        End If

                    End If
                    dtLookup = Nothing
                Case LDAuthentication.gNSDLMODIGroupTranType
                    With Me.rpitemcmbboxndsltransmode
                        .Items.Clear()
                        ' The mode choices map constInvestor, constDP and constBoth to the values
                        ' 0, 1 and 2.
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constInvestor, constInvestor, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constDP, constDP, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(constBoth, constBoth, 2)})
                    End With
                    Me.rpitemcmbboxndsltransmode.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Me.rpitemcmbboxndsltransmode.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    Me.grvwnsdlpoadet.Columns(2).ColumnEdit = Me.rpitemcmbboxndsltransmode
            End Select
        Catch ex As Exception
            LDAuthentication.showexception(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Loads one client by code through mode 3 and fills the header boxes from the first row; with
    ''' no rows, the boxes, the stored code and gCurrPartyCode all stay unchanged.
    ''' </summary>
    Private Sub setNSDLClientTransaction(ByVal strclcd As String)
        Try
            Dim strsql As String = ""
            Dim strErr As String = ""
            Dim dtpoaclient As New DataTable
            strsql = objNSDLdet.getNSDLPOAModification(LDAuthentication.CompanyCode, 3, strclcd, "", "", "", LDAuthentication.UniqueKey)
            dtpoaclient = LDCommonLib.FillDataSetFromXMLString(strsql, LDAuthentication.CDSLConnetionString, LDAuthentication.DMATOraProvider, LDAuthentication.DMATDBClient(0), strErr, LDAuthentication.UniqueKey)
            If dtpoaclient.Rows.Count > 0 Then
                With Me
                    m_cmbclientleader_changecode = strclcd
                    ' The party code goes into the shared global, which is how Load passes it on
                    ' to getComboClientCode and the grid loader.
                    LDAuthentication.gCurrPartyCode = dtpoaclient.Rows(0)(ModuleConstants.ccddnclpa)

                    Me.ctxtClientCode.Text = dtpoaclient.Rows(0)("clcd").ToString
                    Me.ctxtClientName.Text = dtpoaclient.Rows(0)(ModuleConstants.ccpanclnm).ToString
                    Me.ctxtLDcode.Text = dtpoaclient.Rows(0)("cmplpcd").ToString
                    Me.ctxtDPID.Text = dtpoaclient.Rows(0)("dpid").ToString
                    Me.ctxtBOID.Text = dtpoaclient.Rows(0)(ModuleConstants.ccnsdlbenid).ToString
                    ' These holder names decide which holder choices clickedItemgrid offers in
                    ' column 0.
                    Me.ctxtSecondHolderName.Text = dtpoaclient.Rows(0)("AHNM").ToString
                    Me.ctxtThirdHolderName.Text = dtpoaclient.Rows(0)("ATNM").ToString
                    ' The client code and LD code boxes are disabled so the loaded key cannot be
                    ' edited.
                    .ctxtClientCode.Enabled = False
                    .ctxtClientCode.Enabled = False
                    .ctxtLDcode.Enabled = False

                End With
            End If


        Catch ex As Exception
            LDAuthentication.showexception(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches contact details for a party code, sent as the fourth query argument in mode 4, and
    ''' copies the first row into the mobile, email and flag controls; nothing changes when no row
    ''' comes back.
    ''' </summary>
    Private Sub getComboClientCode(intstate As String)
        Dim strsql As String = ""
        Dim strErr As String = ""
        strsql = objNSDLdet.getNSDLPOAModification(LDAuthentication.CompanyCode, 4, "", intstate, "", "", LDAuthentication.UniqueKey)
        Dim dtleaderchangeclcd As DataTable = LDCommonLib.FillDataSetFromXMLString(strsql, LDAuthentication.CDSLConnetionString, LDAuthentication.DMATOraProvider, LDAuthentication.DMATDBClient(0), strErr, LDAuthentication.UniqueKey)
        If dtleaderchangeclcd.Rows.Count > 0 Then
            intstate = dtleaderchangeclcd.Rows(0)(ModuleConstants.ccddnclpa).ToString
            ' dpid and the full bnfcnm are kept in fields; the full name replaces any single
            ' letter clickedItemgrid stored earlier.
            m_cmbclientleader_dpid = dtleaderchangeclcd.Rows(0)("dpid").ToString
            m_cmbclientleader_changename = dtleaderchangeclcd.Rows(0)("bnfcnm").ToString
            Me.ctxtNSDLMobile.Text = dtleaderchangeclcd.Rows(0)("mbno").ToString
            Me.ctxtNSDLEmail.Text = dtleaderchangeclcd.Rows(0)("emid").ToString
            ' Each flag box is checked only when its column equals ccYesFlag, compared
            ' case-insensitively; any other value, including an empty one, leaves it unchecked.
            Me.chkNSDLSMSFlag.CheckState = IIf(dtleaderchangeclcd.Rows(0)("smsfg").ToString = ModuleConstants.ccYesFlag, CheckState.Checked, CheckState.Unchecked)
            Me.chknsdlemailfamflag.CheckState = IIf(dtleaderchangeclcd.Rows(0)("efflg").ToString = ModuleConstants.ccYesFlag, CheckState.Checked, CheckState.Unchecked)
            Me.chkNSDLMobFamFlag.CheckState = IIf(dtleaderchangeclcd.Rows(0)("msflg").ToString = ModuleConstants.ccYesFlag, CheckState.Checked, CheckState.Unchecked)
        End If

        dtleaderchangeclcd = Nothing
    End Sub

End Class
