' Sets up the trading-segment section of an eKYC account form when it loads. Each fixed-choice
' lookup is bound to a dictionary whose key and value are the same text, so the stored EditValue
' equals the text shown. Load then shows or hides two layout items based on the firm picked on one
' of two account-opening forms. It fills the introducer and brokerage-scheme lookups only when
' they have no data source yet, and copies any saved trading rejection reason into the
' reject-remark editor. Option Compare Text makes every string equality test in the file ignore
' case.
Option Compare Text

Partial Class usrAcEkycTradingSegment
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' All bindings and visibility rules are applied here. Closing and reopening the control reruns
    ''' them, and the later data-source guards keep that from repeating work.
    ''' </summary>
    Private Sub usrAcEkycTradingSegment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dicOpenNewDp As New Dictionary(Of String, String)
        Dim dicExistingDp As New Dictionary(Of String, String)
        Dim dicPoaFlag As New Dictionary(Of String, String)
        Dim dicECS As New Dictionary(Of String, String)
        Dim dicSelectDp As New Dictionary(Of String, String)
        Dim dicDdpi As New Dictionary(Of String, String)
        Dim dicCredits As New Dictionary(Of String, String)
        Dim dicPledge As New Dictionary(Of String, String)
        Dim dicAcStmt As New Dictionary(Of String, String)
        Dim dicElectronicTran As New Dictionary(Of String, String)
        Dim dicEmailidRTA As New Dictionary(Of String, String)
        Dim dicAnnualReport As New Dictionary(Of String, String)
        Dim dicAutoCredit As New Dictionary(Of String, String)

        ' The key is also the value, with DisplayMember "Key" and ValueMember "Value". Choosing
        ' "Yes" therefore sets EditValue to "Yes". Dictionary.Add throws on a duplicate key, so
        ' each option must appear once per dictionary.
        dicOpenNewDp.Add("Yes", "Yes")
        dicOpenNewDp.Add("No", "No")
        leOpenNewDp.Properties.DisplayMember = "Key"
        leOpenNewDp.Properties.ValueMember = "Value"
        leOpenNewDp.Properties.DataSource = dicOpenNewDp


        dicExistingDp.Add("Yes", "Yes")
        dicExistingDp.Add("No", "No")
        leExistingDp.Properties.DisplayMember = "Key"
        leExistingDp.Properties.ValueMember = "Value"
        leExistingDp.Properties.DataSource = dicExistingDp

        dicPoaFlag.Add("Yes", "Yes")
        dicPoaFlag.Add("No", "No")
        lePoaFlag.Properties.DisplayMember = "Key"
        lePoaFlag.Properties.ValueMember = "Value"
        lePoaFlag.Properties.DataSource = dicPoaFlag

        ' Unlike its neighbours, this lookup offers "Product" or "CD" rather than Yes/No.
        dicSelectDp.Add("Product", "Product")
        dicSelectDp.Add("CD", "CD")
        leSelectDp.Properties.DisplayMember = "Key"
        leSelectDp.Properties.ValueMember = "Value"
        leSelectDp.Properties.DataSource = dicSelectDp

        dicDdpi.Add("Yes", "Yes")
        dicDdpi.Add("No", "No")
        leddpi.Properties.DisplayMember = "Key"
        leddpi.Properties.ValueMember = "Value"
        leddpi.Properties.DataSource = dicDdpi

        dicCredits.Add("Yes", "Yes")
        dicCredits.Add("No", "No")
        lecredits.Properties.DisplayMember = "Key"
        lecredits.Properties.ValueMember = "Value"
        lecredits.Properties.DataSource = dicCredits

        dicPledge.Add("Yes", "Yes")
        dicPledge.Add("No", "No")
        lepledge.Properties.DisplayMember = "Key"
        lepledge.Properties.ValueMember = "Value"
        lepledge.Properties.DataSource = dicPledge


        ' This is the only four-way choice here. The stored value is the frequency word itself,
        ' for example "Monthly".
        dicAcStmt.Add("Daily", "Daily")
        dicAcStmt.Add("Monthly", "Monthly")
        dicAcStmt.Add("Weekly", "Weekly")
        dicAcStmt.Add("Quarterly", "Quarterly")
        leAcStmt.Properties.DisplayMember = "Key"
        leAcStmt.Properties.ValueMember = "Value"
        leAcStmt.Properties.DataSource = dicAcStmt

        dicElectronicTran.Add("Yes", "Yes")
        dicElectronicTran.Add("No", "No")
        leElectronicTran.Properties.DisplayMember = "Key"
        leElectronicTran.Properties.ValueMember = "Value"
        leElectronicTran.Properties.DataSource = dicElectronicTran

        dicEmailidRTA.Add("Yes", "Yes")
        dicEmailidRTA.Add("No", "No")
        leEmailidRTA.Properties.DisplayMember = "Key"
        leEmailidRTA.Properties.ValueMember = "Value"
        leEmailidRTA.Properties.DataSource = dicEmailidRTA

        ' This lookup stores the format text itself, including the space in "Hard Copy".
        dicAnnualReport.Add("PDF", "PDF")
        dicAnnualReport.Add("Hard Copy", "Hard Copy")
        dicAnnualReport.Add("XML", "XML")
        leAnnualReport.Properties.DisplayMember = "Key"
        leAnnualReport.Properties.ValueMember = "Value"
        leAnnualReport.Properties.DataSource = dicAnnualReport


        dicAutoCredit.Add("Yes", "Yes")
        dicAutoCredit.Add("No", "No")
        leautocredit.Properties.DisplayMember = "Key"
        leautocredit.Properties.ValueMember = "Value"
        leautocredit.Properties.DataSource = dicAutoCredit

        dicECS.Add("Yes", "Yes")
        dicECS.Add("No", "No")
        leECS.Properties.DisplayMember = "Key"
        leECS.Properties.ValueMember = "Value"
        leECS.Properties.DataSource = dicECS

        Dim dis As New Dictionary(Of String, String)
        dis.Add("Yes", "Yes")
        dis.Add("No", "No")
        ledis.Properties.DisplayMember = "Key"
        ledis.Properties.ValueMember = "Value"
        ledis.Properties.DataSource = dis

        ' moCCMKey.CLCLLI decides which form's firm lookup is read: frmAccountOpening when it
        ' equals "Yes" (any case), otherwise frmEkycAccountOpening. The chosen form's firm lookup
        ' must already hold a value, because EditValue.ToString is called on it directly.
        If moCCMKey.CLCLLI = "Yes" Then
            If frmAccountOpening.leldfirmname.EditValue.ToString() = "northwind capital private limited" Then
                ' The two items always change together, both Always or both Never. With text
                ' comparison, the firm name matches whatever capitalisation the lookup returns.
                layctrliccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                layctrlnsccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                layctrliccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layctrlnsccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            End If
        ElseIf frmEkycAccountOpening.leldfirmname.EditValue.ToString() = "northwind capital private limited" Then
            layctrliccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            layctrlnsccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            layctrliccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            layctrlnsccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        End If

        Dim dtIntroducer As New DataTable

        ' Columns.Add below would add the same columns again on every load. Loading only while
        ' DataSource is Nothing keeps the column set built once.
        If leIntroducercode.Properties.DataSource Is Nothing Then
            ' The introducer query sits between checkconnection calls for "LD_ReadOnly_ekyc", with
            ' True before it and False after it. That order must be kept when changing the fetch.
            frmMain.checkconnection(True, "LD_ReadOnly_ekyc")


            dtIntroducer = oclsCLBS.getIntroducerMaster(frmEKYCVerification.oCCMcon, "", True, True)

            Dim loIntroConn As Object = frmMain.checkconnection(False, "LD_ReadOnly_ekyc")
            leIntroducercode.Properties.DataSource = dtIntroducer

            leIntroducercode.Properties.ShowPopupShadow = False
            leIntroducercode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            leIntroducercode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            leIntroducercode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            Dim introducercode As Integer = leIntroducercode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Inactive", 20, "Active"))
            Dim introducer As Integer = leIntroducercode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CMBP_Name", 20, "UCC"))
            ' Users see CMBP_Name, but the selected EditValue comes from the hidden "Inactive"
            ' column. Code reading this lookup gets that column's value, not the name.
            leIntroducercode.Properties.DisplayMember = "CMBP_Name"
            leIntroducercode.Properties.ValueMember = "Inactive"
            leIntroducercode.Properties.Columns.Item("Inactive").Visible = False
            ' The dropdown never opens on its own, and Space is set as the close-up key. Together
            ' with the hidden text editor, this limits how users can enter a value.
            leIntroducercode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

        End If
        Dim lostr As New DataTable


        ' The same guard as the introducer lookup applies, so brokerage columns are added only on
        ' the first fill.
        If leBrokerageCode.Properties.DataSource Is Nothing Then
            frmMain.checkconnection(True, "LD_ReadOnly_ekyc")

            lostr = oclsCLBS.getBrokSchemeMaster(frmEKYCVerification.oCCMcon, True, "")

            Dim loBrokConn As Object = frmMain.checkconnection(False, "LD_ReadOnly_ekyc")
            leBrokerageCode.Properties.DataSource = lostr
            leBrokerageCode.Properties.ShowPopupShadow = False
            leBrokerageCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            leBrokerageCode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            leBrokerageCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            Dim brokcode As Integer = leBrokerageCode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CMGFI.PRIKEY, 20, "Active"))
            Dim broknm As Integer = leBrokerageCode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CMGFI.BSEM_BrokSchmCode, 20, "BrokerageName"))
            ' Display and value both use CMGFI.PRIKEY, so the shown text and EditValue are
            ' identical. The scheme-code column is added but hidden.
            leBrokerageCode.Properties.DisplayMember = CMGFI.PRIKEY
            leBrokerageCode.Properties.ValueMember = CMGFI.PRIKEY
            leBrokerageCode.Properties.Columns.Item(CMGFI.BSEM_BrokSchmCode).Visible = False
            leBrokerageCode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End If
        frmMain.LD_ReadOnly_ekyc(Me, True)
        ' These lines come after LD_ReadOnly_ekyc, so the reject checkbox stays enabled and
        ' editable whatever that call set.
        chkRejectTrading.Enabled = True
        chkRejectTrading.ReadOnly = False

        ' The new LocationTrio takes the trading layout item and the reject-remark item, and its
        ' TxtEditReason receives the saved reason below.
        moLocCombo = New LocationTrio(LayCtrlTradig, LayCtralItemTradeRejectRemark)

        ' Every row whose trimmed ReasonCode equals "Trading_ref" overwrites the text, so the last
        ' match wins. For example, with matches at rows 1 and 4, row 4's Reason remains. With no
        ' match, the editor's text is left unchanged.
        If frmEKYCVerification.lorejectiondetail.Rows.Count > 0 Then
            For i = 0 To frmEKYCVerification.lorejectiondetail.Rows.Count - 1
                If frmEKYCVerification.lorejectiondetail.Rows(i)("ReasonCode").ToString.Trim = "Trading_ref" Then
                    moLocCombo.TxtEditReason.Text = frmEKYCVerification.lorejectiondetail.Rows(i)("Reason").ToString.Trim
                End If
            Next
        End If
    End Sub

    Private Sub leEmailidRTA_EditValueChanged(sender As Object, e As EventArgs) Handles leEmailidRTA.EditValueChanged

    End Sub

    Private Sub GroupControl1_Paint(sender As Object, e As PaintEventArgs) Handles GroupControl1.Paint

    End Sub

    Private Sub LayoutControlItem15_MouseUp(sender As Object, e As MouseEventArgs) Handles LayoutControlItem15.MouseUp
        ' The item's own caption is shown as its tooltip, positioned LeftCenter, each time the
        ' mouse is released over it.
        ShowToolTip(LayoutControlItem15, LayoutControlItem15.Text, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
    End Sub
End Class
