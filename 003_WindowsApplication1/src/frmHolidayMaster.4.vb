' Loads holiday records from a web service and shows them in this form's detail fields and grids,
' forwarding toolbar clicks to subscribers as events. The shared nHolidayindex (1, 2 or 3) picks
' which request codes every getHolidaymaster call sends. Ouvrirdeclencheur resets the form,
' reloads the list grid through getHoliday and then fills the detail fields through fillcontrols.
' The navigator, detail-grid clicks and key releases in the list grid all re-enter fillcontrols,
' using the bMasterIsFilter flag to decide whether the detail grid is rebuilt. With Option Compare
' Text, every string comparison in this class, including Select Case on menu names and edit-mode
' checks, ignores case.
Option Compare Text

Imports TORVEDOR.cCode
Imports TORVEDOR.CFilterOp
Imports TORVEDOR.cPlanning


Imports CCMService

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmHolidayMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Raised only from brMainMenu_ItemClick, one per toolbar action; the form itself does no work
    ''' for these actions beyond raising the event.
    ''' </summary>
    Public Event bNewMenuItemClick As bNewMenuItemClickEventHandler
    Public Event bCopyMenuItemClick As bCopyMenuItemClickEventHandler
    Public Event bDeleteMenuItemClick As bDeleteMenuItemClickEventHandler
    Public Event bCancelMenuItemClick As bCancelMenuItemClickEventHandler
    Public Event bModifyMenuItemClick As bModifyMenuItemClickEventHandler
    Public Event bSaveMenuItemClick As bSaveMenuItemClickEventHandler
    Public Event bPrintMenuItemClick As bPrintMenuItemClickEventHandler
    Public Event bFilterMenuItemClick As bFilterMenuItemClickEventHandler

    ''' <summary>
    ''' Fills the detail fields from the first row of one holiday query, then reloads the detail
    ''' grid from a second query unless bMasterIsFilter is set. Only the first ten characters of
    ''' S_CreateDate are sent, so a shorter string throws and ends in ShowError. If nHolidayindex is
    ''' not 1 to 3, an empty JSON string is passed to the converter.
    ''' </summary>
    Private Sub fillcontrols(ByVal S_CreateDate As String, ByVal s_InternalNo As String)

        Try
            Dim ldsHolidaymasters As DataTable
            Dim lstrErrMsg As String = ""
            Dim JsonString = ""

            '''''' Appel methode Web
            If nHolidayindex = 1 Then

                ' Index 1 sends request code 10, index 2 sends 11 and index 3 sends 12; the codes
                ' for the detail grid and the list grid follow below.
                JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 10, s_InternalNo, S_CreateDate.ToString.Substring(0, 10), CLS_Param_Client.WebServeice_HeaderToken)
            ElseIf nHolidayindex = 2 Then
                JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 11, s_InternalNo, S_CreateDate.ToString.Substring(0, 10), CLS_Param_Client.WebServeice_HeaderToken)
            ElseIf nHolidayindex = 3 Then
                JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 12, s_InternalNo, S_CreateDate.ToString.Substring(0, 10), CLS_Param_Client.WebServeice_HeaderToken)
            End If

            ldsHolidaymasters = ClsServiceJson.Json_ToDataset(JsonString, CLS_Param_Client.userLogin, CLS_Param_Client.UserPwd, CLS_Param_Client.ServicingServer(0), lstrErrMsg, CLS_Param_Client.WebServeice_HeaderToken)

            If Not ldsHolidaymasters Is Nothing Then
                If ldsHolidaymasters.Rows.Count > 0 Then

                    ccboFirmnumber.Text = ldsHolidaymasters.Rows(0).Item("ssfsu_refno").ToString.Trim
                    ddpHolidayDate.Text = ldsHolidaymasters.Rows(0).Item("date").ToString.Trim
                    ctxtDescription.Text = ldsHolidaymasters.Rows(0).Item("description").ToString.Trim

                    ' EditValue is set to the key and Text to the description, so the lookup shows
                    ' the market even before its list has loaded.
                    leHolidayMarket.EditValue = ldsHolidaymasters.Rows(0).Item("market_sys_refno")
                    leHolidayMarket.Text = ldsHolidaymasters.Rows(0).Item("market_description")
                    ' Only index 3 takes the financial year from the row; indexes 1 and 2 show the
                    ' client's creation year instead.
                    If nHolidayindex = 3 Then
                        ctxtfinyear.Text = ldsHolidaymasters.Rows(0).Item("financial_year").ToString.Trim
                    Else
                        ctxtfinyear.Text = CLS_Param_Client.nFinyearCreate
                    End If
                    ' Index 1 rows are not read for last_modified or operator_name; the operator
                    ' box is filled with the logged-in user and locked.
                    If Not nHolidayindex = 1 Then
                        ddplastmodified.Text = ldsHolidaymasters.Rows(0).Item("last_modified").ToString.Trim
                    End If

                    If nHolidayindex = 1 Then
                        ctxtOperator.Text = CLS_Param_Client.userLogin
                        ctxtOperator.Enabled = False
                    Else
                        ctxtOperator.Text = ldsHolidaymasters.Rows(0).Item("operator_name")
                    End If

                End If
            End If

            ' Binding Nothing next clears the detail grid first, so an empty or failed second
            ' query leaves it blank rather than showing stale rows.
            ldsHolidaymasters = Nothing

            ' A click inside the detail grid sets this flag so that grid is not rebound under the
            ' user; it is reset at the end so only that one call is affected.
            If Not bMasterIsFilter Then
                grConFirmDetail.DataSource = ldsHolidaymasters
                If nHolidayindex = 1 Then
                    JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 13, "", S_CreateDate.ToString.Substring(0, 10), CLS_Param_Client.WebServeice_HeaderToken)

                ElseIf nHolidayindex = 2 Then
                    JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 14, "", S_CreateDate.ToString.Substring(0, 10), CLS_Param_Client.WebServeice_HeaderToken)

                ElseIf nHolidayindex = 3 Then
                    JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 15, "", S_CreateDate.ToString.Substring(0, 10), CLS_Param_Client.WebServeice_HeaderToken)

                End If

                ldsHolidaymasters = ClsServiceJson.Json_ToDataset(JsonString, CLS_Param_Client.userLogin, CLS_Param_Client.UserPwd, CLS_Param_Client.ServicingServer(0), lstrErrMsg, CLS_Param_Client.WebServeice_HeaderToken)

                If Not ldsHolidaymasters Is Nothing Then
                    If ldsHolidaymasters.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = ldsHolidaymasters
                        grvwFirmDetail.OptionsBehavior.Editable = False
                        ' For indexes 2 and 3 the first column is relabelled with the holiday
                        ' caption.
                        If Not nHolidayindex = 1 Then
                            grvwFirmDetail.Columns(0).Caption = ClsResources.mltlHoliday
                        End If
                    End If
                End If

            End If

            bMasterIsFilter = False
            ldsHolidaymasters = Nothing

        Catch ex As Exception
            ShowError(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Loads the holiday list grid with request codes 16, 17 or 18 and no date filter. An empty
    ''' result leaves whatever was bound before. There is no Try here, so errors surface in the
    ''' caller's handler.
    ''' </summary>
    Private Sub getHoliday()

        Dim ldsHoliday As DataTable
        Dim lstrErrMsg As String = ""
        Dim JsonString = ""

        If nHolidayindex = 1 Then

            JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 16, "", "", CLS_Param_Client.WebServeice_HeaderToken)
        ElseIf nHolidayindex = 2 Then

            JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 17, "", "", CLS_Param_Client.WebServeice_HeaderToken)
        ElseIf nHolidayindex = 3 Then

            JsonString = goCCMServeur.getHolidaymaster(CLS_Param_Client.nFirmRef, 18, "", "", CLS_Param_Client.WebServeice_HeaderToken)
        End If

        ldsHoliday = ClsServiceJson.Json_ToDataset(JsonString, CLS_Param_Client.userLogin, CLS_Param_Client.UserPwd, CLS_Param_Client.ServicingServer(0), lstrErrMsg, CLS_Param_Client.WebServeice_HeaderToken)

        If Not ldsHoliday Is Nothing Then
            If ldsHoliday.Rows.Count > 0 Then
                grConHoliday.DataSource = ldsHoliday
                grvwHoliday.OptionsBehavior.Editable = False
                fncPaintColumnView(grvwHoliday)
                fncCreateTotalFooter(grvwHoliday)
            End If
        End If

    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Menu items are matched by Name; a name that matches no constant does nothing.
            Select Case e.Item.Name

                Case ksMain_New
                    RaiseEvent bNewMenuItemClick()
                Case ksMain_copy
                    RaiseEvent bCopyMenuItemClick()
                Case ksMain_delete
                    RaiseEvent bDeleteMenuItemClick()
                Case ksMain_exit
                    RaiseEvent bCancelMenuItemClick()
                Case ksMain_Modify
                    RaiseEvent bModifyMenuItemClick()
                Case ksMain_Save
                    RaiseEvent bSaveMenuItemClick()
                Case ksMain_Print
                    RaiseEvent bPrintMenuItemClick()
                Case ksMain_Filter
                    RaiseEvent bFilterMenuItemClick()
            End Select

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the lookup's window handle is created. DataSource is cleared just before the
    ''' check, so the market list is always fetched again.
    ''' </summary>
    Private Sub leHolidayMarket_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leHolidayMarket.HandleCreated
        Dim lstrErrMsg As String = ""
        Dim JsonString = ""


        leHolidayMarket.Properties.DataSource = Nothing

        Try


            With leHolidayMarket
                If .Properties.DataSource Is Nothing Then

                    '''''' Appel methode Web
                    JsonString = goMarketServeur.getHolidayMarket(CLS_Param_Client.nFirmRef, 1, CLS_Param_Client.WebServeice_HeaderToken)

                    ' If the converter returns Nothing, reading DefaultView throws and the error
                    ' goes to ShowError.
                    .Properties.DataSource = ClsServiceJson.Json_ToDataset(JsonString, CLS_Param_Client.userLogin, CLS_Param_Client.UserPwd, CLS_Param_Client.ServicingServer(0), lstrErrMsg, CLS_Param_Client.WebServeice_HeaderToken).DefaultView

                    ' Columns are added only when none exist, so a second handle creation does not
                    ' duplicate them.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("market_sys_refno", 30, ClsResources.sDispField))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("market_description", 10, ClsResources.sDispField))
                    End If

                    .Properties.DisplayMember = "market_description"
                    .Properties.ValueMember = "market_sys_refno"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Column 0 holds market_sys_refno; hiding it leaves users seeing only
                    ' descriptions while the value stays the reference number.
                    .Properties.Columns(0).Visible = False

                End If
            End With


        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the form to browse mode and reloads everything. The navigator position is saved
    ''' before the reloads and restored afterwards so the user stays on the same record.
    ''' </summary>
    Private Sub Ouvrirdeclencheur()

        Try

            strEditMode = ""
            Call LD_ClearControls(Me)
            LD_EnableChange(Me, False)

            ' Items are compared by Tag, not Name: only the exit item is disabled and every other
            ' item is enabled.
            For Each lbtn As Object In brMainMenu.Items
                If lbtn.Tag = ksMain_exit Then
                    lbtn.Enabled = False
                Else
                    lbtn.Enabled = True
                End If
            Next

            nSelect = dnFillDisplay.Position
            fncLoadFirmDetails()
            getHoliday()

            dnFillDisplay.Position = nSelect

            dnFillDisplay.Enabled = True

            ' With no strargument the current dtClick row supplies date and internal number from
            ' columns 0 and 1; otherwise strargument is used as the date with an empty internal
            ' number.
            If strargument = "" Then
                If dtClick.Rows.Count > 0 Then

                    fillcontrols(dtClick.Rows(dnFillDisplay.Position).Item(0).ToString, dtClick.Rows(dnFillDisplay.Position).Item(1).ToString)
                End If
            Else
                fillcontrols(strargument, "")
            End If

            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False

        Catch ex As Exception
            ShowError(ex, Me)
        End Try


    End Sub


    ''' <summary>
    ''' Works out the target index from the button type; any other button type leaves without
    ''' loading. Example: at position 0, Previous gives -1, which fails the range check, and with 5
    ''' rows Last gives 4.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim nCurrpos As Integer
            nCurrpos = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case ksFirst
                    nCurrpos = 0

                Case ksLast
                    nCurrpos = dtClick.Rows.Count - 1

                Case ksNext
                    nCurrpos = nCurrpos + 1

                Case ksPrevious
                    nCurrpos = nCurrpos - 1
                Case Else
                    Exit Sub
            End Select

            ' Cleared so fillcontrols also rebuilds the detail grid for the new record.
            bMasterIsFilter = False

            If nCurrpos >= 0 And nCurrpos <= dtClick.Rows.Count - 1 Then
                fillcontrols(dtClick.Rows(nCurrpos).Item(0).ToString, dtClick.Rows(nCurrpos).Item(1).ToString)
            End If

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub


    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try

            ' Ignored while adding or editing so a click cannot overwrite unsaved field values.
            If strEditMode = ksEdit Or strEditMode = ksADD Then
                Exit Sub
            End If

            bMasterIsFilter = True
            Dim lstridHoliday As String = ddpHolidayDate.Text.ToString.Trim
            ' Keeps the date shown in the form and pairs it with the clicked row's description.
            fillcontrols(lstridHoliday, grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, ksdescription))
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Handles KeyUp, so it reads the row the key has already moved focus to.
    ''' </summary>
    Private Sub frmHolidaymasters_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwHoliday.KeyUp

        Try

            If strEditMode <> ksEdit And strEditMode <> ksADD Then
                Dim i As Integer
                i = grvwHoliday.FocusedRowHandle
                ' Negative row handles mean no data row is focused.
                If i < 0 Then Exit Sub
                If Not grvwHoliday.GetRowCellValue(i, "institution_code").ToString.Trim = "" Then
                    ' Index 1 passes the row's description as the second argument; indexes 2 and 3
                    ' pass the ksdtFirm_DetailId column.
                    If nHolidayindex = 1 Then
                        fillcontrols(grvwHoliday.GetRowCellValue(i, "institution_code"), grvwHoliday.GetRowCellValue(i, ksdescription))
                    Else
                        fillcontrols(grvwHoliday.GetRowCellValue(i, "institution_code"), grvwHoliday.GetRowCellValue(i, ksdtFirm_DetailId))
                    End If

                    ' Moves the navigator to the same index so later First, Next or Previous steps
                    ' start from here.
                    dnFillDisplay.Position = i
                Else
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub


End Class
