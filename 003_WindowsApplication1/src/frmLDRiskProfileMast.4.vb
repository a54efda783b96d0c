' Drives a risk-profile master screen: a list grid of profiles, a detail panel of level values,
' and a grid of firms linked to the selected profile. Every query string comes from
' clsLdMasterDetails.getLDRiskprofileMaster, where mode 1 returns the list or one profile's row
' and mode 3 returns its firms. Grid clicks, key releases and navigator buttons all load a profile
' through fillitemsDetails. The navigator and the list grid keep each other's position in step
' through their handlers. Option Compare Text makes every string comparison here case-insensitive,
' including view-mode checks, menu item names and Select Case labels.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Drawing
Imports WindowsApplication1.ClientLevel

Partial Public Class frmLDRiskProfileMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Source for navigator paging: column 0 is passed as the risk code and column 1 as the flag.
    ''' </summary>
    Dim dtAllDetails As DataTable

#End Region
#Region "     Events & Event Handlers     "

    ''' <summary>
    ''' Raised only from brMainMenu_ItemClick, and private, so only handlers inside this class can
    ''' subscribe.
    ''' </summary>
    Private Event SaveClicked As SaveClickedHandler
    Private Event ViewClicked As ViewClickedHandler
    Private Event DeleteClicked As DeleteClickedHandler
    Private Event EditClicked As EditClickedHandler
    Private Event MenuItem8Clicked As MenuItem8ClickedHandler
    Private Event RefreshClicked As RefreshClickedHandler
    Private Event MenuItem9Clicked As MenuItem9ClickedHandler
    Private Event PrintClicked As PrintClickedHandler
    Private Event NewClicked As NewClickedHandler

    ''' <summary>
    ''' When True, the next fillitemsDetails call skips reloading the firm grid, and that call
    ''' resets it to False.
    ''' </summary>
    Dim blnfillcheck As Boolean
    ''' <summary>
    ''' Compared against "New" and "Edit" to block row loading while a record is being entered, and
    ''' against "" to skip validation.
    ''' </summary>
    Dim strViewMode As String
    Dim clsLdMasterDetails As TORVEDOR.clsLdmasterdetails
#End Region

    Private Sub fillRiskProfileDetails()
        Dim analysis As String = ""
        Dim dtBORnumber As DataTable
        Dim strtablename As String = ""
        analysis = ""
        ' Mode 1 with an empty code and flag builds the query for the whole list.
        analysis = clsLdMasterDetails.getLDRiskprofileMaster(GblStrFirmNum, 1, "", "", GlbDblLoggedYear)
        dtBORnumber = ExecuteDataTable(analysis, GlbDblLoggedYear)
        ' The grid is unbound first, so an empty or missing result leaves it blank rather than
        ' showing stale rows.
        grConRiskProfileDetails.DataSource = Nothing
        If dtBORnumber IsNot Nothing Then
            If dtBORnumber.Rows.Count > 0 Then
                Dim temp1 As String = "LRM_CODE~LRM_VALUE"
                Dim delim3() As String = Split(temp1, "~", , CompareMethod.Text)
                ' A mismatch only shows a message and does not stop the loop below.
                If delim3.Count <> dtBORnumber.Columns.Count Then
                    Dim Message1 As DialogResult = XtraMessageBox.Show("Invalidgridstructure")
                End If
                ' Captions are assigned by position, so result column 0 gets LRM_CODE and column 1
                ' gets LRM_VALUE, while the field names stay unchanged.
                For intgridcolumncount As Integer = 0 To dtBORnumber.Columns.Count - 1
                    dtBORnumber.Columns(intgridcolumncount).Caption = delim3(intgridcolumncount)
                Next
                grConRiskProfileDetails.DataSource = dtBORnumber
                grvwRiskProfileDetails.OptionsBehavior.Editable = False
                gridiew_Width(grvwRiskProfileDetails)
                Autofit_Column(grvwRiskProfileDetails)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads one profile into the detail boxes and, unless blnfillcheck is set, rebinds the firm
    ''' grid to that profile's firms. Errors are sent to SendErrorToText instead of being raised.
    ''' </summary>
    Private Sub fillitemsDetails(ByVal strRiskcode As String, ByVal straccflag As String)
        Try
            Dim analysis As String = ""
            Dim dtBORnumber As DataTable
            Dim strtablename As String = ""
            analysis = ""
            analysis = clsLdMasterDetails.getLDRiskprofileMaster(GblStrFirmNum, 1, strRiskcode, straccflag, GlbDblLoggedYear)
            dtBORnumber = ExecuteDataTable(analysis, GlbDblLoggedYear)
            If dtBORnumber IsNot Nothing Then
                If dtBORnumber.Rows.Count > 0 Then
                    ' Only the first row is read, and if no row comes back the text boxes keep
                    ' their previous values.
                    ccboFirmnumber.Text = dtBORnumber.Rows(0)("LR_FIRMNUMBER").ToString.Trim
                    ctxtRiskCode.Text = dtBORnumber.Rows(0)("LR_RISKPROFILE").ToString.Trim
                    ctxtBFLevelI.Text = dtBORnumber.Rows(0)("LR_BFLA_LEVELI").ToString.Trim
                    ctxtBFLevelII.Text = dtBORnumber.Rows(0)("LR_BFLA_LEVELII").ToString.Trim
                    ctxtBFLevelIII.Text = dtBORnumber.Rows(0)("LR_BFLA_LEVELIII").ToString.Trim
                    ctxtAFLevelI.Text = dtBORnumber.Rows(0)("LR_AFL_LEVELI").ToString.Trim
                    ctxtAFLevelII.Text = dtBORnumber.Rows(0)("LR_AFL_LEVELII").ToString.Trim
                    ctxtAFLevelIII.Text = dtBORnumber.Rows(0)("LR_AFL_LEVELIII").ToString.Trim
                End If
            End If
            dtBORnumber = Nothing
            If blnfillcheck = False Then
                ' Binding Nothing clears the firm grid, so a profile with no firms shows an empty
                ' grid.
                grConFirmDetail.DataSource = dtBORnumber
                analysis = ""
                analysis = clsLdMasterDetails.getLDRiskprofileMaster(GblStrFirmNum, 3, strRiskcode, "", GlbDblLoggedYear)
                ' The firm query goes through the versioned executor, which also takes the global
                ' date range, the first period entry and an empty table name.
                dtBORnumber = dbCommonExecutes.ExecuteDataTableVersion(analysis, GblStrFromdate, GblStrTodate, GblarrPeriodDetailsAll(0), strtablename, GlbDblLoggedYear)
                If dtBORnumber IsNot Nothing Then
                    If dtBORnumber.Rows.Count > 0 Then

                        grConFirmDetail.DataSource = dtBORnumber
                        grvwFirmDetail.OptionsBehavior.Editable = False
                    End If
                End If
            End If
            ' Reset here so that a flag set by a firm-grid click applies to exactly one load.
            blnfillcheck = False
            dtBORnumber = Nothing
        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Turns each menu bar item into its matching private event by item name. Names that match no
    ''' branch do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = "brView" Then
                RaiseEvent ViewClicked()
            ElseIf e.Item.Name = "brDelete" Then
                RaiseEvent DeleteClicked()
            ElseIf e.Item.Name = "brEdit" Then
                RaiseEvent EditClicked()
            ElseIf e.Item.Name = "brSave" Then
                RaiseEvent SaveClicked()
            ElseIf e.Item.Name = "brPrint" Then
                RaiseEvent PrintClicked()
            ElseIf e.Item.Name = "brRefresh" Then
                RaiseEvent RefreshClicked()
            ElseIf e.Item.Name = "brNew" Then
                RaiseEvent NewClicked()
            ElseIf e.Item.Name = "brMenuItem8" Then
                RaiseEvent MenuItem8Clicked()
            ElseIf e.Item.Name = "brMenuItem9" Then
                RaiseEvent MenuItem9Clicked()

            End If
        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try
    End Sub

