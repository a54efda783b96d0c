' Shows records for accounts whose code starts with "Fa" and fills the form from linked-database
' tables keyed by the account's own code. On load the form builds its toolbar and loads the list
' of account codes into the navigator's datatable, moDatatable. It then sets up the grid editors
' and displays the record at the navigator's position. Each navigator click works out a new
' position and calls DisplayRecords, which runs one query per table and copies the first row of
' each into the controls. Toolbar clicks are passed on as the form's events, and Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports CCMUpdate

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Order matters here: the toolbar must exist before BrMainMenu.Items is walked, and
    ''' FillDNFillDisplay must fill moDatatable before DisplayRecords reads a row from it.
    ''' </summary>
    Private Sub frmSetupAccounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Set the Location of the Rwin Window
        Dim MenuItems As Object
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            Dim lcMode As String = ""
            Dim lctoolbarButtons As New ArrayList
            With lctoolbarButtons
                ' Each entry is a caption with '&' before its access-key letter, followed by '$'
                ' and a number; the whole string is handed to LD_ToolBar as it stands.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Find$5")
                .Add("&Browse$9")
                .Add("E&xit$8")
            End With
            moLDToolBar.LD_ToolBar(Me, BrMainMenu, brToolBar, lctoolbarButtons)
            FillDNFillDisplay()
            Fillfirmnumber(ccboFirmnumber)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Items are handled late-bound through Object, so name, enabled and hint are resolved
            ' at run time; only Save starts disabled, and each item's hint becomes its own name.
            For Each MenuItems In BrMainMenu.Items()
                If MenuItems.name = "Save" Then
                    MenuItems.enabled = False
                Else
                    MenuItems.enabled = True
                End If
                MenuItems.hint = MenuItems.name
            Next
            With repoleYorN.Items
                ' Each item shows "Yes" or "No" but stores "Y" or "N" as its value, with image
                ' index 0 or 1.
                .AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 1)})
            End With
            ' A single space as NullText keeps empty lookup cells blank instead of showing the
            ' editor's default null text.
            repoleldbankname.NullText = " "
            repoleldbankactype.NullText = " "
            repoleYorN.NullText = " "
            With repochkld
                ' The checkbox stores decimals, so a cell holds 1 when checked and 0 when
                ' unchecked or grayed; a null cell is drawn as unchecked.
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = CheckStyles.Standard
            End With
            ' Tab page 1 is selected while the first record is loaded, and page 0 is selected
            ' again only after SetWorkingSet.
            TabMain.SelectedTabPageIndex = 1
            grVwldbankdetails.OptionsMenu.EnableColumnMenu = False
            ' The first record is shown only if the navigator query returned rows; Item(0) is
            ' oowncode because it is the first column selected in FillDNFillDisplay.
            If moDatatable IsNot Nothing AndAlso moDatatable.Rows.Count > 0 Then
                DisplayRecords(moDatatable.Rows(DnFillDisplay.Position).Item(0).ToString)
            End If
            With leAccountType.Properties
                ' Pressing Space closes the account-type popup.
                .CloseUpKey = New KeyShortcut(Keys.Space)
            End With

            SetWorkingSet()
            TabMain.SelectedTabPageIndex = 0
            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Buttons are matched by item name, case-insensitively, and each raises the form event of the
    ''' same action; any other name is ignored.
    ''' </summary>
    Private Sub BrMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick
        Try
            'Capture Menu(Button) Click Event 
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillDNFillDisplay()
        Try
            ' moDatatable is cleared first, so if the query throws it stays Nothing, and the
            ' Nothing checks in the load and display code skip it.
            moDatatable = Nothing
            Dim lcExtraRestriction As String = ""
            Dim rwInsert As DataRow
            'Fill the NavigationBar with the Datatable Which You Want To Display In Your Form.
            Dim lcDNQry As String = ""
            ' Column order matters: callers read the key with Item(0), so oowncode must stay
            ' first, and ordering by it fixes the navigator's sequence.
            lcDNQry &= "Select Ldfibs.oowncode,Ldfibs.fibsacct,Ldfibs.firmnumber from Ldfibs@cmldlink where code like 'Fa%'"
            lcDNQry &= " order by Ldfibs.oowncode "
            moDatatable = GetDataTable(lcDNQry)
            DnFillDisplay.DataSource = moDatatable

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtFirmnumber_MouseHover(sender As Object, e As System.EventArgs) Handles ctxtFirmnumber.MouseHover
        Try
            ' The tooltip repeats the full firm number, which may not fit inside the box.
            ctxtFirmnumber.ShowToolTips = True
            ctxtFirmnumber.ToolTip = ctxtFirmnumber.Text
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs one query each for the account, its bank rows, its account-bank row, its address and
    ''' its e-mail, then reloads the firm grid and the source-bank list. Each section takes only the
    ''' first row it gets; lcValue is only read, despite ByRef.
    ''' </summary>
    Private Sub DisplayRecords(ByRef lcValue As String)
        Dim lcQuery As String = ""
        Dim SQL_STR As String = ""
        Dim loDatatable As DataTable
        Try
            lcQuery = ""
            lcQuery &= "Select Ldfibs.oowncode,Ldfibs.firmnumber,Ldfibs.fibsacct,"
            lcQuery &= " Ldfibs.fibstype,Ldfibs.crestrict,Ldfibs.code,Ldfibs.groupcode,Ldfibs.brcode,"
            lcQuery &= " Ldfibs.NACCOUNTTYPE"
            ' Quotes are doubled before concatenation, so a code of O'K becomes 'O''K' inside the
            ' SQL text.
            lcQuery &= " from Ldfibs@cmldlink where Ldfibs.code like 'Fa%' and Ldfibs.oowncode='" & Replace(lcValue, "'", "''") & "' "
            ' When mbcalledbyfirm is set, every query in this method is also narrowed to the firm
            ' in the FirmName cell of the focused firm-grid row.
            If mbcalledbyfirm = True Then lcQuery &= " and Ldfibs.firmnumber = '" & Replace(Convert.ToString(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName")), "'", "''") & "' "
            lcQuery &= "order by oowncode "
            loDatatable = GetDataTable(lcQuery)
            If loDatatable Is Nothing = False Then
                If loDatatable.Rows.Count > 0 Then
                    ctxtAcCode.Text = loDatatable.Rows(0).Item("oowncode").ToString.Trim
                    ctxtAcName.Text = loDatatable.Rows(0).Item("fibsacct").ToString.Trim
                    leAccountType.Text = loDatatable.Rows(0).Item("fibstype").ToString.Trim
                    ' Internal, group and branch codes go into form fields rather than controls,
                    ' so other members can use them.
                    mcInternalCode = loDatatable.Rows(0).Item("code").ToString.Trim
                    mcGroupCode = loDatatable.Rows(0).Item("groupcode").ToString.Trim
                    mcBranchCode = loDatatable.Rows(0).Item("brcode").ToString.Trim
                    ' With Option Compare Text a stored "y" also counts as restricted; any other
                    ' value, blank included, unchecks the box.
                    If loDatatable.Rows(0).Item("crestrict").ToString.Trim = "Y" Then
                        chkRestrict.Checked = True
                    Else
                        chkRestrict.Checked = False
                    End If
                    ' The firm number box is left untouched when the form is opened from a client.
                    If mbCalledFromClient = False Then
                        ctxtFirmnumber.Text = loDatatable.Rows(0).Item("FIRMNUMBER").ToString.Trim
                        ctxtFirmnumber.ToolTip = ctxtFirmnumber.Text
                    End If

                    ' Both EditValue and Text are set to the same stored account type.
                    leGSTType.EditValue = loDatatable.Rows(0).Item("NACCOUNTTYPE").ToString.Trim
                    leGSTType.Text = loDatatable.Rows(0).Item("NACCOUNTTYPE").ToString.Trim
                End If
            End If
            loDatatable = Nothing


            '****************************************************BANKDETAILS*********************************************
            grConldbankdetails.DataSource = Nothing
            ' The bank grid is unbound and reset before its query, so an account with no bank rows
            ' shows an empty grid.
            setGridBank()

            ' Bank fields are cleared so values from the previous account don't remain when this
            ' one has no bank rows.
            leldBankName.Text = ""
            leldBankName.EditValue = ""
            leldBankCMS.EditValue = ""
            leldBankCMS.Text = ""
            ctxtldbankacno.Text = ""
            ctxtldbankmicr.Text = ""
            ctxtldbrcode.Text = ""
            SetRepoGridLookupEdit("Repoleldbankname")
            SetRepoGridLookupEdit("Repoleldbankactype")

            lcQuery = ""
            ' Double-quoted aliases keep their exact case and spaces, and the grid reads cells by
            ' those names, such as "A/C No.". The bank name is cut to 30 characters, and every row
            ' carries the constants Del = 0 and ADDDEL = 'U'.
            lcQuery &= " select distinct SUBSTR(clientbank.bankname,1,30) as ""BankName"",clientbank.bankaccountnumber as ""A/C No.""," & _
               "clientbank.bankcode as ""BankCode"","
            lcQuery &= " clientbank.bankaccounttype as ""Bank A/C Type"",clientbank.bankbranchcode as ""Branch"","
            lcQuery &= " clientbank.cmicrbankcode as ""MICR Code"",clientbank.cpowerofattorney as ""POA"", 0 AS ""Del"", 'U' as ""ADDDEL"",clientbank.broktransactionno as ""TranNo"" "
            lcQuery &= " from clientbank@cmldlink where clientbank.oowncode='" & Replace(lcValue, "'", "''") & "' "
            If mbcalledbyfirm = True Then lcQuery &= " and clientbank.firmnumber = '" & Replace(Convert.ToString(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName")), "'", "''") & "' "
            loDatatable = GetDataTable(lcQuery)
            ' The bank grid is made read-only whether or not any rows are found.
            grVwldbankdetails.OptionsBehavior.Editable = False
            If loDatatable Is Nothing = False Then
                If loDatatable.Rows.Count > 0 Then
                    ' The grid is bound before GetRowCellValue(0, ...) is called, because those
                    ' calls read through the view; sorting, filtering and grouping are turned off
                    ' just after binding.
                    grConldbankdetails.DataSource = loDatatable
                    grVwldbankdetails.OptionsCustomization.AllowSort = False
                    grVwldbankdetails.OptionsCustomization.AllowFilter = False
                    grVwldbankdetails.OptionsCustomization.AllowGroup = False
                    leldBankName.EditValue = grVwldbankdetails.GetRowCellValue(0, "BankCode").ToString
                    leldBankName.Text = grVwldbankdetails.GetRowCellValue(0, "BankName").ToString
                    ctxtldbankacno.Text = grVwldbankdetails.GetRowCellValue(0, "A/C No.").ToString.Trim
                    leldbankactype.Text = grVwldbankdetails.GetRowCellValue(0, "Bank A/C Type").ToString.Trim
                    ' The account type's EditValue is taken from the table row, while Text is set
                    ' from both the grid cell and the table.
                    leldbankactype.EditValue = loDatatable.Rows(0).Item("Bank A/C Type").ToString.Trim
                    leldbankactype.Text = loDatatable.Rows(0).Item("Bank A/C Type").ToString.Trim
                    ctxtldbrcode.Text = grVwldbankdetails.GetRowCellValue(0, "Branch").ToString.Trim
                    ctxtldbankmicr.Text = grVwldbankdetails.GetRowCellValue(0, "MICR Code").ToString.Trim
                    leldbankpoaflag.EditValue = grVwldbankdetails.GetRowCellValue(0, "POA").ToString.Trim
                    leldbankpoaflag.Text = grVwldbankdetails.GetRowCellValue(0, "POA").ToString.Trim
                End If
            End If
            loDatatable = Nothing
            '****************************************************ACCOUNTBANK*********************************************

            lcQuery = ""
            ' Only cheque-print name, bank name and source bank are read from this table; if no
            ' row is found, the previous account's values stay in those controls.
            lcQuery &= " select Accountbank.chequeprintname,Accountbank.ccmsbank ,Accountbank.cSourcebank"
            lcQuery &= " from Accountbank@cmldlink where Accountbank.code like 'Fa%' and Accountbank.oowncode='" & Replace(lcValue, "'", "''") & "' "
            If mbcalledbyfirm = True Then lcQuery &= " and Accountbank.firmnumber = '" & Replace(Convert.ToString(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName")), "'", "''") & "' "
            loDatatable = GetDataTable(lcQuery)
            If loDatatable Is Nothing = False Then
                If loDatatable.Rows.Count > 0 Then

                    ' Upper-case column names still match the lower-case query columns, because
                    ' DataTable column lookup ignores case when there is no exact match.
                    ctxtcChequeName.Text = loDatatable.Rows(0).Item("CHEQUEPRINTNAME").ToString.Trim
                    leldBankCMS.Text = loDatatable.Rows(0).Item("CCMSBANK").ToString.Trim
                    leSourceBank.EditValue = loDatatable.Rows(0).Item("CSOURCEBANK").ToString.Trim
                    leSourceBank.Text = loDatatable.Rows(0).Item("CSOURCEBANK").ToString.Trim

                End If
            End If
            loDatatable = Nothing


            '****************************************************AccountAddress*****************************************
            leState.EditValue = ""

            lcQuery = ""
            lcQuery &= "Select accountaddressdetail.prefix,accountaddressdetail.address1,"
            lcQuery &= " accountaddressdetail.address2,accountaddressdetail.address3,"
            lcQuery &= " accountaddressdetail.city,accountaddressdetail.pincode,"
            lcQuery &= " accountaddressdetail.cstate,accountaddressdetail.country,"
            lcQuery &= " accountaddressdetail.cstdno,accountaddressdetail.tel1,"
            lcQuery &= " accountaddressdetail.tel2,accountaddressdetail.tel3,"
            lcQuery &= " accountaddressdetail.fax,accountaddressdetail.mobile,"
            lcQuery &= " accountaddressdetail.pager,accountaddressdetail.referred,"
            lcQuery &= " accountaddressdetail.pangir,accountaddressdetail.coraefincode,accountaddressdetail.CGSTNO"
            lcQuery &= " from accountaddressdetail@cmldlink where accountaddressdetail.code like 'Fa%' and accountaddressdetail.oowncode='" & Replace(lcValue, "'", "''") & "' "
            If mbcalledbyfirm = True Then lcQuery &= " and accountaddressdetail.firmnumber = '" & Replace(Convert.ToString(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName")), "'", "''") & "' "
            loDatatable = GetDataTable(lcQuery)
            If loDatatable Is Nothing = False Then
                If loDatatable.Rows.Count > 0 Then

                    ' The first address row fills every address, phone, PAN, code and GST box.
                    ctxtAcPrefix.Text = loDatatable.Rows(0).Item("prefix").ToString.Trim
                    ctxtAddress1.Text = loDatatable.Rows(0).Item("address1").ToString.Trim
                    ctxtAddress2.Text = loDatatable.Rows(0).Item("address2").ToString.Trim
                    ctxtAddress3.Text = loDatatable.Rows(0).Item("address3").ToString.Trim
                    ctxtCity.Text = loDatatable.Rows(0).Item("city").ToString.Trim
                    ctxtPinCode.Text = loDatatable.Rows(0).Item("pincode").ToString.Trim
                    leState.Text = loDatatable.Rows(0).Item("cstate").ToString.Trim
                    leCountry.Text = loDatatable.Rows(0).Item("country").ToString.Trim
                    ctxtISDSTD.Text = loDatatable.Rows(0).Item("cstdno").ToString.Trim
                    ctxtTelNo1.Text = loDatatable.Rows(0).Item("tel1").ToString.Trim
                    ctxtTelNo2.Text = loDatatable.Rows(0).Item("tel2").ToString.Trim
                    ctxtTelNo3.Text = loDatatable.Rows(0).Item("tel3").ToString.Trim
                    ctxtFax.Text = loDatatable.Rows(0).Item("fax").ToString.Trim
                    ctxtMobileNo.Text = loDatatable.Rows(0).Item("mobile").ToString.Trim
                    ctxtPager.Text = loDatatable.Rows(0).Item("pager").ToString.Trim
                    ctxtReferredby.Text = loDatatable.Rows(0).Item("referred").ToString.Trim
                    ctxtPAN.Text = loDatatable.Rows(0).Item("pangir").ToString.Trim
                    ctxtOracleCode.Text = loDatatable.Rows(0).Item("coraefincode").ToString.Trim
                    ctxtgstnumber.Text = loDatatable.Rows(0).Item("CGSTNO").ToString.Trim


                End If
            End If
            loDatatable = Nothing

            'EMail ID
            lcQuery = " "
            lcQuery &= "select Clemaildetail.email "
            lcQuery &= " from Clemaildetail@cmldlink where Clemaildetail.code like 'Fa%' and Clemaildetail.oowncode='" & Replace(lcValue, "'", "''") & "' "
            If mbcalledbyfirm = True Then lcQuery &= " and Clemaildetail.firmnumber = '" & Replace(Convert.ToString(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName")), "'", "''") & "' "
            loDatatable = GetDataTable(lcQuery)
            If loDatatable Is Nothing = False Then
                If loDatatable.Rows.Count > 0 Then
                    ' Only the first e-mail row is shown, even if the account has several.
                    ctxtEmailID.Text = loDatatable.Rows(0).Item("email").ToString.Trim
                End If
            End If
            loDatatable = Nothing

            ' The firm grid is first bound to Nothing, which clears it, and then reloaded with
            ' every firm for this code. This happens only when the display was not narrowed to one
            ' firm.
            If mbcalledbyfirm = False Then
                grConFirmDetail.DataSource = loDatatable
                lcQuery = ""
                lcQuery &= " SELECT Ldfibs.FIRMNUMBER  as ""FirmName"""
                lcQuery &= " FROM Ldfibs@cmldlink WHERE Ldfibs.code like 'Fa%' and Ldfibs.oowncode='" & Replace(lcValue, "'", "''") & "' " & _
                           " order by firmnumber "
                loDatatable = GetDataTable(lcQuery)
                If loDatatable Is Nothing = False Then
                    If loDatatable.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = loDatatable
                        grvwFirmDetail.OptionsBehavior.Editable = False
                    End If
                End If
            End If
            ' The flag is reset after every display, so the next call is unfiltered unless a
            ' caller sets it again first.
            mbcalledbyfirm = False
            loDatatable = Nothing
            ' FillSourceBank runs after all the controls are filled, at the end of every
            ' successful display.
            FillSourceBank()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The new position comes from the current one. For example, with 10 rows at position 9, Next
    ''' gives 10, which fails the range check, so nothing is redisplayed. Any button type other than
    ''' the four listed keeps the position and shows the current row again.
    ''' </summary>
    Private Sub DnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DnFillDisplay.ButtonClick
        Dim lnpos As Integer
        Try
            lnpos = DnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnpos = 0
                Case "Last"
                    ' If moDatatable is Nothing, this throws and CatchOperations handles it.
                    lnpos = moDatatable.Rows.Count - 1
                Case "Next"
                    lnpos = lnpos + 1
                Case "Prev"
                    lnpos = lnpos - 1
            End Select
            ' The And operator evaluates both bounds every time; only positions from 0 to
            ' Rows.Count - 1 load a record.
            If lnpos >= 0 And lnpos <= moDatatable.Rows.Count - 1 Then
                DisplayRecords(moDatatable.Rows(lnpos).Item(0).ToString)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leAccountType_EditValueChanged(sender As Object, e As EventArgs) Handles leAccountType.EditValueChanged
        ' The group code is read from the hidden CACCOUNTGROUP column of the chosen lookup row; a
        ' blank account type leaves mcGroupCode unchanged.
        If Not leAccountType.Text.ToString.Trim = "" Then
            mcGroupCode = leAccountType.GetColumnValue("CACCOUNTGROUP").ToString.Trim
        End If
    End Sub

    Private Sub leAccountType_HandleCreated(sender As Object, e As EventArgs) Handles leAccountType.HandleCreated
        Dim lcQuery As String = ""
        Dim sqlstr As String = ""
        Try
            With leAccountType
                ' The lookup is filled only once, on the first handle creation, and columns are
                ' added only at that point.
                If .Properties.DataSource Is Nothing Then
                    lcQuery &= "select caccounttype as CACCOUNTTYPE,caccountgroup as CACCOUNTGROUP from tblaccounttypelookup@cmldlink "
                    .Properties.DataSource = GetDataTable(lcQuery).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTTYPE", 10, "A/c Type"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTGROUP", 10, "A/c Group"))
                    .Properties.DisplayMember = "CACCOUNTTYPE"
                    .Properties.ValueMember = "CACCOUNTGROUP"
                    ' The group column is hidden but is the ValueMember, so EditValue holds the
                    ' group while the list shows only the account type.
                    .Properties.Columns(1).Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leldBankName_HandleCreated(sender As Object, e As EventArgs) Handles leldBankName.HandleCreated
        Dim lcQuery As String = ""
        Dim sqlstr As String = ""
        ' DataSource is cleared first, so the If below always runs and the bank list is re-queried
        ' each time the handle is created. The Columns.Count check keeps the columns from being
        ' added twice.
        leldBankName.Properties.DataSource = Nothing
        Try
            With leldBankName
                If .Properties.DataSource Is Nothing Then
                    lcQuery = ""
                    ' rpad pads each bank name to 30 characters with spaces, which matches the
                    ' width of the name column.
                    lcQuery &= "Select rpad(LDBO.BANKACCTS.FIBSACCT,30,' ') AS ""CBANKNAME"", LDBO.BANKACCTS.OOWNCODE AS ""CBANKCODE""  "
                    lcQuery &= "FROM LDBO.BANKACCTS@CMLDLINK "
                    lcQuery &= "order by LDBO.BANKACCTS.FIBSACCT"
                    .Properties.DataSource = GetDataTable(lcQuery).DefaultView
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBANKNAME", 30, "Bank Name"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBANKCODE", 10, "Bank Code"))
                    End If
                    .Properties.DisplayMember = "CBANKNAME"
                    .Properties.ValueMember = "CBANKCODE"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
