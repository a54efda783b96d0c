' The client master's New, Edit, Save and Delete. The toolbar raises them as events (FrmClientMaster_New.8: btnNew,
' btnSave, btnEdit, btnDelete) and the keyboard calls them by name (.89: Ctrl+N, Ctrl+S, Ctrl+E, Ctrl+D), but no file
' held them, nor the Escape reset (ESCfee) and the Ctrl+F and Ctrl+B jumps: written from those callers. A client is
' kept in this program's client tables (tblclmast with its general, KRA, FATCA, L&D, CDSL and NSDL details, as the
' client reports read them) through sp_saveclientmaster and sp_deleteclientmaster (db/122_client_master.sql), with the
' rows of its L&D segment, brokerage, bank, DP, exchange settings and commodity grids and of the multi-firm grid,
' which sp_clientmastergrids gives back (no piece that binds them builds: their SQL is hidden or another program's).
' The open mode that .89's keys follow (mstrOpenMode) is empty while no client is entered or changed, else New or Mod.
Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
    ''' <summary>Clears the tabs and frees the client code and its A/c type for a new client (the A/c type as the other
    ''' program's new mode, FrmClientMaster_New.9, frees it, to be picked from its list, not typed).</summary>
    Friend Sub NewClient() Handles Me.btnNew
        ESCfee()
        mstrOpenMode = g_str_New
        EnableDisablegrids(True)
        ctxtClientCode.Enabled = True
        leAcType.Enabled = True
        leAcType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        ctxtClientCode.Focus()
    End Sub

    ''' <summary>Finds a client through the browse list and shows it for a change; its code stays as it is.</summary>
    Friend Sub EditClient() Handles Me.btnEdit
        If Not FindClient() Then Exit Sub
        mstrOpenMode = g_str_mod
        EnableDisablegrids(True)
    End Sub

    ''' <summary>
    ''' Saves the client entered (New) or changed (Mod): the code may not be blank, the general tab's rules must hold
    ''' (the first one broken shows its text), and a new client's code may not be another client's.
    ''' </summary>
    Friend Sub SaveClient() Handles Me.btnSave
        If mstrOpenMode = "" Then Exit Sub
        If ctxtClientCode.Text.Trim() = "" Then
            XtraMessageBox.Show("Please Fill Client Code", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtClientCode.Focus()
            Exit Sub
        End If
        With loUsrGenInfo.DxValidationProvider1
            If Not .Validate() Then
                Dim loField As Control = .GetInvalidControls()(0)
                XtraMessageBox.Show(.GetValidationRule(loField).ErrorText, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                loField.Focus()
                Exit Sub
            End If
        End With
        Dim loFields As New ArrayList
        With loFields
            .Add("oresult¥O¥C¥")
            .Add("icmode¥I¥C¥" & mstrOpenMode)
            .Add("icclientcode¥I¥C¥" & ctxtClientCode.Text.Trim())
            .Add("icaccounttype¥I¥C¥" & leAcType.EditValue & "")
            .Add("icfirstname¥I¥C¥" & loUsrGenInfo.ctxtGenfirstname.Text.Trim())
            .Add("icmiddlename¥I¥C¥" & loUsrGenInfo.ctxtGenmiddlename.Text.Trim())
            .Add("iclastname¥I¥C¥" & loUsrGenInfo.ctxtGenlastname.Text.Trim())
            .Add("icpan¥I¥C¥" & loUsrGenInfo.ctxtGenpan.Text.Trim())
            .Add("icmobile¥I¥C¥" & loUsrGenInfo.ctxtGenmobileno.Text.Trim())
            .Add("icemail¥I¥C¥" & loUsrGenInfo.ctxtGencorreemail.Text.Trim())
            .Add("ickraapplno¥I¥C¥" & loUsrKRADetails.ctxtfhkraapplno.Text.Trim())
            .Add("icipvempcode¥I¥C¥" & loUsrKRADetails.ctxtIPVEMPCode.Text.Trim())
            .Add("icplaceofbirth¥I¥C¥" & loUsrFATCADet.ctxtFatcaPlaceofBirth.Text.Trim())
            .Add("ictaxpayerid¥I¥C¥" & loUsrFATCADet.ctxtFatcaTaxPayID1.Text.Trim())
            .Add("icfirmnumber¥I¥C¥" & If(loUsrLDDetails.leldfirmname.EditValue, "").ToString())
            .Add("icbranchcode¥I¥C¥" & loUsrLDDetails.ctxtldbranchcode.Text.Trim())
            .Add("icfamilycode¥I¥C¥" & loUsrLDDetails.ctxtldfamilycode.Text.Trim())
            .Add("icowncode¥I¥C¥" & loUsrLDDetails.ctxtldowncode.Text.Trim())
            .Add("icterminalid¥I¥C¥" & loUsrLDDetails.ctxtldterminalID.Text.Trim())
            .Add("iccdslbranch¥I¥C¥" & loUsrCDSLDetails.ctxtcdslbranchcode.Text.Trim())
            .Add("iccdslboid¥I¥C¥" & loUsrCDSLDetails.ctxtcdslboid.Text.Trim())
            .Add("icnsdlbranch¥I¥C¥" & loUsrNSDLDetails.ctxtnsdlbranch.Text.Trim())
            .Add("icuser¥I¥C¥" & gcUserId)
            .Add("icsegments¥I¥C¥" & GridRows(loUsrLDDetails.grconldsegmentinformation))
            .Add("icbrokerage¥I¥C¥" & GridRows(loUsrLDDetails.grconldjobbingbrokerage))
            .Add("icfirms¥I¥C¥" & GridRows(loUsrMultiFirm.grConMultifirmDetails))
            .Add("icdelivery¥I¥C¥" & GridRows(loUsrLDDetails.grconlddeliverybrokerage))
            .Add("icturnover¥I¥C¥" & GridRows(loUsrLDDetails.grconldturnoverbrokerage))
            .Add("icextra¥I¥C¥" & GridRows(loUsrLDDetails.grconldextrabrokerage))
            .Add("iccarryforward¥I¥C¥" & GridRows(loUsrLDDetails.grconldcarryforwardbrokerage))
            .Add("icbanks¥I¥C¥" & GridRows(loUsrLDDetails.grConldbankdetails))
            .Add("icdps¥I¥C¥" & GridRows(loUsrLDDetails.grConDpDetails))
            .Add("icexchsettings¥I¥C¥" & GridRows(loUsrLDDetails.grconexchangerelatedsettings))
            .Add("icexchbase¥I¥C¥" & GridRows(loUsrLDDetails.grConldexchbase))
            .Add("iccommodities¥I¥C¥" & GridRows(loUsrLDDetails.grconldcommoditydet))
        End With
        ' The answer starts with its status, 99 when the client is kept, then its message, shown once its tabs' fields are kept too.
        Dim lcResult As String = CStr(LD_ExecProcedure("ZENSATRO.sp_saveclientmaster", loFields, gcUserId, gcUserPass, gcDataString(0), 1))
        If lcResult.StartsWith("99") Then SaveTabFields()
        XtraMessageBox.Show(lcResult.Substring(2), Me.Text, MessageBoxButtons.OK)
        If lcResult.StartsWith("99") Then
            mstrOpenMode = ""
            ctxtClientCode.Enabled = False
            leAcType.Enabled = False
            EnableDisablegrids(False)
        Else
            ctxtClientCode.Focus()
        End If
    End Sub

    ''' <summary>Finds a client through the browse list and deletes it once the user confirms.</summary>
    Friend Sub DeleteClient() Handles Me.btnDelete
        If Not FindClient() Then Exit Sub
        If XtraMessageBox.Show("Do You Want To Delete Client " & ctxtClientCode.Text.Trim() & " ?", Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtClientCode.Text.Trim()}
        Dim lcResult As String = CStr(LD_ExecProcedure("ZENSATRO.sp_deleteclientmaster", loFields, gcUserId, gcUserPass, gcDataString(0), 1))
        XtraMessageBox.Show(lcResult.Substring(2), Me.Text, MessageBoxButtons.OK)
        If lcResult.StartsWith("99") Then ESCfee()
    End Sub

    ''' <summary>Escape's reset: clears every tab, locks the client code and its A/c type and leaves the open mode.</summary>
    Friend Sub ESCfee()
        Call New LDcommonFunctions().LD_ClearControls(Me)
        ShowClientGrids("")
        ctxtClientCode.Enabled = False
        leAcType.Enabled = False
        mstrOpenMode = ""
    End Sub

    ''' <summary>Ctrl+F: the L&amp;D tab, whose pages hold the client's brokerage and charges.</summary>
    Friend Sub ShowMiscFees()
        TabControl.SelectedTabPage = tablddetails
    End Sub

    ''' <summary>Ctrl+B: the client's bank accounts on the L&amp;D tab.</summary>
    Friend Sub ShowBankDetails()
        TabControl.SelectedTabPage = tablddetails
        loUsrLDDetails.grConldbankdetails.Focus()
    End Sub

    ''' <summary>
    ''' Lists the clients (code, name) for the user to pick one and shows it on the tabs; False when none is picked.
    ''' </summary>
    Private Function FindClient() As Boolean
        Dim loBrowse As New FrmCommonBrowse
        With loBrowse
            .pcBrowFormCap = "Browse : Client Master"
            .pcColWidth = "100,300"
            .pcBrowQuery = "select cclientcode as ""Client Code"", cclientname as ""Client Name"" from tblclmast order by cclientcode"
            .ShowDialog(Me)
            .Dispose()
        End With
        If loBrowse.pcBrowRetString = "" Then Return False
        ESCfee()
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & loBrowse.pcBrowRetString, "ocurclient¥O¥R¥"}
        Dim ldtClient = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmasterrecord", loFields, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtClient Is Nothing OrElse ldtClient.Rows.Count = 0 Then Return False
        ShowTabFields(loBrowse.pcBrowRetString)
        With ldtClient.Rows(0)
            ctxtClientCode.Text = .Item("cclientcode").ToString()
            ctxtclientname.Text = .Item("cclientname").ToString()
            leAcType.EditValue = .Item("naccounttype")
            loUsrGenInfo.ctxtGenfirstname.Text = .Item("cfirstname").ToString()
            loUsrGenInfo.ctxtGenmiddlename.Text = .Item("cmiddlename").ToString()
            loUsrGenInfo.ctxtGenlastname.Text = .Item("clastname").ToString()
            loUsrGenInfo.ctxtGenpan.Text = .Item("cpannumber").ToString()
            loUsrGenInfo.ctxtGenmobileno.Text = .Item("cmobilenumber").ToString()
            loUsrGenInfo.ctxtGencorreemail.Text = .Item("cemailid").ToString()
            loUsrKRADetails.ctxtfhkraapplno.Text = .Item("ckraapplno").ToString()
            loUsrKRADetails.ctxtIPVEMPCode.Text = .Item("cipvempcode").ToString()
            loUsrFATCADet.ctxtFatcaPlaceofBirth.Text = .Item("cplaceofbirth").ToString()
            loUsrFATCADet.ctxtFatcaTaxPayID1.Text = .Item("ctaxpayerid").ToString()
            loUsrLDDetails.leldfirmname.EditValue = .Item("cfirmnumber").ToString()
            loUsrLDDetails.ctxtldbranchcode.Text = .Item("cbranchcode").ToString()
            loUsrLDDetails.ctxtldfamilycode.Text = .Item("cfamilycode").ToString()
            loUsrLDDetails.ctxtldowncode.Text = .Item("cowncode").ToString()
            loUsrLDDetails.ctxtldterminalID.Text = .Item("cterminalid").ToString()
            loUsrCDSLDetails.ctxtcdslbranchcode.Text = .Item("ccdslbranch").ToString()
            loUsrCDSLDetails.ctxtcdslboid.Text = .Item("cclientboid").ToString()
            loUsrNSDLDetails.ctxtnsdlbranch.Text = .Item("cnsdlbranch").ToString()
        End With
        ShowClientGrids(ctxtClientCode.Text)
        Return True
    End Function

    ''' <summary>
    ''' Binds the grids the save keeps to the client's rows (none for a blank code, which gives a new client's grids
    ''' their columns): the L&amp;D tab's segments, its jobbing, delivery, turnover, extra charge and carry forward
    ''' brokerage, its bank and DP accounts, exchange related settings, exchange base and commodity items, and the
    ''' multi-firm tab's firms.
    ''' </summary>
    Private Sub ShowClientGrids(lcClientCode As String)
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & lcClientCode}
        Dim loQueries As New ArrayList From {"select * from tt_clientsegment¥Segments", "select * from tt_clientbrokerage¥Brokerage", "select * from tt_clientmultifirm¥Firms",
            "select * from tt_clientdelivery¥Delivery", "select * from tt_clientturnover¥Turnover", "select * from tt_clientextra¥Extra", "select * from tt_clientcarryforward¥CarryForward",
            "select * from tt_clientbank¥Banks", "select * from tt_clientdp¥Dps", "select * from tt_clientexchsettings¥ExchSettings", "select * from tt_clientexchbase¥ExchBase", "select * from tt_clientcommodity¥Commodities"}
        Dim lcError As String = ""
        Dim ldsRows As DataSet = LD_ExecProcedureTemp("ZENSATRO.sp_clientmastergrids", loFields, 0, loQueries, lcError)
        If ldsRows Is Nothing OrElse ldsRows.Tables.Count < 12 Then Exit Sub
        loUsrLDDetails.grconldsegmentinformation.DataSource = ldsRows.Tables("Segments").DefaultView
        loUsrLDDetails.grconldjobbingbrokerage.DataSource = ldsRows.Tables("Brokerage").DefaultView
        loUsrLDDetails.grconlddeliverybrokerage.DataSource = ldsRows.Tables("Delivery").DefaultView
        loUsrLDDetails.grconldturnoverbrokerage.DataSource = ldsRows.Tables("Turnover").DefaultView
        loUsrLDDetails.grconldextrabrokerage.DataSource = ldsRows.Tables("Extra").DefaultView
        loUsrLDDetails.grconldcarryforwardbrokerage.DataSource = ldsRows.Tables("CarryForward").DefaultView
        loUsrMultiFirm.grConMultifirmDetails.DataSource = ldsRows.Tables("Firms").DefaultView
        loUsrLDDetails.grConldbankdetails.DataSource = ldsRows.Tables("Banks").DefaultView
        loUsrLDDetails.grConDpDetails.DataSource = ldsRows.Tables("Dps").DefaultView
        loUsrLDDetails.grconexchangerelatedsettings.DataSource = ldsRows.Tables("ExchSettings").DefaultView
        loUsrLDDetails.grConldexchbase.DataSource = ldsRows.Tables("ExchBase").DefaultView
        loUsrLDDetails.grconldcommoditydet.DataSource = ldsRows.Tables("Commodities").DefaultView
    End Sub

    ''' <summary>A grid's rows as the save hands them on: a row a line, its cells split by tabs (a date as yyyy-MM-dd).</summary>
    Private Shared Function GridRows(loGrid As DevExpress.XtraGrid.GridControl) As String
        Dim loRows = TryCast(loGrid.DataSource, DataView)
        If loRows Is Nothing Then Return ""
        Return String.Join(vbLf, loRows.Cast(Of DataRowView)().Select(Function(r) String.Join(vbTab, r.Row.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), v.ToString().Trim())))))
    End Function
End Class