#Region "     Functions & Sub-Routines    "




    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim intPosition As Integer = dnFillDisplay.Position

            Select Case e.Button.ButtonType.ToString

                Case "Last"
                    ' The "Last" button maps to row 0 and "First" to the final row. With 5 rows,
                    ' "First" gives position 4.
                    intPosition = 0

                Case "First"
                    intPosition = dtAllDetails.Rows.Count - 1

                ' Steps from the navigator's current position, so from 2, "Next" gives 3 and
                ' "Prev" gives 1.
                Case "Next", "NextPage"
                    intPosition = intPosition + 1

                Case "Prev", "PrevPage"
                    intPosition = intPosition - 1
            End Select
            blnfillcheck = False
            ' Positions outside 0 to Count-1, such as -1 after "Prev" on row 0, load nothing.
            If intPosition >= 0 And intPosition <= dtAllDetails.Rows.Count - 1 Then
                fillitemsDetails(dtAllDetails.Rows(intPosition).Item(0).ToString, dtAllDetails.Rows(intPosition).Item(1).ToString)

            End If
        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on KeyUp, so the detail follows the row focused after arrow-key movement.
    ''' </summary>
    Private Sub grvwRiskProfileDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwRiskProfileDetails.KeyUp
        Try
            If strViewMode <> "New" And strViewMode <> "Edit" Then
                Dim IntcurrentRow As Integer = grvwRiskProfileDetails.FocusedRowHandle
                ' Negative handles are not data rows, so nothing is loaded for them.
                If IntcurrentRow < 0 Then Exit Sub
                If grvwRiskProfileDetails.GetRowCellValue(IntcurrentRow, "LR_RISKPROFILE").ToString.Trim = "" Then Exit Sub
                ' The profile's firm number is passed as the flag argument.
                fillitemsDetails(grvwRiskProfileDetails.GetRowCellValue(IntcurrentRow, "LR_RISKPROFILE"), grvwRiskProfileDetails.GetRowCellValue(IntcurrentRow, "LR_FIRMNUMBER"))

                ' Setting the position fires dnFillDisplay_PositionChanged, which focuses this
                ' same row again.
                dnFillDisplay.Position = IntcurrentRow
            End If
        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try

    End Sub

    Private Sub grvwFirmDetail_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If strViewMode = "New" Or strViewMode = "Edit" Then Exit Sub
            ' Reloads the current profile for the clicked firm while leaving the firm grid, and so
            ' its focused row, as it is.
            blnfillcheck = True
            Dim strriskprofilecode As String = ctxtRiskCode.Text
            ' The risk code comes from the detail box, not from the list grid.
            fillitemsDetails(strriskprofilecode, grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, ConstGridFirmnumber))
        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try
    End Sub


    Private Sub grvwRiskProfileDetails_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwRiskProfileDetails.RowCellClick
        Try
            If strViewMode <> "New" And strViewMode <> "Edit" Then
                Dim IntcurrentRow As Integer = grvwRiskProfileDetails.FocusedRowHandle
                If IntcurrentRow < 0 Then Exit Sub
                If grvwRiskProfileDetails.GetRowCellValue(IntcurrentRow, "LR_RISKPROFILE").ToString.Trim = "" Then Exit Sub
                fillitemsDetails(grvwRiskProfileDetails.GetRowCellValue(IntcurrentRow, "LR_RISKPROFILE"), grvwRiskProfileDetails.GetRowCellValue(IntcurrentRow, "LR_FIRMNUMBER"))

                dnFillDisplay.Position = IntcurrentRow
            End If
        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try

    End Sub


    Private Sub ctxtRiskCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtRiskCode.Validating
        Try

            ' An empty view mode means browsing, so no check is made.
            If strViewMode = "" Then Exit Sub
            If ctxtRiskCode.Text.Trim = "" Then
                ' Validation is not cancelled. Focus is moved back to the box after the message
                ' instead.
                Dim Message1 As DialogResult = XtraMessageBox.Show("PromptSym20", Me.Text)
                ctxtRiskCode.Focus()
            End If

        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try

    End Sub

    Private Sub frmLDRiskProfileMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' Sends the main menu's logo and motto controls behind other controls while this form
            ' is maximized.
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
            SendErrorToText(ex, Me)
        End Try
    End Sub

    Private Sub dnFillDisplay_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dnFillDisplay.PositionChanged
        Try
            ' A negative position, as on an empty navigator, is ignored.
            If dnFillDisplay.Position < 0 Then Exit Sub
            ' Uses the navigator position directly as the grid row handle, so the two are treated
            ' as the same index.
            grvwRiskProfileDetails.FocusedRowHandle = dnFillDisplay.Position
        Catch ex As Exception
            SendErrorToText(ex, Me)
        End Try
    End Sub

    Private Sub ccboFirmnumber_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboFirmnumber.KeyDown
        ' Space opens the firm number drop-down without the mouse.
        If e.KeyCode = Keys.Space Then
            ccboFirmnumber.ShowPopup()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Parameterless signatures for the private menu events declared above.
    ''' </summary>
    Private Delegate Sub PrintClickedHandler()
    Private Delegate Sub EditClickedHandler()
    Private Delegate Sub MenuItem8ClickedHandler()
    Private Delegate Sub NewClickedHandler()
    Private Delegate Sub ViewClickedHandler()
    Private Delegate Sub RefreshClickedHandler()
    Private Delegate Sub MenuItem9ClickedHandler()
    Private Delegate Sub SaveClickedHandler()
    Private Delegate Sub DeleteClickedHandler()
End Class
