' Loads one client into this brokerage form and keeps the brokerage grids and firm lookup in step
' with that client. The F10 quick search returns a client code, which showClientDetails uses to
' fill the identity fields and status caption, then to fill the firm lookup from the LD client
' code, and then to load or clear the four brokerage grids depending on account type. Escape
' offers to reset the form, and menu-bar clicks are turned into the form's own events. setLDGrids
' formats whichever of the four grid views is named, and FillDNFillDisplay binds a single client
' row to the navigator display. Option Compare Text makes every string comparison here
' case-insensitive, including Select Case on grid names, menu item names and status codes.
Option Compare Text

Imports System.Drawing.Image
Imports DevExpress.Spreadsheet.Export
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Export
Imports DevExpress.XtraEditors.LookUpEdit

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebinds the firm lookup to the firms linked to the client whose LD code is in ctxtLdCode, so
    ''' the caller must set that text box first, as showClientDetails does.
    ''' </summary>
    Private Sub fillfirm()
        Dim lcQuery As String = ""
        leFirm.Properties.DataSource = Nothing
        ' The firm table is read through an Oracle database link (the @ suffix) and joined to the
        ' local firm-number table on the user firm code.
        lcQuery = lcQuery + " SELECT distinct LDBO.TBLFIRMCREATION.CFIRMNAME AS ""CFIRMNAME"",LDBO.TBLFIRMCREATION.CUSERFIRMCODE as ""CFIRMNUMBER"", "
        lcQuery = lcQuery + " tblldclfirmnumber.cfirmnumber as ""CFIRMNO"", tblfirmcreation.ncommodity "
        lcQuery = lcQuery + " FROM LDBO.TBLFIRMCREATION@CMLDLINK ,tblldclfirmnumber"
        lcQuery = lcQuery + " where LDBO.TBLFIRMCREATION.CUSERFIRMCODE = tblldclfirmnumber.cfirmnumber"
        ' Doubling single quotes keeps an LD code such as O'K inside the SQL literal. An empty
        ' code matches no client, which leaves the lookup with no rows.
        lcQuery = lcQuery + " and tblldclfirmnumber.ncommonclientnumber in (select ncommonclientnumber from tblldcldetails c where c.cowncode='" & Replace(ctxtLdCode.Text.Trim, "'", "''") & "') "
        ' Sorting by commodity decides which firm becomes the default when ItemIndex is set to 0
        ' below.
        lcQuery = lcQuery + " order by tblfirmcreation.ncommodity"
        With leFirm
            .Properties.DataSource = GetDataTable(lcQuery).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' The columns are added only on the first call, so refilling the lookup for another
            ' client does not duplicate them.
            If .Properties.Columns.Count = 0 Then
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 20, "Firm Number"))
            End If

            .Properties.DisplayMember = "CFIRMNAME"
            .Properties.ValueMember = "CFIRMNUMBER"
            ' The firm number stays hidden in the popup but remains the EditValue, because
            ' ValueMember points at it.
            .Properties.Columns("CFIRMNUMBER").Visible = False
            .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
        ' Picks the first row of the commodity-ordered list as the selected firm.
        leFirm.ItemIndex = 0
    End Sub


    ''' <summary>
    ''' Handles form-level shortcuts: Escape confirms and clears the form, and F10 opens the client
    ''' quick search and loads the chosen client.
    ''' </summary>
    Private Sub frmClientBrokUpdation_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim lcControlKey As Object
        Dim lcErrStr As String = ""
        Dim dtCheck As New DataTable
        Dim lcGridHead As String = ""
        Dim Result As String
        Try
            lcControlKey = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then
                Result = DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - Client Brokerage Updation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Only a Yes answer resets the form and turns the Refresh button back on. No
                ' leaves everything as it was.
                If Result = DialogResult.Yes Then
                    refreshForm()
                    BtnRefresh.Enabled = True
                ElseIf Result = DialogResult.No Then
                    Exit Sub
                End If
            End If

            If e.KeyCode = Keys.F10 Then
                ' The Using block disposes the search dialog even when Exit Sub leaves early.
                Using lcfrmQuickSearch As New frmQuickSearch
                lcfrmQuickSearch.SendToBack()
                ' This option string tells the search form what to list. Its code is not shown
                ' here, so its meaning is taken as it stands.
                lcfrmQuickSearch.mcloption = "BANKMASTER"
                lcfrmQuickSearch.MdiParent = Nothing
                lcfrmQuickSearch.StartPosition = FormStartPosition.Manual
                ' Me.Width / 2 is a Double and is rounded on assignment to Integer, so a width of
                ' 801 gives 400.5, which rounds to the even value 400.
                Dim left As Integer = Me.Width / 2
                Dim top As Integer = Me.Height / 2
                ' The dialog has no MDI parent and a manual start position, so this Location is in
                ' screen coordinates, not relative to this form.
                lcfrmQuickSearch.Location = New System.Drawing.Point(left, top)
                lcfrmQuickSearch.ShowDialog(Me)
                ' An empty client code means nothing was picked, so the form keeps its current
                ' client.
                If lcfrmQuickSearch.mcclientcode = "" Then
                    Exit Sub
                End If
                ' The common client number must be stored before showClientDetails runs, because
                ' that method passes mccommclinumber on to ShowLDGridData.
                mccommclinumber = lcfrmQuickSearch.mccomclno
                showClientDetails(lcfrmQuickSearch.mcclientcode)
                End Using
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sets captions, widths, alignment and editability on one of the four brokerage grid views,
    ''' chosen by name. An unknown name changes nothing.
    ''' </summary>
    Private Sub setLDGrids(ByVal lcgridname As String)
        Dim lcQuery As String = ""
        Dim lcTable As String = ""
        Dim moDataTable As DataTable = Nothing
        Try
            Select Case lcgridname
                Case "LDDELIVERY"
                    ' Columns are addressed by position, so the bound data must list Exchange,
                    ' Book Type, Brokerage Code, Valid Upto, Product Description, group code and
                    ' prcd in that order. Fewer than seven columns raises an error, which goes to
                    ' CatchOperations.
                    With grvwlddeliverybrokerage
                        .Columns(0).Caption = "Exchange"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(1).Caption = "Book Type"
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(2).Caption = "Brokerage Code"
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' Brokerage Code is edited through a lookup repository item. Brokerage
                        ' Code and Valid Upto are the only visible columns left editable.
                        .Columns(2).ColumnEdit = repolelddelbrok


                        .Columns(3).Caption = "Valid Upto"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(4).Caption = "Product Description"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False

                        'Old Columns

                        .Columns(5).Caption = "Group Code"
                        ' The group code and prcd columns stay in the data for later use but are
                        ' hidden from the user.
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "prcd"
                        .Columns(6).Visible = False
                        ' Turning off auto width keeps the fixed widths set above, and a
                        ' horizontal scrollbar appears if they exceed the grid.
                        .OptionsView.ColumnAutoWidth = False
                    End With

                Case "LDEXTRACHARGE"
                    ' Unlike the other three grids, the extra-charge brokerage code column gets no
                    ' repository editor, so it is edited as plain text.
                    With grvwextrabrokerage
                        .Columns(0).Caption = "Exchange"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(1).Caption = "Book Type"
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(2).Caption = "Brokerage Code"
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(3).Caption = "Valid Upto"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(4).Caption = "Product Description"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False

                        'Old Columns
                        .Columns(5).Caption = "Group Code"
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "prcd"
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With

                    'For Jobbing
                Case "LDJOBBING"
                    With grvwldjobbingbrokerage
                        .Columns(0).Caption = "Exchange"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(1).Caption = "Book Type"
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(2).Caption = "Brokerage Code"
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' The jobbing grid uses its own lookup repository item for the brokerage
                        ' code.
                        .Columns(2).ColumnEdit = repoleldjobbbrok


                        .Columns(3).Caption = "Valid Upto"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns(4).Caption = "Product Description"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        'Old Columns

                        .Columns(5).Caption = "Group Code"
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "prcd"
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With

                Case "LDTURNOVER"
                    With grvwldturnoverbrokerage
                        .Columns(0).Caption = "Exchange"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns(1).Caption = "Book Type"
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                        .Columns(2).Caption = "Brokerage Code"
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' The turnover grid uses its own lookup repository item for the brokerage
                        ' code.
                        .Columns(2).ColumnEdit = repoleldturnbrok


                        .Columns(3).Caption = "Valid Upto"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                        .Columns(4).Caption = "Product Description"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False

                        .Columns(5).Caption = "Group Code"
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "prcd"
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
            End Select

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Maps bar item names to the form's events. Any item whose name matches none of these is
    ''' ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a client by code and, when found, fills and locks the identity fields, stores the
    ''' status values in module fields, rebinds the firm lookup, then loads or clears the brokerage
    ''' grids.
    ''' </summary>
    Private Sub showClientDetails(ByVal lcClientcode As String)
        Dim lcQuery As String = ""
        Dim lcTable As String = ""
        Dim moDataTable As New DataTable
        Try
            lcQuery = ""
            ' The first branch covers account types 1, 3, 5 and 7 and inner-joins the cheque table
            ' for the firm number, so such a client with no cheque row is not returned by this
            ' branch.
            lcQuery = lcQuery + " SELECT TBLCLMAST.ncommonclientnumber,TBLCLMAST.CClientcode ,tblclmast.cclientname,"
            lcQuery = lcQuery + " tblclmast.naccounttype,tblclmast.daccountopendon,tblclmast.cformstatus,tblclmast.cclientstatus,tblldclchqprdet.cfirmnumber , "
            lcQuery = lcQuery + " TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"" , tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"" "
            lcQuery = lcQuery + " FROM TBLCLMAST  ,tblldclchqprdet  ,TBLLDCLDETAILS ,tblcdslcldetails , tblnsdlcldetails"
            ' The (+) outer joins keep the client row when LD, CDSL or NSDL details are missing.
            ' Those columns then come back null and become empty strings after ToString below.
            lcQuery = lcQuery + " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcQuery = lcQuery + " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
            lcQuery = lcQuery + " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
            lcQuery = lcQuery + " and TBLCLMAST.cclientcode =  '" & Replace(lcClientcode, "'", "''") & "' "
            lcQuery = lcQuery + " and TBLCLMAST.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber"
            lcQuery = lcQuery + " and TBLCLMAST.naccounttype in (1,3,5,7)"
            lcQuery = lcQuery + " Union All "
            lcQuery = lcQuery + " Select TBLCLMAST.ncommonclientnumber,TBLCLMAST.CClientcode ,tblclmast.cclientname,"
            ' Account types 2, 4 and 6 have no cheque join, so they return a single blank as the
            ' firm number. The Trim below turns this into an empty mcfirmcode.
            lcQuery = lcQuery + " tblclmast.naccounttype,tblclmast.daccountopendon,tblclmast.cformstatus,tblclmast.cclientstatus,' ' as cfirmnumber , "
            lcQuery = lcQuery + " TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"" , tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"" "
            lcQuery = lcQuery + " FROM TBLCLMAST,TBLLDCLDETAILS ,tblcdslcldetails , tblnsdlcldetails "
            lcQuery = lcQuery + " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcQuery = lcQuery + " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
            lcQuery = lcQuery + " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
            lcQuery = lcQuery + " and TBLCLMAST.cclientcode =  '" & Replace(lcClientcode, "'", "''") & "' "
            lcQuery = lcQuery + " and TBLCLMAST.naccounttype in (2,4,6)"

            moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcTable)

            ' No matching row leaves every field and grid as it was. Only the first row is read
            ' when the cheque join returns several.
            If moDataTable.Rows.Count > 0 Then
                mcclientcode = lcClientcode
                mncomclnumber = moDataTable.Rows(0).Item("ncommonclientnumber").ToString
                ctxtclientcode.Text = moDataTable.Rows(0).Item("CClientcode").ToString
                ctxtClientName.Text = moDataTable.Rows(0).Item("cclientname").ToString
                leAcType.EditValue = moDataTable.Rows(0).Item("naccounttype")
                ' The client identity fields are locked once a client is loaded. Escape, through
                ' refreshForm, is the path back to a blank form.
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False
                mnaccounttype = moDataTable.Rows(0).Item("naccounttype")
                mcfirmcode = moDataTable.Rows(0).Item("cfirmnumber").ToString.Trim
                barStaticItemfrmInwardDate.Caption = moDataTable.Rows(0).Item("DACCOUNTOPENDON")
                mcformstatus = moDataTable.Rows(0).Item("cformstatus").ToString.Trim
                mcclientstatus = moDataTable.Rows(0).Item("cclientstatus").ToString.Trim
                ctxtLdCode.Text = Trim(moDataTable.Rows(0).Item("LD Client Code").ToString())
                ctxtCdslBoId.Text = Trim(moDataTable.Rows(0).Item("CdslClientBoDpid").ToString())
                ctxtNsdlBoId.Text = Trim(moDataTable.Rows(0).Item("NsdlClientBoDpid").ToString())
                ' Status codes other than A, V and T leave the status bar caption unchanged from
                ' the previous client.
                If mcclientstatus = "A" Then
                    stbarstatus.Caption = "Active"
                ElseIf mcclientstatus = "V" Then
                    stbarstatus.Caption = "Verified"
                ElseIf mcclientstatus = "T" Then
                    stbarstatus.Caption = "Transmitted"
                End If
                ' fillfirm must run after ctxtLdCode is set above, because it filters firms by
                ' that LD code.
                fillfirm()
                ' Type 6 loads grid data even though its query branch gives no firm number. Only
                ' types 2 and 4 reach the branch that clears all four grids.
                If mnaccounttype = 1 Or mnaccounttype = 3 Or mnaccounttype = 5 Or mnaccounttype = 6 Or mnaccounttype = 7 Then
                    ShowLDGridData(mccommclinumber, pcAccounttype)
                Else
                    grconlddeliverybrokerage.DataSource = Nothing
                    grconldextrabrokerage.DataSource = Nothing
                    grconldjobbingbrokerage.DataSource = Nothing
                    grconldturnoverbrokerage.DataSource = Nothing
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the navigator display to one client row, filtered to the user's branch when logged in
    ''' as a branch user.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcQuery As String
        Dim lcTable As String
        Try
            lcTable = ""
            ' lcQuery starts as Nothing, and VB string concatenation treats that as an empty
            ' string.
            lcQuery = lcQuery + " select tblclmast.cclientcode,tblclmast.ncommonclientnumber"
            lcQuery = lcQuery + " from tblclmast where 1=1 "
            If gLoginType = LoginType.Branch Then
                lcQuery = lcQuery + Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            ' rownum=1 limits the result to a single row.
            lcQuery = lcQuery + " and rownum=1 "
            lcQuery = lcQuery + " order by tblclmast.cclientcode "

            moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcTable)
            ' LD_DataTable reports its status through lcTable: a code starting with 99 means
            ' success, and any other prefix is followed by a message that is shown to the user
            ' before the method returns.
            If lcTable.Trim.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcTable.Trim.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The display is bound only when a non-empty table comes back. Otherwise it keeps its
            ' previous data source.
            If moDataTable Is Nothing = False Then
                If moDataTable.Rows.Count > 0 Then
                    DNFillDisplay.DataSource = moDataTable.DefaultView
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
