' Holds part of the brokerage scheme master form: it lays out four brokerage grids, passes toolbar
' clicks on as form events, and loads one scheme record into the edit controls and then its grids.
' FillDNFillDisplay fills the shared moDataTable with every scheme code. The navigator handler
' reads that table by position, so it must be filled before any navigation click.
' showClientDetails stores the code in mcSchemecode and then hands it to ShowLDGridData. Option
' Compare Text makes every string comparison here case-insensitive, including the Select Case
' branches and the "Y" flag checks.
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports System.Windows.Forms
Imports System.Data
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Math

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Picks a grid view by name and sets its column captions, widths, alignment and edit rules. A
    ''' name that matches no case does nothing. Columns are addressed by position 0 to 6, so the
    ''' view must already hold at least seven columns in this order: exchange, book type, brokerage
    ''' code, valid upto, product description, group code, prcd. With fewer columns the index throws
    ''' and CatchOperations is called, leaving the earlier settings applied.
    ''' </summary>
    Private Sub setLDGrids(ByVal lcgridname As String)

        Dim lcQuery As String = ""
        Dim lcErrorMsg As String = ""
        Dim dt As DataTable = Nothing

        Try


            Select Case lcgridname

                Case "LDDELIVERY"

                    ' Exchange, book type and product description are read-only, and brokerage
                    ' code is edited through repolelddelbrok. Group code and prcd are hidden but
                    ' stay in the row data. Turning ColumnAutoWidth off keeps these fixed widths
                    ' instead of stretching columns to fit the grid.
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
                        .Columns(2).ColumnEdit = repolelddelbrok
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

                Case "LDEXTRACHARGE"

                    ' Unlike the other three grids, the brokerage code column here gets no
                    ' ColumnEdit, so it keeps the view's default editor. Its widths match the
                    ' turnover grid (100 and 75) rather than the delivery and jobbing grids (110
                    ' and 80).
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
                        .Columns(5).Caption = "Group Code"
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "prcd"
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False

                    End With

                Case "LDJOBBING"

                    ' Same layout as the delivery grid, with brokerage code edited through
                    ' repoleldjobbbrok.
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
                        .Columns(2).ColumnEdit = repoleldjobbbrok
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


                Case "LDTURNOVER"

                    ' Brokerage code is edited through repoleldturnbrok.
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
    ''' Maps the clicked bar item's Name to one of the form's events, so the handlers of those
    ''' events do the actual work. Names outside the six cases are ignored. An exception thrown by
    ''' an event handler surfaces here and goes to CatchOperations.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try

            Select Case e.Item.Name

                Case "Add"

                    RaiseEvent frmAdd()

                Case "Edit"

                    RaiseEvent frmEdit()

                Case "Save"

                    RaiseEvent frmSave()

                Case "Exit"

                    RaiseEvent frmExit()

                Case "Browse"

                    RaiseEvent frmBrowse()

                Case "Delete"

                    RaiseEvent frmDelete()

            End Select

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Loads one scheme by code and copies its fields into the edit controls, using only the first
    ''' returned row. When no row comes back, the controls, mcSchemecode and the grids are left as
    ''' they were.
    ''' </summary>
    Private Sub showClientDetails(ByVal lcSchemecode As String)

        Dim lcQuery As String = ""
        Dim lcErrorMsg As String = ""
        Dim dt As New DataTable

        Try

            lcQuery = ""

            lcQuery += " SELECT tblbrokscheme.CSCHEMECODE,tblbrokscheme.CFIRMNUMBER ,tblbrokscheme.CSCHEMEDESC,"
            lcQuery += " tblbrokscheme.NACOPCHARGES,tblbrokscheme.CMARGINMONEY,tblbrokscheme.dstartdate,tblbrokscheme.denddate, "
            lcQuery += " tblbrokscheme.csebi10000retain,tblbrokscheme.nmarginmoneymin,tblbrokscheme.nmarginmoneymax,tblbrokscheme.cresbrokslabbounce,tblbrokscheme.crevertcschemecode  ,tblbrokscheme.ccheckschemewithdp"
            lcQuery += " FROM tblbrokscheme "
            ' Single quotes are doubled so the code stays inside the SQL literal, e.g. AB'C is
            ' sent as 'AB''C'.
            lcQuery += " where tblbrokscheme.CSCHEMECODE = '" & Replace(lcSchemecode, "'", "''") & "' "

            dt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)

            If dt.Rows.Count > 0 Then

                ' Set before ShowLDGridData, which receives this stored value rather than the
                ' parameter.
                Me.mcSchemecode = lcSchemecode

                ctxtSchemeCode.Text = dt.Rows(0).Item("CSCHEMECODE").ToString.Trim

                ' The firm control gets both EditValue and Text from the same column.
                leFirm.EditValue = dt.Rows(0).Item("CFIRMNUMBER").ToString.Trim
                leFirm.Text = dt.Rows(0).Item("CFIRMNUMBER").ToString.Trim

                ctxtSchemeDesc.Text = dt.Rows(0).Item("CSCHEMEDESC").ToString.Trim
                ' Numeric columns are shown untrimmed. A null value becomes an empty string
                ' through ToString.
                ctxtACOPcharges.Text = dt.Rows(0).Item("NACOPCHARGES").ToString
                ntxtmarginmoneymin.Text = dt.Rows(0).Item("NMARGINMONEYMIN").ToString
                ntxtmarginmoneymax.Text = dt.Rows(0).Item("NMARGINMONEYMAX").ToString

                ' IsDate is false for a null column, so a missing date clears the picker instead
                ' of failing the DateTime assignment.
                If Not IsDate(dt.Rows(0).Item("DSTARTDATE")) Then
                    ddpStartDate.Text = ""
                Else
                    ddpStartDate.DateTime = dt.Rows(0).Item("DSTARTDATE")
                End If
                If Not IsDate(dt.Rows(0).Item("DENDDATE")) Then
                    ddpEndDate.Text = ""
                Else
                    ddpEndDate.DateTime = dt.Rows(0).Item("DENDDATE")
                End If

                ' Only a "Y" value checks the box, and under Option Compare Text "y" matches too.
                ' Any other value, including null, unchecks it.
                If dt.Rows(0).Item("CSEBI10000RETAIN").ToString = "Y" Then
                    Me.chkSEBI10000Retain.CheckState = CheckState.Checked
                Else
                    Me.chkSEBI10000Retain.CheckState = CheckState.Unchecked
                End If

                If dt.Rows(0).Item("CRESBROKSLABBOUNCE").ToString = "Y" Then
                    Me.chkReverseBrokSlab.CheckState = CheckState.Checked
                Else
                    Me.chkReverseBrokSlab.CheckState = CheckState.Unchecked
                End If

                Me.ctxtReversalSchemeCode.Text = dt.Rows(0).Item("CREVERTCSCHEMECODE").ToString()

                If dt.Rows(0).Item("CCHECKSCHEMEWITHDP").ToString = "Y" Then
                    Me.chkCheckWithDp.CheckState = CheckState.Checked
                Else
                    Me.chkCheckWithDp.CheckState = CheckState.Unchecked
                End If

                ' Grid data is loaded last, after all header fields are filled.
                ShowLDGridData(mcSchemecode)

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Loads every scheme code with its firm number, ordered by code, into moDataTable and binds it
    ''' to the navigator. The navigator handler reads column 0 by index as the scheme code, so
    ''' CSCHEMECODE must stay first in the select list.
    ''' </summary>
    Private Sub FillDNFillDisplay()

        Dim lcQuery As String
        Dim lcErrorMsg As String

        Try

            lcErrorMsg = ""

            lcQuery += " SELECT tblbrokscheme.CSCHEMECODE,tblbrokscheme.CFIRMNUMBER "
            lcQuery += " FROM tblbrokscheme "
            lcQuery += " ORDER BY tblbrokscheme.CSCHEMECODE "

            moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)

            ' The returned message must start with "99" for loading to go on. Otherwise the text
            ' after its first two characters is shown and the method returns without binding. A
            ' message shorter than two characters makes Substring throw, and CatchOperations is
            ' called.
            If lcErrorMsg.Trim.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcErrorMsg.Trim.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty result leaves the navigator's existing DataSource unchanged.
            If Not moDataTable Is Nothing Then
                If moDataTable.Rows.Count > 0 Then
                    DNFillDisplay.DataSource = moDataTable.DefaultView
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's current Position and the pressed button's
    ''' type, then reloads the form from that row. For example, at position 3 with five rows, Next
    ''' gives 4, which is in range, so row 4 is shown. At position 4, Next gives 5, which is out of
    ''' range, so nothing is cleared or loaded. Any other button type keeps the current position and
    ''' reloads the current record.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick

        Dim lnPos As Integer
        Dim lcLdtpDateClosing As String

        Try

            lnPos = Me.DNFillDisplay.Position
            ' The enum value's name is compared as text, case-insensitively under Option Compare
            ' Text.
            lcLdtpDateClosing = CType(e.Button.ButtonType, System.Enum).ToString

            Select Case lcLdtpDateClosing

                Case "First"
                    lnPos = 0

                Case "Last"
                    ' Uses moDataTable's row count, so the table filled by FillDNFillDisplay must
                    ' match what the navigator is bound to.
                    lnPos = moDataTable.Rows.Count - 1

                Case "Next"
                    lnPos += 1

                Case "Prev"
                    lnPos -= 1

            End Select

            If lnPos >= 0 And lnPos <= moDataTable.Rows.Count - 1 Then
                ' Clearing first keeps no field from the previous scheme on screen; if the new
                ' code returns no row, the controls stay cleared.
                moLdcommFunc.LD_ClearControls(Me)
                showClientDetails(moDataTable.Rows(lnPos).Item(0).ToString)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' When this form is maximized, four logo and motto controls on frmMenu are sent behind other
    ''' controls. In the minimized and normal states nothing is changed.
    ''' </summary>
    Private Sub frmSHCILschemeMaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
