' Runs the client form's keyboard shortcuts, its startup, its menu dispatch and the setup of its
' lookup editors, and Option Compare Text makes every string equality test here case-insensitive.
' Load fills the combo items, loads a first client, resets the form, fills the firm and tree
' lookups, then queries account types and loads that result's first relation code. Escape resets
' the form after a Yes reply, and F10 opens a quick search whose chosen client is loaded. Each
' query fragment follows one pattern: when G_Encrypt is "ENCRYPT", a random number is appended
' after G_Delimiter and the text is encrypted before the data helper gets it together with the
' G_Encrypt flag.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR.ClsServMain
Imports DevExpress.XtraBars

Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only Escape and F10 are acted on; any other key passes through untouched, and exceptions go
    ''' to LD_MsgBox with no owner form.
    ''' </summary>
    Private Sub frmInstitutionalClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim altKey As Object
            altKey = System.Windows.Forms.Keys.ControlKey
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then
                Dim intresponse As String
                ' A Yes reply resets the form, while No returns at once and leaves the current
                ' data and edit state as they are.
                intresponse = DevExpress.XtraEditors.XtraMessageBox.Show(ActivateAcctResource._b882b9eeb7f7eb502da65ec3d13ca066f, ActivateAcctResource._f3c2c245e7ee951474a6d9d08a99b64e1, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If intresponse = DialogResult.Yes Then
                    LD_Reset()
                ElseIf intresponse = DialogResult.No Then
                    Exit Sub
                End If
            End If
            If e.KeyCode = System.Windows.Forms.Keys.F10 Then
                ' Using disposes the search dialog on every path out of the block, including the
                ' early return when nothing was chosen.
                Using frmquicksearch As New frmQuickSearch
                frmquicksearch.SendToBack()
                frmquicksearch.mcloption = ClientModule.ForView
                frmquicksearch.MdiParent = Nothing
                frmquicksearch.StartPosition = System.Windows.Forms.FormStartPosition.Manual
                Dim xAxis As Integer
                Dim yAxis As Integer


                ' Width / 2 yields a Double that is rounded to even on the implicit Integer
                ' conversion, so 1025 gives 512 and 1027 gives 514; the offsets are measured from
                ' the screen origin, not from this form's position.
                xAxis = Me.Width / 2
                yAxis = Me.Height / 2
                frmquicksearch.Location = New Point(xAxis, yAxis)

                Dim result As DialogResult = frmquicksearch.ShowDialog(Me)
                ' An empty mcclientcode after the dialog closes means no client was picked, so
                ' nothing is loaded.
                If frmquicksearch.mcclientcode = "" Then
                    Exit Sub
                End If
                LD_LoadData(frmquicksearch.mcclientcode)
                ' Control states are refreshed for the current mcmode after the chosen client's
                ' data is in place.
                LD_EnableDisableControl(mcmode)
                End Using
            End If

        Catch ex As Exception
            LD_MsgBox(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' The order matters: controls are cleared and locked first, the menu is reset, the current
    ''' mcclientcode is reloaded, and only then are menu items set by mode and firm;
    ''' Convert.ToString turns an empty firm EditValue into an empty string.
    ''' </summary>
    Private Sub LD_Reset()
        Try
            TORVEDOR.ClsServMain.LD_ClearControls(Me)
            TORVEDOR.ClsServMain.LD_EnableChange(Me, False)
            ' Items are late-bound as Object, so Name and Enabled resolve at run time; only the
            ' item named ImportOption ends up disabled and every other item is enabled.
            For Each c As Object In brMainMenu.Items
                If c.Name = ImportOption Then
                    c.Enabled = False
                Else
                    c.enabled = True
                End If
            Next
            LD_LoadData(mcclientcode)
            LD_MenuEnableDisable(mcmode, Convert.ToString(leldfirmname.EditValue))
            btnTransmitInLD.Enabled = True

        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Startup runs in a fixed order: combo items, toolbar, first client, reset, firm and tree
    ''' lookups, then the account-type query, whose result decides the client that stays loaded.
    ''' </summary>
    Private Sub frmInstitutionalClient_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TORVEDOR.ClsServMain.LD_DisableCloseButton(Me.Handle)
        Dim lcaccounttype As String = ""
        Dim ldtaccttype As New DataTable

        Me.Top = 0
        Me.Left = 0
        ' Each item is built from a description, a value and an image index; the two
        ' riTaxWithheldId items take their values from the same resource strings as the currency
        ' items.
        riTaxWithheld.Items.AddRange({New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ActivateAcctResource._4c031f862da17ec36e5228861f42a1cd3, YesIndeter, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ActivateAcctResource._4291033a0e7039465a0e45a0ebb49d1d0, CheckNo, 1)})
        riClientCurrency.Items.AddRange({New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ActivateAcctResource._3d6aaaf4bd803e46467781129f9b4d199, ActivateAcctResource._3d6aaaf4bd803e46467781129f9b4d199, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ActivateAcctResource._dd53744172584f6e759bed882b9cc75e5, ActivateAcctResource._dd53744172584f6e759bed882b9cc75e5, 1)})
        riBc.Items.AddRange({New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ActivateAcctResource._b57f69f0bfed4193d4431154eaf236be2, ActivateAcctResource._b57f69f0bfed4193d4431154eaf236be2, 1)})
        riTaxWithheldId.Items.AddRange({New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ActivateAcctResource._93be36f1932b4f95388ede659ca0d616, ActivateAcctResource._3d6aaaf4bd803e46467781129f9b4d199, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ActivateAcctResource._4cc396a24127eaee79cb815b9258dbf4, ActivateAcctResource._dd53744172584f6e759bed882b9cc75e5, 1)})

        riTaxWithheld.NullText = ModuleC.LookupNull
        With leldnoofshareholder

            .EditValue = Decimal.One
            .EditValue = Decimal.Zero
            .EditValue = Decimal.Zero
            .EditValue = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
            .EditValue = Decimal.Zero
            .EditValue = CType(-2, DevExpress.XtraEditors.Controls.CheckStyles)
        End With

        ' The menu codes gathered here decide which toolbar items LD_ToolBar sets up, and
        ' strCodesWebsrv starts empty before it is passed to LD_GetClientData.
        Dim brNameWebsrv As ArrayList
        Dim strCodesWebsrv As String
        Try

            brNameWebsrv = New ArrayList
            strCodesWebsrv = ""
            With brNameWebsrv
                .Add(CommonMenu_Code.Add)
                .Add(CommonMenu_Code.Update)
                .Add(CommonMenu_Code.View)
                .Add(CommonMenu_Code.Print)
                .Add(Search)
            End With

            ' The first column of the first dtClientinfo row serves as a client code; with no
            ' rows, this initial load is skipped.
            If dtClientinfo.Rows.Count > 0 Then
                LD_LoadData(dtClientinfo.Rows(0)(0).ToString)
            End If
            LD_EnableChange(Me, False)

            For Each c As Object In brMainMenu.Items
                If c.Name = ImportOption Then
                    c.Enabled = False
                Else
                    c.enabled = True
                End If
            Next
            LD_ToolBar(Me, brMainMenu, Bar5, brNameWebsrv)
            ' LD_Reset reloads whatever mcclientcode currently holds, before the firm lookup has
            ' been filled.
            LD_Reset()
            LD_LoadFirmNameLookUP()
            LD_LoadTree()
            GrConInstitutional.DataSource = Nothing
            lcaccounttype = LookupNull
            ' The fragment starts from LookupNull, and nvl substitutes 'MAIN' when saccttypedesc
            ' is null, returned under the alias acctt.
            lcaccounttype &= ", nvl(ict.saccttypedesc, 'MAIN') acctt"
            If G_Encrypt = "ENCRYPT" Then
                ' Rnd returns a Single in [0, 1), so the text handed to EncryptSql differs from
                ' one call to the next.
                G_ranNume = Rnd()
                lcaccounttype += G_Delimiter & G_ranNume
                CCMService.Common.Logger.WriteLog(LogCategory.SPButtonClick, "Start-Execute LD_LookUPEdit with plain text: " & lcaccounttype)
                lcaccounttype = CCMService.Common.CommonCryptoEngine.EncryptSql(lcaccounttype, G_EncType)
                CCMService.Common.Logger.WriteLog(LogCategory.SPButtonClick, "Start-Execute LD_LookUPEdit with encrypt text: " & lcaccounttype)
            End If
            ldtaccttype = LD_GetClientData(lcaccounttype, DestCon, DestSchema, DestParams(0), strCodesWebsrv, G_Encrypt)

            ' With rows returned, the trimmed siacctrelcode of the first row replaces mcclientcode
            ' and is loaded; with none, the client loaded earlier stays.
            If ldtaccttype.Rows.Count > 0 Then
                mcclientcode = ldtaccttype.Rows(0)("siacctrelcode").ToString.Trim
                LD_LoadData(mcclientcode)

            End If
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Menu clicks become events by item name: the ImportOption item raises _View, and names
    ''' matching no branch do nothing.
    ''' </summary>
    Private Sub chckBar5_ItemClick(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try

            If e.Item.Name = ClientModule.AddClient Then
                RaiseEvent _add()

            ElseIf e.Item.Name = ImportOption Then

                RaiseEvent _View()


            ElseIf e.Item.Name = CommonMenu_Code.Print Then

                RaiseEvent _print()


            ElseIf e.Item.Name = CommonMenu_Code.Update Then

                RaiseEvent _modified()

            ElseIf e.Item.Name = CommonMenu_Code.Exportclient Then

                RaiseEvent _exports()

            End If


        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The lookup is filled only while its DataSource is Nothing, so a later handle re-creation
    ''' neither queries again nor adds duplicate columns.
    ''' </summary>
    Private Sub leldAcType_HandleCreated(sender As Object, e As EventArgs) Handles leldAcType.HandleCreated
        Dim strsql As String = ""
        Dim strerr As String = ""

        Try
            If leldAcType.Properties.DataSource Is Nothing Then
                ' strsql starts empty, so the fragment begins with a comma after any prefix the
                ' data helper supplies.
                strsql += ", sRelationTypeName,siacctrelcode"
                If G_Encrypt = "ENCRYPT" Then
                    G_ranNume = Rnd()
                    strsql += G_Delimiter & G_ranNume
                    CCMService.Common.Logger.WriteLog(LogCategory.SPButtonClick, "Start-Execute LD_LookUPEdit with plain text: " & strsql)
                    strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, G_EncType)
                    CCMService.Common.Logger.WriteLog(LogCategory.SPButtonClick, "Start-Execute LD_LookUPEdit with encrypt text: " & strsql)
                End If
                leldAcType.Properties.DataSource = LD_GetClientData(strsql, DestCon, DestSchema, DestParams(0), strerr, G_Encrypt).DefaultView
                With leldAcType.Properties
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("sRelationTypeName", 20, ClientModule.DispACType))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("siacctrelcode", 10, ClientModule.DispCode))
                    .DisplayMember = "sRelationTypeName"
                    .ValueMember = "siacctrelcode"
                    ' siacctrelcode stays the ValueMember while hidden, so EditValue holds the
                    ' code while the popup shows only the relation name.
                    .Columns("siacctrelcode").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and refills the firm lookup on each call, adding columns only when none exist, so
    ''' repeated calls never duplicate them.
    ''' </summary>
    Private Sub LD_LoadFirmNameLookUP()
        Dim strsql As String = ""
        leldfirmname.Properties.DataSource = Nothing
        strsql &= " , firmname, firmcode"
        strsql &= " from ibanksvc.lmsfirmname  "

        If G_Encrypt = "ENCRYPT" Then
            G_ranNume = Rnd()
            strsql += G_Delimiter & G_ranNume
            CCMService.Common.Logger.WriteLog(LogCategory.SPButtonClick, "Start-Execute LD_LookUPEdit with plain text: " & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, G_EncType)
            CCMService.Common.Logger.WriteLog(LogCategory.SPButtonClick, "Start-Execute LD_LookUPEdit with encrypt text: " & strsql)
        End If

        With leldfirmname
            .Properties.DataSource = LD_LookupEditDataTable(strsql, G_Encrypt).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            ' The popup never opens on a click; Space, set as CloseUpKey, opens and closes it
            ' instead.
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
            If .Properties.Columns.Count = 0 Then
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firmname", 20, ClientModule.FirmName))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firmcode", 20, ClientModule.DisplayCode))
            End If
            .Properties.DisplayMember = "firmname"
            .Properties.ValueMember = "firmcode"
            .Properties.Columns("firmcode").Visible = False
            .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
        ' Selecting the first row gives leldfirmname an EditValue holding a firmcode, the value
        ' LD_Reset later passes to LD_MenuEnableDisable.
        leldfirmname.ItemIndex = 0

    End Sub
End Class
