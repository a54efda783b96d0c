' Sets up the client master form when it loads. It shows, hides, enables and locks controls on the
' child panels according to the entity value in gstrlegal(16), the multi-entity mode and the
' screen mode. It also looks up the depository rows for the current client, builds the toolbar and
' status bar, and attaches the entity-specific tab panels. The steps run in a fixed order:
' visibility first, then the lookup that sets mcRole and mblnNSDL, then the toolbar build and
' caption-based enabling, then combo, grid and mandatory-field setup, and last the tab panels and
' the client-verify check. Queries pass through GetSecureRandomText when gstrencryptflag is 1.
' Option Compare Text makes every = and <> string comparison in this file case-insensitive, so a
' row value "y" matches "Y".
Option Compare Text
Imports DevExpress.XtraEditors

Imports CCMService.Common
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Load handler that prepares every panel before the form is shown. Most steps depend on
    ''' globals set before the form opens: gstrSCREEN, gblnVerifyFlow, blnDirect, gstrlegal(16),
    ''' gstrencryptflag and gstrclientid. Any error is passed to HandleException, and the cursor is
    ''' reset in Finally whether or not an error occurred.
    ''' </summary>
    Private Sub FrmClientMaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' larl collects the toolbar keys that are handed to LD_ToolBar. Which keys go in depends
        ' on the screen mode.
        Dim larl As New ArrayList
        Dim larnsdl As New ArrayList
        Dim lbadd As Boolean
        Dim lbedit As Boolean
        Dim lbdelete As Boolean
        Dim ldsClientMaster As DataTable
        Dim iref As Integer
        Dim lon As Integer
        Dim lon1 As Integer
        Dim lostrsatacc As String = ""
        Dim lostrclientcode As String = ""
        Dim lostrsqltext As String = ""
        Dim lostrsqltext1 As String = ""
        ' lorecpostion starts empty and is passed unchanged to clsClientMaster.GetRecord.
        Dim lorecpostion As String = ""

        ' The wait cursor stays on until the end of the Try block. Finally also restores the
        ' arrow, so an exception or the early exit on AUDIT never leaves the wait cursor showing.
        Me.Cursor = Cursors.WaitCursor

        Try
            ' Both branches set the same four bank columns and eight layout items, so their state
            ' is decided on every load and does not depend on how the designer left them. The
            ' penny drop flag box is disabled only in multi-entity mode.
            If gstrmultientity = g_str_MultiEntity Then
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrLabel").Visible = True
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrfavouringname").Visible = True
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrBankBranchName").Visible = True
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstraccounttype").Visible = True
                Me.loUsrCDSLDetails.Lblpennydropverify.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrCDSLDetails.LayoutControlItem228.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrCDSLDetails.Lblpennydropdate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrCDSLDetails.Lblpennydropname.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrNSDLDetails.LayoutControlItem157.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrNSDLDetails.LayoutControlItem159.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrNSDLDetails.LayoutControlItem165.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrNSDLDetails.LayoutControlItem166.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrCDSLDetails.ctxtcdslpennydropflag.Enabled = False
            Else
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrLabel").Visible = False
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrfavouringname").Visible = False
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrBankBranchName").Visible = False
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstraccounttype").Visible = False
                Me.loUsrCDSLDetails.Lblpennydropverify.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.LayoutControlItem228.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.Lblpennydropdate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.Lblpennydropname.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.LayoutControlItem157.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.LayoutControlItem159.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.LayoutControlItem165.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.LayoutControlItem166.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

            ' UAT disables the second and third holder KRA tabs, the LD standing-holders tab, the
            ' multi-firm tab and the UCC code box, and calls ldconnectionstring. Other entities
            ' hide the UCC code label and box altogether. The MICR column is made visible in both
            ' branches.
            If gstrlegal(16) = UAT Then
                Me.loUsrKRADetails.tbpgshkradetails.Enabled = False
                Me.loUsrKRADetails.tbpgthkradetails.Enabled = False
                Me.loUsrLDDetails.tbpgldstholders.Enabled = False
                tbPageMultifirm.Enabled = False
                Me.loUsrLDDetails.grVwdpdetails.Columns("nomstractype").Visible = True
                Me.loUsrLDDetails.grVwdpdetails.Columns("nomstrintestatesha").Visible = True
                Me.loUsrLDDetails.grVwdpdetails.Columns("nomstrintestatesha").OptionsColumn.AllowEdit = False
                Me.loUsrStockHolding.chkMarginTrading.Enabled = False
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrmicrnumber").Visible = True
                Me.loUsrGenInfo.chkalbkclient.Enabled = False
                Me.loUsrKRADetails.LayoutControlGroup68.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrKRADetails.LayoutControlGroup69.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrGenInfo.LayoutControlItem338.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.LayoutControlItem202.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrGenInfo.LayoutControlItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrGenInfo.LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.ctxtldlabelidentifier28.Enabled = False
                ctxtUccCode.Enabled = False
                ldconnectionstring()
            Else
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrmicrnumber").Visible = True
                lblucccode.Visible = False
                ctxtUccCode.Visible = False
            End If
            ' The nominee percentage and demat id columns are read-only for every entity, whatever
            ' the branches above did.
            Me.loUsrLDDetails.grVwdpdetails.Columns("nomstrNomiPercentage").OptionsColumn.AllowEdit = False
            Me.loUsrLDDetails.grVwdpdetails.Columns("nomstrdematacid").OptionsColumn.AllowEdit = False

            ' Entities other than SYDALIA hide the relation id labels, the bank status labels,
            ' the nostro column and the third PAN/organisation type columns of the director grid.
            If gstrlegal(16) <> SYDALIA Then
                Me.loUsrKRADetails.lblctxtfhRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrKRADetails.lblctxtShRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrKRADetails.lblctxtThRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.lblctxtldgurRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.lblctxtldnomRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.LayoutControlItem116.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.LayoutControlItem147.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.LayoutControlItem186.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.LayoutControlItem193.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.lblldbankstatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblCdslBankStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.lblnsdlbankstatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblctxtcdslnomgurRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblctxtcdslnomineeRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblctxtcdslguarRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblctxtcdsl2ndnomgurRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblctxtcdsl2ndnomRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblctxtcdsl2ndnomgurRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrCDSLDetails.lblctxtcdsl3rdnomRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.lblctxtnsdl1stguarRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.lblctxtnsdl2ndguarRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.lblctxtnsdl3rdguarRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.lblctxtnsdl1stnomrelid.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.lblctxtnsdl2ndnomRelId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrNSDLDetails.lblctxtnsdl3rdnomRelid.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.loUsrLDDetails.grVwldbankdetails.Columns("bnkstrnostro").Visible = False
                Me.loUsrKRADetails.grvwkradirector.Columns("strpantype3").Visible = False
                Me.loUsrKRADetails.grvwkradirector.Columns("strorgtype3").Visible = False
            Else
                Me.loUsrKRADetails.grvwkradirector.Columns("strpantype3").Visible = True
                Me.loUsrKRADetails.grvwkradirector.Columns("strorgtype3").Visible = True
            End If

            Me.BringToFront()

            ' Clears gstrclientidCreate each time the form loads, so a value left by an earlier
            ' client is not carried into this one.
            gstrclientidCreate = ""

            ldsClientMaster = Nothing

            ' The client code is trimmed, upper-cased and has every single quote doubled, so a
            ' quote stays inside the SQL literal. For example, " ab'c " becomes 'AB''C'. Because
            ' lostrsqltext starts empty, the result is just this one query.
            lostrsqltext = lostrsqltext + "select dpm_id from dp_mstr" + _
            " where dpm_cd = '" + Replace(UCase(gstrclientid.Trim), "'", "''") + "'" + _
            " and  dpm_deleted_ind = 1"

            ' When encryption is on, the text after " -- " is a SQL line comment, so the random
            ' suffix does not change what the query selects but makes the plain text differ on
            ' each call. The plain query is logged at Debug level before it is encrypted.
            If gstrencryptflag = 1 Then
                gstrrandomno = GetSecureRandomText()
                lostrsqltext = lostrsqltext + " -- " + gstrrandomno
                Logger.WriteLog(LogCategory.Debug, "SQL before encryption : " + lostrsqltext)
                lostrsqltext = CommonCryptoEngine.EncryptSql(lostrsqltext, "<SQL_ENCRYPTION_KEY>")
            End If

            ' A Nothing result is allowed and skips the row loop. In that case mcRole and mblnNSDL
            ' keep whatever value they held before.
            ldsClientMaster = clsClientMaster.GetRecord(lostrsqltext, gstrclientid, gstrloginid, garrconnection(0), lorecpostion, gstrencryptflag)

            If Not ldsClientMaster Is Nothing Then
                If ldsClientMaster.Rows.Count > 0 Then
                    ' Each row overwrites lostrsatacc, so the last matching row decides its value.
                    ' The values "Y", "B" and "BSDL" all set mcRole to "BSDL". "NSDL" only sets
                    ' mblnNSDL and leaves mcRole alone. Any other value changes nothing.
                    For iref = 0 To ldsClientMaster.Rows.Count - 1
                        If ldsClientMaster.Rows(iref).Item("dpm_satacc_ind") = "Y" Then
                            lostrsatacc = "Y"
                            mcRole = "BSDL"
                        ElseIf ldsClientMaster.Rows(iref).Item("dpm_satacc_ind") = "B" Then
                            lostrsatacc = "B"
                            mcRole = "BSDL"
                        ElseIf ldsClientMaster.Rows(iref).Item("dpm_satacc_ind") = "BSDL" Then
                            lostrsatacc = "BSDL"
                            mcRole = "BSDL"
                        ElseIf ldsClientMaster.Rows(iref).Item("dpm_satacc_ind") = "NSDL" Then
                            mblnNSDL = True
                        End If
                    Next
                End If
                ' The table is disposed once its rows have been read. It is not used after this
                ' point.
                ldsClientMaster.Dispose()
            End If

            ' The LEI number and golden receipt boxes are locked for every entity.
            Me.loUsrLDDetails.ntxtleinumber.Enabled = False
            Me.loUsrLDDetails.chkGoldenReceipt.Enabled = False
            ' Only SYDALIA shows the CDSL DE panel and the charge bank code labels.
            If gstrlegal(16) = SYDALIA Then
                Me.loUsrLDDetails.usrcdslde.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrCDSLDetails.lblCdslChargeBankCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.loUsrNSDLDetails.lblNsdlChargeBankCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If

            ' Any entity other than UCC relabels the client code caption. UCC keeps the designer
            ' caption and gets the LD email group shown instead.
            If gstrlegal(16) <> UCC Then
                lblclientcode.Text = "Client UCC"
            End If

            If gstrlegal(16) = UCC Then
                Me.loUsrLDDetails.LayoutControlGroupldemail.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If

            ' On AUDIT the form shows a notice and closes itself. BeginInvoke queues Close to run
            ' after Load returns, because closing inside Load itself is avoided this way. Exit Sub
            ' skips all remaining setup; Finally still restores the cursor, but the client-name
            ' lock after the Try block does not run.
            If gstrlegal(16) = AUDIT Then
                Dim myButtons As System.Windows.Forms.DialogResult
                myButtons = DevExpress.XtraEditors.XtraMessageBox.Show("Audit check done by is already filled", "Information")
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Exit Sub
            End If

            ' Sets the window title by screen mode. In new mode UAT also disables the first holder
            ' IPV flag. If gstrSCREEN matches none of the three modes, the title stays as the
            ' designer set it unless the verify flow sets it below.
            If gstrSCREEN = g_str_New Then

                If gstrlegal(16) = UAT Then
                    Me.Text = "Client Master"
                    Me.loUsrKRADetails.lefhkraipvflag.Enabled = False
                Else
                    Me.Text = "Client Master"
                End If

            ElseIf gstrSCREEN = g_str_mod Then

                If gstrlegal(16) = UAT Then
                    Me.Text = "Client Master - WorkFlow"
                Else
                    Me.Text = "Client Master - Verify WorkFLow"
                End If
            ElseIf gstrSCREEN = g_str_Del Then
                If gstrlegal(16) = UAT Then
                    Me.Text = "Client Master - Close / Reopen"
                Else
                    Me.Text = "Client Master - Delete / Undelete"
                End If
            End If

            ' The verify flow overrides any title chosen above with "Client Master", whichever
            ' entity is active.
            If gblnVerifyFlow Then
                If gstrlegal(16) = UAT Then
                    Me.Text = "Client Master"
                Else
                    Me.Text = "Client Master"
                End If
            End If

            ' Resets gbnmbtran, pins the form to the top-left corner, and shows the current client
            ' code in the status bar with an empty name.
            gbnmbtran = False
            Me.Top = 0
            Me.Left = 0
            BarStaticClientcode.Caption = gstrclientid
            BarStaticName.Caption = ""

            objclientBar = New LDToolBar()
            ' Toolbar keys depend on the mode. Because this is an ElseIf chain, gblnVerifyFlow and
            ' blnDirect are looked at only when gstrSCREEN is none of new, modify or delete. When
            ' no branch matches, larl stays empty and LD_ToolBar gets an empty list.
            With larl
                If gstrSCREEN = g_str_New Then
                    .Add("FIRSTHOLDAUTHBANK")
                    .Add("RELIG")
                    .Add("FATCA")
                    .Add("UTI")
                    .Add("Printer")
                    .Add("BANKMARK")
                    .Add("Stock")
                ElseIf gstrSCREEN = g_str_mod Then
                    .Add("RELIG")
                    .Add("UTI")
                    .Add("Printer")
                    .Add("BANKMARK")
                    .Add("Stock")
                ElseIf gstrSCREEN = g_str_Del Then
                    .Add("FIRSTHOLDAUTHBANK")
                    .Add("FATCA")
                    .Add("UTI")
                    .Add("Printer")
                    .Add("BANKMARK")
                    .Add("Stock")
                ElseIf gblnVerifyFlow Then
                    .Add("FIRSTHOLDAUTHBANK")
                    .Add("RELIG")
                    .Add("FATCA")
                    .Add("UTI")
                    .Add("Printer")
                    .Add("BANKMARK")
                    .Add("Stock")
                ElseIf blnDirect Then
                    .Add("RELIG")
                    .Add("UTI")
                    .Add("Stock")
                End If
            End With

            ' The toolbar has to be built here, before the loops below, because those loops enable
            ' or disable items by walking barmgrclmast.Items.
            objclientBar.LD_ToolBar(Me, barmgrclmast, tbtoolbar, larl)

            ' Items are handled late-bound through Object and matched by caption. In direct mode
            ' only the client info item is enabled. In verify flow only the authorise item is
            ' enabled. Otherwise every item except client info is enabled. Items with a blank
            ' caption keep their current Enabled state, and every item gets its caption copied
            ' into Tag.
            If blnDirect Then
                For Each MyBarManager As Object In barmgrclmast.Items
                    If Not MyBarManager.Caption.Trim = "" Then
                        If MyBarManager.Caption = g_str_ClientInfo Then
                            MyBarManager.Enabled = True
                        Else
                            MyBarManager.Enabled = False
                        End If
                    End If
                    MyBarManager.Tag = MyBarManager.Caption
                Next
            ElseIf gblnVerifyFlow Then
                For Each MyBarManager As Object In barmgrclmast.Items
                    If Not MyBarManager.Caption.Trim = "" Then
                        If MyBarManager.Caption = g_str_Auth Then
                            MyBarManager.Enabled = True
                        Else
                            MyBarManager.Enabled = False
                        End If
                    End If
                    MyBarManager.Tag = MyBarManager.Caption
                Next
            Else
                For Each MyBarManager As Object In barmgrclmast.Items
                    If Not MyBarManager.Caption.Trim = "" Then
                        If MyBarManager.Caption = g_str_ClientInfo Then
                            MyBarManager.Enabled = False
                        Else
                            MyBarManager.Enabled = True
                        End If
                    End If
                    MyBarManager.Tag = MyBarManager.Caption
                Next
            End If

            ' A second pass applies the same rules for the non-direct cases. When blnDirect and
            ' gblnVerifyFlow are both true, the first pass enables only client info, but this pass
            ' then enables only authorise, so authorise wins.
            If Not gblnVerifyFlow AndAlso Not blnDirect Then
                For Each MyBarManager As Object In barmgrclmast.Items
                    If Not MyBarManager.Caption.Trim = "" Then
                        If MyBarManager.Caption = g_str_ClientInfo Then
                            MyBarManager.Enabled = False
                        Else
                            MyBarManager.Enabled = True
                        End If
                    End If
                    MyBarManager.Tag = MyBarManager.Caption
                Next
            ElseIf gblnVerifyFlow Then
                For Each MyBarManager As Object In barmgrclmast.Items
                    If Not MyBarManager.Caption.Trim = "" Then
                        If MyBarManager.Caption = g_str_Auth Then
                            MyBarManager.Enabled = True
                        Else
                            MyBarManager.Enabled = False
                        End If
                    End If
                    MyBarManager.Tag = MyBarManager.Caption
                Next
            End If

            ' Fills in the CDSL and NSDL DP text before the panels are given their mandatory
            ' fields.
            SetCDSLDpText()
            SetNsdlDpText()

            ' lobj is untyped, so each panel is passed to AssignMandatoryFields late-bound.
            Dim lobj
            lobj = New Object()
            ' Only these eight panels go through AssignMandatoryFields. The DalveZo, stock
            ' holding and NORBENO panels are not in this list.
            For Each lobj In {Me.loUsrCDSLDetails, Me.loUsrFATCADet, Me.loUsrGenInfo, Me.loUsrJVDetails, Me.loUsrKRADetails, Me.loUsrLDDetails, Me.loUsrNSDLDetails, Me.loUsrSpecDetails}
                AssignMandatoryFields(lobj)
            Next

            ' Each ImageComboBoxItem takes a caption, a stored value and an image index.
            ' cmbCDSLMinor stores "N"/"Y", cmbCDSLMinor2 stores g_str_NoVal/g_str_Yes, and
            ' cmbCDSLMinor3 uses the literal "N" and "Y" for both caption and value. The group
            ' account combo has a third choice for a group minor.
            cmbCDSLMinor.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_No, "N", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_Yes, "Y", 1)})
            cmbCDSLMinor2.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_No, g_str_NoVal, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_Yes, g_str_Yes, 1)})
            cmbCDSLMinor3.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("N", "N", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Y", "Y", 1)})
            cbGroupAccnt.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_No, g_str_No, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_Yes, g_str_Yes, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_GroupMinor, g_str_GroupMinor, 2)})

            ' The blank first item lets the CDSL default combo hold no value, so the user can
            ' leave it unset.
            cbCDSLDefault.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_BankDef, g_str_BankDef, 1)})

            ' This repository item shows g_str_Without and g_str_With but stores g_str_No and
            ' g_str_Yes as the underlying values.
            repoCDSLDefault.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_Without, g_str_No, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(g_str_With, g_str_Yes, 1)})

            ' Sets the placeholder text that grid and lookup editors show when they hold no value.
            ' Most use g_str_Nothing. A few use an empty string, and the nominee guardian editor
            ' uses "[Select]".
            Me.repobutdpcode.NullText = g_str_Nothing
            Me.repobutfirstholbank.NullText = g_str_Nothing
            Me.repobutcdslaccount.NullText = g_str_Nothing
            Me.repobutnsdlaccount.NullText = g_str_Nothing
            Me.repobutschudpcode.NullText = g_str_Nothing
            Me.cmbCDSLMinor.NullText = g_str_Nothing
            Me.cmbCDSLMinor2.NullText = g_str_Nothing
            Me.repobutdptype.NullText = g_str_Nothing
            Me.repobutverify.NullText = g_str_Nothing
            Me.repobuteditverify.NullText = g_str_Nothing
            Me.repobutverifynsdl.NullText = g_str_Nothing
            Me.repoBcode.NullText = g_str_Nothing
            Me.repocdslpartinno.NullText = g_str_Nothing
            Me.repocdslsubgcode.NullText = g_str_Nothing
            Me.repolecdslsubstatus.NullText = ""
            Me.repobutverifyalert.NullText = g_str_Nothing
            Me.repobutverifyalertnsdl.NullText = g_str_Nothing
            Me.repobutNomipan.NullText = g_str_Nothing
            Me.repobutNomRelshipCode.NullText = g_str_Nothing
            Me.repobutnomCDSLRelationcode.NullText = g_str_Nothing
            Me.repobutecs.NullText = g_str_Nothing
            Me.repobutNomiName.NullText = g_str_Nothing
            Me.repobutnomineeguardian.NullText = "[Select]"
            ' This line and several below reach child panels through the global gfrmClientMaster
            ' rather than Me. They affect this form only when that global refers to this instance.
            gfrmClientMaster.loUsrCDSLDetails.Repolecdslsubstatus1.NullText = ""
            Me.repoBTOCRDPTYPE.NullText = g_str_Nothing
            Me.repobutexsistingclient.NullText = g_str_Nothing
            Me.repocombofholdtype.NullText = ""
            Me.repobutdpbankcode.NullText = g_str_Nothing
            Me.repobutcdslbankcode.NullText = g_str_Nothing
            Me.repobutnsdlbankcode.NullText = g_str_Nothing
            Me.repobutguardianpan.NullText = g_str_Nothing
            Me.repobutguardianname.NullText = g_str_Nothing
            Me.repobutschemecode.NullText = g_str_Nothing
            Me.repolestateidentity.NullText = ""
            Me.repofrequency.NullText = ""
            Me.repobutbranchcode.NullText = g_str_Nothing
            Me.repobutrmcode.NullText = g_str_Nothing
            Me.repobutdealercode.NullText = g_str_Nothing
            Me.repobutintroducer.NullText = g_str_Nothing

            ' Six calls to SetRepoGridLookupEdit. The same four variables are reused in a
            ' different argument order, but every call works out to the pattern (name, "",
            ' g_str_No, ""). For example, the second call passes largstr3 = g_str_LiquidDef,
            ' lstr123 = "", largstr2 = g_str_No and large1 = "". Each variable is reassigned
            ' before every call, so no value from a previous call carries over.
            Dim large1 As String = g_str_SubGroup
            Dim largstr2 As String = ""
            Dim lstr123 As String = g_str_No
            Dim largstr3 As String = ""
            SetRepoGridLookupEdit(large1, largstr2, lstr123, largstr3)

            largstr3 = g_str_LiquidDef
            lstr123 = ""
            largstr2 = g_str_No
            large1 = ""
            SetRepoGridLookupEdit(largstr3, lstr123, largstr2, large1)

            large1 = g_str_GuarExist
            largstr2 = ""
            lstr123 = g_str_No
            largstr3 = ""
            SetRepoGridLookupEdit(large1, largstr2, lstr123, largstr3)

            largstr3 = g_str_ExistAccount
            lstr123 = ""
            largstr2 = g_str_No
            large1 = ""
            SetRepoGridLookupEdit(largstr3, lstr123, largstr2, large1)

            large1 = g_str_ChildAccount
            largstr2 = ""
            lstr123 = g_str_No
            largstr3 = ""
            SetRepoGridLookupEdit(large1, largstr2, lstr123, largstr3)

            largstr3 = g_str_FramilAccount
            lstr123 = ""
            largstr2 = g_str_No
            large1 = ""
            SetRepoGridLookupEdit(largstr3, lstr123, largstr2, large1)

            ' Calls the child panels' click and HandleCreated handlers directly, passing the
            ' form's Load sender and arguments, so their setup code runs once before the user
            ' touches those controls.
            gfrmClientMaster.loUsrDalveZoDet.grVwReliGuardianDet_MouseClick(sender, e)
            gfrmClientMaster.loUsrKRADetails.grvwkradirector_MouseClick(sender, e)
            gfrmClientMaster.loUsrLDDetails.lblCurrenciesSetText_Click(sender, e)
            gfrmClientMaster.loUsrLDDetails.grVwldbankdetails_MouseClick(sender, e)
            gfrmClientMaster.loUsrLDDetails.grVwdpdetails_MouseClick(sender, e)
            gfrmClientMaster.loUsrLDDetails.leldbanktype_HandleCreated(sender, e)
            gfrmClientMaster.loUsrLDDetails.leldmobilefamily_HandleCreated(sender, e)
            gfrmClientMaster.loUsrLDDetails.leldEmailFamily_HandleCreated(sender, e)
            gfrmClientMaster.loUsrLDDetails.cmbAssetTypeDetails_Click(sender, e)
            gfrmClientMaster.loUsrLDDetails.ccbUsercode_Click(sender, e)
            ' clientgrid is set through Object, so these properties are resolved at run time.
            ' Checked maps to 1, and both unchecked and grayed map to 0. The edit value starts at
            ' 0, which is the unchecked state.
            Dim laobj As Object
            laobj = clientgrid
            laobj.ValueChecked = 1D
            laobj.ValueUnchecked = 0D
            laobj.ValueGrayed = 0D
            laobj.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
            laobj.EditValue = 0D
            laobj.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
            laobj = Nothing

            ' Hides the depository name and subgroup name labels on the LD panel.
            gfrmClientMaster.loUsrLDDetails.lblldDepositoryname.Visible = False
            gfrmClientMaster.loUsrLDDetails.lblldsubgroupname.Visible = False

            ' Runs CheckVisibility before LoadModuleName. If gblnVerifyFlow and blnDirect are both
            ' true, LoadModuleName runs twice.
            CheckVisibility()
            If gblnVerifyFlow Then
                LoadModuleName()
            End If
            If blnDirect Then
                LoadModuleName()
            End If
            ' These controls are disabled on every load, whatever the entity or mode. They include
            ' the account type, client code, the same-as flags, the minor flags, the dummy record
            ' boxes, the CDSL BO id and the demise intimation date.
            leAcType.Enabled = False
            ctxtClientCode.Enabled = False
            gfrmClientMaster.loUsrGenInfo.chkGenSameasCorresp.Enabled = False
            gfrmClientMaster.loUsrLDDetails.chkldcontactinfoactiveclient.Enabled = False
            gfrmClientMaster.loUsrGenInfo.chkGenclminorflag.Enabled = False
            gfrmClientMaster.loUsrGenInfo.chkselectdummyrecord.Enabled = False
            gfrmClientMaster.loUsrGenInfo.chkcreatedummyrecord.Enabled = False

            gfrmClientMaster.loUsrCDSLDetails.chksameascorreaddrflag.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdsldeletepoa.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.ctxtcdslboid.Enabled = False
            loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdslshaddraspercorre.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdslshaddrasperpermnt.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdslthaddraspercorre.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdslthaddrasperpermnt.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdslnomineeminorflag.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdsl2ndnomminor.Enabled = False
            gfrmClientMaster.loUsrCDSLDetails.chkcdsl3rdnomminor.Enabled = False
            gfrmClientMaster.loUsrNSDLDetails.chknsdladdresssameascorre.Enabled = False
            gfrmClientMaster.loUsrNSDLDetails.chknsdladdresssameaspermanent.Enabled = False

            ' The delete mode and modify indicators are made visible before they are added to the
            ' status bar below.
            BarDeleteMode.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            BarStaticMod.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            ' Opens the form on the general info tab and sets every counter caption to g_str_0.
            ' The client code caption is written again so it matches gstrclientid after the
            ' earlier steps.
            gfrmClientMaster.TabControl.SelectedTabPage = gfrmClientMaster.tabgeneralinfo
            BarStaticPrimary.Caption = g_str_0
            BarStaticSecondary.Caption = g_str_0
            barstaticenable.Caption = g_str_0
            barstaticmodify.Caption = g_str_0
            BarStaticGroupCode.Caption = g_str_0
            BarStaticClientcode.Caption = gstrclientid

            ' The status bar shows items in the order they are added here, so changing the order
            ' of these AddItem calls changes their left-to-right order.
            Dim objBar As DevExpress.XtraBars.Bar
            objBar = tbstatusbar
            Dim lbi0 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarStaticPrimary)
            Dim lbi01 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarStaticUpdate)
            Dim lbi1 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarStaticSecondary)
            Dim lbi2 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarStaticMod)
            Dim lbi3 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(barstaticenable)
            objBar.AddItem(barstaticupdat)
            objBar.AddItem(barstaticmodify)
            Dim lbi4 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarStaticGroupCode)
            Dim lbi5 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarStaticClientcode)
            Dim lbi6 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarStaticName)
            objBar.AddItem(grouplink1)
            Dim lbi7 As DevExpress.XtraBars.BarItemLink = objBar.AddItem(BarDeleteMode)
            objBar = Nothing

            ' Every status item uses Tahoma 7.8 regular, except barstaticmodify, which is bold so
            ' it stands out from the rest.
            BarStaticPrimary.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                           System.Drawing.FontStyle.Regular,
                                                                           System.Drawing.GraphicsUnit.Point,
                                                                           CType(0, Byte))
            BarStaticUpdate.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                              System.Drawing.FontStyle.Regular,
                                                                              System.Drawing.GraphicsUnit.Point,
                                                                              CType(0, Byte))
            BarStaticSecondary.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                             System.Drawing.FontStyle.Regular,
                                                                             System.Drawing.GraphicsUnit.Point,
                                                                             CType(0, Byte))
            BarStaticMod.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                       System.Drawing.FontStyle.Regular,
                                                                       System.Drawing.GraphicsUnit.Point,
                                                                       CType(0, Byte))
            barstaticenable.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                      System.Drawing.FontStyle.Regular,
                                                                      System.Drawing.GraphicsUnit.Point,
                                                                      CType(0, Byte))
            barstaticupdat.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                     System.Drawing.FontStyle.Regular,
                                                                     System.Drawing.GraphicsUnit.Point,
                                                                     CType(0, Byte))
            barstaticmodify.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                      System.Drawing.FontStyle.Bold,
                                                                      System.Drawing.GraphicsUnit.Point,
                                                                      CType(0, Byte))
            BarStaticGroupCode.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                          System.Drawing.FontStyle.Regular,
                                                                          System.Drawing.GraphicsUnit.Point,
                                                                          CType(0, Byte))
            BarStaticClientcode.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                          System.Drawing.FontStyle.Regular,
                                                                          System.Drawing.GraphicsUnit.Point,
                                                                          CType(0, Byte))
            BarStaticName.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                          System.Drawing.FontStyle.Regular,
                                                                          System.Drawing.GraphicsUnit.Point,
                                                                          CType(0, Byte))
            grouplink1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                           System.Drawing.FontStyle.Regular,
                                                                           System.Drawing.GraphicsUnit.Point,
                                                                           CType(0, Byte))
            BarDeleteMode.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!,
                                                                             System.Drawing.FontStyle.Regular,
                                                                             System.Drawing.GraphicsUnit.Point,
                                                                             CType(0, Byte))

            ' Calls the KRA DP-name text-changed handler directly so any dependent fields are
            ' filled in before the form is shown.
            gfrmClientMaster.loUsrKRADetails.TextChangeddpname(sender, e)

            ' Only one entity-specific panel is attached, chosen by the entity value. A panel is
            ' added and wired with AssignActionHandlerToControls only when its tab page is still
            ' empty. If it is already there, the page is just made visible, so a panel is never
            ' added twice.
            If gstrlegal(16) = NORBENO Then
                If tabpageNORBENODetails.Controls.Count = 0 Then
                    tabpageNORBENODetails.Controls.Add(Me.loUsrNORBENODetails)
                    tabpageNORBENODetails.PageVisible = True
                    AssignActionHandlerToControls(Me.loUsrNORBENODetails, False)
                Else
                    tabpageNORBENODetails.PageVisible = True
                End If
            ElseIf gstrlegal(16) = SYDALIA Then
                If tabpageUTIDetails.Controls.Count = 0 Then
                    tabpageUTIDetails.Controls.Add(Me.loUsrSpecDetails)
                    tabpageUTIDetails.PageVisible = True
                    AssignActionHandlerToControls(Me.loUsrSpecDetails, False)
                Else
                    tabpageUTIDetails.PageVisible = True
                End If
                Me.loUsrKRADetails.LayoutControlGroup71.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            ElseIf gstrlegal(16) = NS Then
                If tbpagDalvezoSpecific.Controls.Count = 0 Then
                    tbpagDalvezoSpecific.Controls.Add(loUsrDalveZoDet)
                    tbpagDalvezoSpecific.PageVisible = True
                    Call AssignActionHandlerToControls(loUsrDalveZoDet, False)
                Else
                    tbpagDalvezoSpecific.PageVisible = True
                End If
            ElseIf gstrlegal(16) = UAT Then
                ' For UAT, the stock holding query goes through the same optional random-comment
                ' encryption as the first query. Its result is kept in lcstockdummy before the
                ' stock holding panel is attached.
                lostrsqltext = String.Empty
                lostrsqltext = "select 1 from dp_stock_mstr" + _
                               " where dps_dpam_id = "

                If gstrencryptflag = 1 Then
                    gstrrandomno = GetSecureRandomText()
                    lostrsqltext = lostrsqltext + " -- " + gstrrandomno
                    Logger.WriteLog(LogCategory.Debug, "SQL before encryption : " + lostrsqltext)
                    lostrsqltext = CommonCryptoEngine.EncryptSql(lostrsqltext, "<SQL_ENCRYPTION_KEY>")
                End If

                lcstockdummy = clsStockHolding.GetRecord(lostrsqltext, CInt(gstrencryptflag))
                If tbpagStkHoldPg.Controls.Count = 0 Then
                    tbpagStkHoldPg.Controls.Add(Me.loUsrStockHolding)
                    tbpagStkHoldPg.PageVisible = True
                    Call AssignActionHandlerToControls(loUsrStockHolding, False)
                Else
                    tbpagStkHoldPg.PageVisible = True
                End If
            End If

            ' When gstrfatcaflag is UAT2, the FATCA tab is hidden and its panel is never wired.
            ' Otherwise AssignActionHandlerToControls runs before the empty-page check as well as
            ' after the add, so on the first add it runs twice.
            If gstrfatcaflag = UAT2 Then
                tbpagFatcaDetails.PageVisible = False
            Else
                Call AssignActionHandlerToControls(loUsrFATCADet, False)
                If tbpagFatcaDetails.Controls.Count = 0 Then
                    tbpagFatcaDetails.Controls.Add(Me.loUsrFATCADet)

                    tbpagFatcaDetails.PageVisible = True
                    Call AssignActionHandlerToControls(loUsrFATCADet, False)
                Else
                    tbpagFatcaDetails.PageVisible = True
                End If
            End If

            ' The JV panel is attached only for journal transactions, whatever the entity.
            If gstrtranstype = g_str_Journal Then
                If tabpageVELNEDEXDetails.Controls.Count = 0 Then
                    tabpageVELNEDEXDetails.Controls.Add(Me.loUsrJVDetails)
                    tabpageVELNEDEXDetails.PageVisible = True
                    AssignActionHandlerToControls(Me.loUsrJVDetails, False)
                Else
                    tabpageVELNEDEXDetails.PageVisible = True
                End If
            End If

            ' Grids start in the disabled state, so the later mode handling decides when they
            ' become editable.
            EnableDisablegrids(False)
            ' SYDALIA makes these named sections read-only.
            If gstrlegal(16) = SYDALIA Then
                large1 = "Proof Of Identity Name"
                SetReadOnly(large1)
                large1 = "Correspondence"
                SetReadOnly(large1)
                large1 = "Telephone"
                SetReadOnly(large1)
                large1 = "Mobile"
                SetReadOnly(large1)
                large1 = "Email"
                SetReadOnly(large1)
                large1 = "Remarks"
                SetReadOnly(large1)
            End If

            If gstrSCREEN = g_str_mod Then
                Resetmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ctxtGenmobileno)
                Resetmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ctxtGencorreemail)
                Resetmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ddpgendob)
            Else
                If gstrmobilemandatory = g_str_Yes Then
                    Setmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ctxtGenmobileno)
                Else
                    Resetmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ctxtGenmobileno)
                End If
                If gstremailmandatory = g_str_Yes Then
                    Setmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ctxtGencorreemail)
                Else
                    Resetmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ctxtGencorreemail)
                End If
            End If
            Resetmandatory("General Info", gfrmClientMaster.loUsrGenInfo.ctxtGencorreline3)

            ' Entities other than SYDALIA limit the IPV organisation name to 20 characters for
            ' all three holders. SYDALIA keeps the length set on the control.
            If gstrlegal(16) <> SYDALIA Then
                gfrmClientMaster.loUsrKRADetails.ctxtfhkraIPVOrgname.Properties.MaxLength = 20
                gfrmClientMaster.loUsrKRADetails.ctxtshkraIPVOrgname.Properties.MaxLength = 20
                gfrmClientMaster.loUsrKRADetails.ctxtthkraIPVOrgname.Properties.MaxLength = 20
            End If

            ' Name-as-per-PAN is locked for all three holders.
            gfrmClientMaster.loUsrKRADetails.ctxtldnameasperPAN.Enabled = False
            gfrmClientMaster.loUsrKRADetails.ctxtldshnameasperPAN.Enabled = False
            gfrmClientMaster.loUsrKRADetails.ctxtldthnameasperPAN.Enabled = False

            ' The HUF name-change reason label is hidden only when creating a new client.
            If gstrSCREEN = g_str_New Then
                gfrmClientMaster.loUsrNSDLDetails.lblnsdlhufchangenamereson.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

            ' Disables the checkbox for every entity, not only UAT where it was already disabled
            ' above.
            loUsrGenInfo.chkalbkclient.Enabled = False

            ' When the form is opened from the client verify path, every toolbar item is disabled,
            ' including blank-caption items, and this overrides all the caption-based enabling
            ' above. Otherwise CalledFromClientverifySYDALIAFun runs.
            If pCalledFromClientverifySYDALIA = False Then
                CalledFromClientverifySYDALIAFun()
            Else
                For Each MyBarManager As Object In barmgrclmast.Items
                    MyBarManager.Enabled = False
                Next
            End If
            Me.Visible = True
            Me.Cursor = Cursors.Arrow

        Catch ex As Exception
            ' Any error during setup goes to HandleException, and the rest of the Try block is
            ' skipped. Finally still resets the cursor.
            HandleException(ex, Nothing)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
        ' This sits outside the Try block, so it also runs after an exception has been handled. It
        ' is skipped only by the early exit on AUDIT.
        ctxtclientname.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns a random number from 0 up to just under 1, as text, for use as the SQL comment
    ''' suffix. Four bytes from the cryptographic generator are read as a UInt32 and divided by
    ''' 4294967296, which is one more than the largest UInt32. For example, bytes that read as
    ''' 2147483648 give 0.5, and the result is "0.5". The value is converted to Single before it
    ''' becomes a string, so it keeps only Single precision.
    ''' </summary>
    Private Function GetSecureRandomText() As String
        Dim lbytrandom(3) As Byte
        Using lrng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            lrng.GetBytes(lbytrandom)
        End Using
        Return CStr(CSng(BitConverter.ToUInt32(lbytrandom, 0) / 4294967296.0R))
    End Function

End Class
