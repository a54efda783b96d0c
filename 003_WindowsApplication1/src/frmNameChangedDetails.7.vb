' Records a party's name change and, on confirmation, submits it through SetConfParams. It then
' reports which depository targets (DP, CDSL, NSDL) the change applies to, working these out from
' pnClient_Dp_Acc_Id and the module settings. Lookups are filled from criteria strings that the
' TORVEDOR objects build and GetDataFromHT runs. Pressing F2 in a reason-code box opens
' frmCommonSearch and writes the first field of the chosen row back into that box. The handlers
' only read the party fields below, and most of them do nothing while pnParty_ID is empty. Option
' Compare Text makes every string =, <> and Select Case test here case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports CCMService.Entity
Imports System.DirectoryServices
Imports CCMService.Authentication
Imports LdSchil.clsPrint
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports CCMService.Common

Partial Public Class frmNameChangedDetails : Inherits DevExpress.XtraEditors.XtraForm : Implements IMenuDetails

    ''' <summary>
    ''' Key of the party being edited; the F2 and Validated handlers return at once while it is "",
    ''' and the transmit handler sends it as the party ID parameter.
    ''' </summary>
    Dim pnParty_ID As String
    Dim pcName As String
    Dim pcExchange_Cd As String
    Dim pcSegment_Cd As String
    Dim pnClient_Bank_Acc_Id As Integer
    ''' <summary>
    ''' Depository selector read as bit flags over 1 to 7: 1 means DP, 2 CDSL and 4 NSDL, so 7
    ''' selects all three and 0 or values above 7 select none.
    ''' </summary>
    Dim pnClient_Dp_Acc_Id As Integer
    ''' <summary>
    ''' Builds the search queries for the reason-code boxes; the mode passed (7, 8 or 9) picks which
    ''' list is returned.
    ''' </summary>
    Dim pobjclsModify As TORVEDOR.clsModification
    Dim pobjclsClientMaster As TORVEDOR.clsClientMaster
    Dim pobjclsMasterLookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Transmits the name change only on Yes. It works out the three target flags first, then
    ''' submits through SetConfParams, then lists the enabled targets in one message.
    ''' </summary>
    Private Sub btnTransmitInLD_Click(sender As Object, e As EventArgs) Handles btnTransmitInLD.Click

        Try
            Dim loAns As String
            loAns = XtraMessageBox.Show(ResolveResString(1920646), ResolveResString(1127371) & Text, MessageBoxButtons.YesNoCancel)
            If loAns = vbYes Then
                Dim lblnTransmitdp As Boolean = False
                Dim lblnTransmitCdsl As Boolean = False
                Dim lblnTransmitNsdl As Boolean = False
                ' Values 1, 3, 5 and 7 are those with the 1 bit set. Even with the bit set, the
                ' flag stays off when gstrDPModule matches ResolveResString(2193).
                If pnClient_Dp_Acc_Id = 1 Or pnClient_Dp_Acc_Id = 3 Or pnClient_Dp_Acc_Id = 5 Or pnClient_Dp_Acc_Id = 7 Then
                    Select Case gstrDPModule
                        Case ResolveResString(2193)
                            lblnTransmitdp = False
                        Case Else
                            lblnTransmitdp = True
                    End Select
                Else
                    lblnTransmitdp = False
                End If
                If pnClient_Dp_Acc_Id = 2 Or pnClient_Dp_Acc_Id = 3 Or pnClient_Dp_Acc_Id = 6 Or pnClient_Dp_Acc_Id = 7 Then
                    ' CDSL also needs chkCDSLTransarchival to pass for the bank account ID. If it
                    ' fails, a message is shown and the CDSL flag stays False, but the submission
                    ' still goes ahead.
                    If Not chkCDSLTransarchival(pnClient_Bank_Acc_Id) Then
                        XtraMessageBox.Show(ResolveResString(1920705))
                        lblnTransmitCdsl = False
                    Else
                        Select Case gstrAppMode
                            Case ResolveResString(2193)
                                lblnTransmitCdsl = False
                            Case Else
                                lblnTransmitCdsl = True
                        End Select
                    End If
                Else
                    lblnTransmitCdsl = False
                End If
                ' Example: with pnClient_Dp_Acc_Id = 6, the DP test fails, while the CDSL and NSDL
                ' tests pass subject to their own checks.
                If pnClient_Dp_Acc_Id = 4 Or pnClient_Dp_Acc_Id = 5 Or pnClient_Dp_Acc_Id = 6 Or pnClient_Dp_Acc_Id = 7 Then
                    Select Case gstrNSDLModule
                        Case ResolveResString(2193)
                            lblnTransmitNsdl = False
                        Case Else
                            lblnTransmitNsdl = True
                    End Select
                Else
                    lblnTransmitNsdl = False
                End If
                ' SetConfParams receives the list in this order: a type, six labelled values
                ' (party, name, bank account, exchange, segment and user) and a closing entry.
                Dim poConfParams As New ArrayList
                Dim lcParams As String
                Dim lcMessage As String
                With poConfParams
                    .Add(ResolveResString(1891)) 'pcType
                    .Add(ResolveResString(1920792) & pnParty_ID) 'pcPartyID
                    .Add(ResolveResString(752147) & pcName) 'pcName
                    .Add(ResolveResString(1256717) & pnClient_Bank_Acc_Id) 'pnClient_Bank_Acc_Id
                    .Add(ResolveResString(1919689) & pcExchange_Cd) 'pcExchange_Cd
                    .Add(ResolveResString(1919722) & pcSegment_Cd) 'pcSegment_Cd
                    .Add(ResolveResString(1865047) & gstrLoginID) 'UserCode
                    .Add(ResolveResString(1920817))
                End With
                ' The result starts with a two-character status code, and the text after it is the
                ' message shown to the user in either branch below.
                lcParams = SetConfParams(ResolveResString(1919788), poConfParams, gcMenuID, gdtWorkDate, gcCompanyCodes(0), 1)
                ' A result shorter than two characters throws here. The Catch below then shows
                ' the error.
                If lcParams.Substring(0, 2) <> ResolveResString(2104) Then
                    Dim loAns1 As System.Windows.Forms.DialogResult
                    ' On a failure code the method stops here, so no target message is shown and
                    ' the transmit button stays enabled for another try.
                    loAns1 = XtraMessageBox.Show(lcParams.Substring(2), ResolveResString(1127371) & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim loAns2 As System.Windows.Forms.DialogResult
                    loAns2 = XtraMessageBox.Show(lcParams.Substring(2), ResolveResString(1127371) & Me.Text, MessageBoxButtons.OK)
                    ' Clearing the list after success lets no stale parameters stay in it.
                    poConfParams.Clear()
                End If
                ' The message starts empty so that the first enabled target uses its leading text
                ' and each later one uses its joining text. For example, CDSL and NSDL give
                ' ResolveResString(1920850) followed by ResolveResString(1920891).
                lcMessage = ""
                If lblnTransmitdp = True Or lblnTransmitCdsl = True Or lblnTransmitNsdl = True Then
                    If lblnTransmitdp = True Then
                        If lcMessage.Trim = "" Then
                            ' The empty check here always passes, because DP is the first target
                            ' added.
                            lcMessage &= ResolveResString(61283)
                        End If
                    End If
                    If lblnTransmitCdsl = True Then
                        If lcMessage.Trim = "" Then
                            lcMessage &= ResolveResString(1920850)
                        Else
                            lcMessage &= ResolveResString(1920861)
                        End If
                    End If
                    If lblnTransmitNsdl = True Then
                        If lcMessage.Trim = "" Then
                            lcMessage &= ResolveResString(1920880)
                        Else
                            lcMessage &= ResolveResString(1920891)
                        End If
                    End If
                    Dim objresult As System.Windows.Forms.DialogResult
                    objresult = XtraMessageBox.Show(ResolveResString(1920910) & lcMessage)
                End If
                ' Reached only on the success path. The button is disabled so the change is not
                ' submitted twice, and chkTransmittoDP is enabled as the next step.
                btnTransmitInLD.Enabled = False
                chkTransmittoDP.Enabled = True
            Else
                ' No leaves at once, and Cancel falls through without doing anything; in both
                ' cases nothing is submitted and no control state changes.
                If loAns = vbNo Then
                    Exit Sub
                ElseIf loAns = vbCancel Then
                    'Cancel
                End If
            End If
        Catch ex As Exception
            ' Any exception, including a short status string from SetConfParams, ends up here and
            ' is shown over this form.
            CCMShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the account-type lookup the first time a handle is created for it. The DataSource
    ''' check stops a handle recreation from reloading it or adding its columns twice.
    ''' </summary>
    Private Sub leAcType_HandleCreated(sender As Object, e As EventArgs) Handles leAcType.HandleCreated
        Dim lcCriteria As String = ""
        Dim lcMode As String = ""
        Try
            If leAcType.Properties.DataSource Is Nothing Then
                lcCriteria = pobjclsMasterLookup.getAccounttype(gcLoginId, 1, gcOperationID)
                Dim ldtAccType As DataTable = GetDataFromHT(lcCriteria, gcOperationID)
                ' The DataTable's DefaultView is bound, so the lookup shows the rows in the view's
                ' default order and filter.
                leAcType.Properties.DataSource = ldtAccType.DefaultView
                With leAcType.Properties
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    .SearchMode = SearchMode.AutoComplete
                    .Columns.Add(New LookUpColumnInfo(ResolveResString(1813009), 20, ResolveResString(1920957)))
                    .Columns.Add(New LookUpColumnInfo(ResolveResString(1374546), 10, ResolveResString(1920972)))
                    .DisplayMember = ResolveResString(1813009)
                    .ValueMember = ResolveResString(1374546)
                    ' The value column is kept only for ValueMember, so the dropdown shows just
                    ' the display column.
                    .Columns(ResolveResString(1374546)).Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            CCMShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the firm lookup to the firms for the given bank account ID, using mode 4 of
    ''' getldFirmdetails.
    ''' </summary>
    Private Sub FillFirmCombo(ByVal lnBankAccId As Integer)
        Dim lcCritiria As String = ""
        Me.leFirm.Properties.DataSource = Nothing
        lcCritiria = pobjclsClientMaster.getldFirmdetails(gcLoginId, 4, "", lnBankAccId, "", gcOperationID)
        With leFirm
            .Properties.DataSource = GetDataFromHT(lcCritiria, gcOperationID).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            ' The dropdown never opens by itself, and Space is assigned as its close-up key.
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            ' Columns are added only on the first call, so repeated calls rebind the data without
            ' duplicating the columns.
            If .Properties.Columns.Count = 0 Then
                .Properties.Columns.Add(New LookUpColumnInfo(ResolveResString(1547045), 20, ResolveResString(1547026)))
                .Properties.Columns.Add(New LookUpColumnInfo(ResolveResString(4259), 20, ResolveResString(1725963)))
            End If
            .Properties.DisplayMember = ResolveResString(1547045)
            .Properties.ValueMember = ResolveResString(4259)
            .Properties.Columns(ResolveResString(4259)).Visible = False
            .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        End With
        ' Selects the first firm straight away, so after rebinding the lookup is never left empty
        ' while rows exist.
        Me.leFirm.ItemIndex = 0
    End Sub

    ''' <summary>
    ''' F2 opens frmCommonSearch over the mode 7 query and puts the first field of the chosen row
    ''' into this box; other keys are ignored.
    ''' </summary>
    Private Sub ctxtnsdlreasoncodenew_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ctxtnsdlreasoncodenew.KeyDown
        Dim Frmsearch As New frmCommonSearch
        Try
            If pnParty_ID = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Using lfrmserach As New frmCommonSearch
                Dim ArResults() As String
                Dim lcqry As String = pobjclsModify.getnamechangedetails(gcLoginId, 7, ResolveResString(5403), gcOperationID)
                Dim inputArr() As String
                ' For this operation ID the query comes back encrypted. It is decrypted, and only
                ' the part before the ResolveResString(38018) separator is used as SQL.
                If gcOperationID = ResolveResString(38015) Then
                    lcqry = CommonCryptoEngine.DecryptSql(lcqry, ResolveResString(69177))
                    inputArr = Split(lcqry, ResolveResString(38018))
                    lcqry = inputArr(0) & ""
                End If

                With lfrmserach
                    pcSearchRetString = ""
                    .pcSearchFormCap = ResolveResString(1920987)
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = ResolveResString(1921024)
                    .SearchSQL = lcqry
                    Dim lcSrchtext As String = .ctxtSreachText.Text.ToUpper()
                    .ShowDialog()
                    ' If nothing was picked, the method leaves without changing the box. The Using
                    ' block still disposes the search form on this exit.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' Only the first separated field is used; a return string with no separator is
                    ' written to the box whole.
                    ArResults = Split(lfrmserach.pcSearchRetString, ResolveResString(5304))
                    sender.text = ArResults(0)
                End With
                End Using
            End If
        Catch ex As Exception
            CCMShowErrorMessage(ex, Me)
        End Try
    End Sub
#Region " cb3 "
    ''' <summary>
    ''' Shared by two boxes: sender is whichever box got F2, so the picked code goes into that box.
    ''' The query uses mode 9.
    ''' </summary>
    Private Sub ctxtshnsdlresnew_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ctxtshnsdlresnew.KeyDown, ctxtthnsdlresnew.KeyDown
        Dim Frmsearch As New frmCommonSearch
        Try
            If pnParty_ID = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Using lfrmserach As New frmCommonSearch
                Dim ArResults() As String
                Dim lcqry As String = pobjclsModify.getnamechangedetails(gcLoginId, 9, ResolveResString(5403), gcOperationID)
                Dim inputArr() As String
                If gcOperationID = ResolveResString(38015) Then
                    lcqry = CommonCryptoEngine.DecryptSql(lcqry, ResolveResString(69177))
                    inputArr = Split(lcqry, ResolveResString(38018))
                    lcqry = inputArr(0) & ""
                End If
                With lfrmserach
                    pcSearchRetString = ""
                    .pcSearchFormCap = ResolveResString(1920987)
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = ResolveResString(1921024)
                    .SearchSQL = lcqry
                    Dim lcSrchtext As String = .ctxtSreachText.Text.ToUpper()
                    Dim loAns As System.Windows.Forms.DialogResult
                    loAns = .ShowDialog()
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ArResults = Split(lfrmserach.pcSearchRetString, ResolveResString(5304))
                    sender.text = ArResults(0)
                End With
                End Using
            End If
        Catch ex As Exception
            CCMShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

#Region " cd3 "
    ''' <summary>
    ''' Shared by three CDSL reason boxes and uses the mode 8 query; otherwise it follows the same
    ''' search steps as the NSDL handlers above.
    ''' </summary>
    Private Sub ctxtcdslreasoncodenew_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ctxtcdslreasoncodenew.KeyDown, ctxtshcdslresnew.KeyDown, ctxtthcdslresnew.KeyDown
        Dim Frmsearch As New frmCommonSearch
        Try
            If pnParty_ID = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Using lfrmserach As New frmCommonSearch
                Dim ArResults() As String
                Dim lcqry As String = pobjclsModify.getnamechangedetails(gcLoginId, 8, ResolveResString(5403), gcOperationID)
                Dim inputArr() As String
                If gcOperationID = ResolveResString(38015) Then
                    lcqry = CommonCryptoEngine.DecryptSql(lcqry, ResolveResString(69177))
                    inputArr = Split(lcqry, ResolveResString(38018))
                    lcqry = inputArr(0) & ""
                End If
                With lfrmserach
                    pcSearchRetString = ""
                    .pcSearchFormCap = ResolveResString(1920987)
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = ResolveResString(1921024)
                    .SearchSQL = lcqry
                    Dim lcSrchtext As String = .ctxtSreachText.Text.ToUpper()
                    Dim loAns As System.Windows.Forms.DialogResult
                    loAns = .ShowDialog()
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ArResults = Split(lfrmserach.pcSearchRetString, ResolveResString(5304))
                    sender.Text = ArResults(0)
                End With
                End Using
            End If
        Catch ex As Exception
            CCMShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Copies a validated new first name into the depository and PAN fields, unless the party is
    ''' not loaded or the member read below returns "".
    ''' </summary>
    Private Sub ctxtldfirstnewname_Validated(sender As Object, e As EventArgs) Handles ctxtldfirstnewname.Validated
        If pnParty_ID = "" Then Exit Sub
        ' Reads a member, named by a resource string, from the entered text through late binding;
        ' the copying happens only when the result is not "".
        If CallByName(sender.Text, ResolveResString(1366179), CallType.Get) <> "" Then
            ' Uses the same 2 and 4 bits as the transmit handler: 2 and 3 copy to CDSL, 4 and 5 to
            ' NSDL, and 6 and 7 to both. Other values copy to neither.
            Select Case pnClient_Dp_Acc_Id
                Case 2, 3
                    ctxtcdslfirstnamenew.Text = ctxtldfirstnewname.Text
                Case 4, 5
                    ctxtnsdlnewfirstname.Text = ctxtldfirstnewname.Text
                Case 6, 7
                    ctxtcdslfirstnamenew.Text = ctxtldfirstnewname.Text
                    ctxtnsdlnewfirstname.Text = ctxtldfirstnewname.Text
            End Select
            ' The two PAN-name fields are always overwritten, whatever the depository selector is.
            ctxtfhfnameaspannew.Text = ctxtldfirstnewname.Text
            ctxtldnameasperPANnew.Text = ctxtldfirstnewname.Text

        End If
    End Sub
End Class
