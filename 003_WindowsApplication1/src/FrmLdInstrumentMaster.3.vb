' Maintains instrument master records: it loads firms into a grid and a checked combo, switches
' between add, edit and cancel modes, and saves by sending a positional parameter list to
' ExecuteCommand. strCallMode is the state these routines share. AddInstrumentMaster and
' EditInstrumentMaster set it, and SaveEvent may blank it. SaveInstrumentMaster reads it to choose
' the firm source and the wait caption, and CancelEvent resets it before reloading the display.
' Option Compare Text makes every string comparison in this file case-insensitive, including the
' toolbar-name and reply-prefix checks.
Option Compare Text
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports TORVEDOR.clsLdmasterdetails
Imports TORVEDOR.LDDatabaseHandler
Partial Public Class FrmLdInstrumentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Firm table bound to the firm grid; its sel column marks the firms that SaveInstrumentMaster
    ''' sends outside Add mode.
    ''' </summary>
    Dim dt_Firm As DataTable
    Dim l_Tool As LDToolBar
    Dim tmptblSearchDetails As DataTable
    Dim dtbl_FillDisplay As DataTable
    Dim dt_SearchData As DataTable
    Dim l_ComFunctions As LDcommonFunctions
    ''' <summary>
    ''' Current mode; only an exact match to StrCallModeAdd changes save behaviour, and any other
    ''' value is sent as it stands after the SP code.
    ''' </summary>
    Dim strCallMode As String
    ''' <summary>
    ''' SaveEvent uses the empty check on this to decide whether to save at once; on a No answer it
    ''' is set to the dialog result text.
    ''' </summary>
    Dim stb_InstrumentMasterDetails As String
    Dim ob_RSrcTypemasterDetails As TORVEDOR.clsLdmasterdetails

#Region "Toolbar Events"

    'To Fill Firm Details in check combo Box
    Private Sub FillFirm()
        Dim strstsp As String = ""
        Dim strBkp As String = ""

        Try
            ' Option 1 asks for the firm list for mstrFirmNumber. The same query is run once for
            ' the grid and again for the combo, instead of the combo reusing dt_Firm.
            strstsp = ob_RSrcTypemasterDetails.getALLFirmnumber(mstrFirmNumber, 1, UserName)
            dt_Firm = ObjConfi.Fill(strstsp, mstrConfigPath, mstrUserName, _
                                               mstrPassWord(0), strBkp, UserName)
            grConFirm.DataSource = dt_Firm
            With ChkCmbFirm
                .Properties.DataSource = ObjConfi.Fill(strstsp, mstrConfigPath, mstrUserName, _
                                                       mstrPassWord(0), strBkp, UserName)  'fill the data to the combo box
                ' The combo shows firm_name and keeps firm_nub, so its EditValue holds the firm
                ' numbers that Add-mode saves send.
                .Properties.DisplayMember = "firm_name"
                .Properties.ValueMember = "firm_nub"
            End With
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Add Instruments master"
    Private Sub AddInstrumentMaster()
        Try
            Dim sAccess As String = "Add"
            Dim sMenuName As String = "MnuInstrumentMaster"

            ' Without the Add right nothing happens and no message is shown.
            If AccessRights(sAccess, sMenuName) Then
                strCallMode = CommonFile.StrCallModeAdd
                l_Tool.LD_EnableDisableToolBar(LDBarManger, "Add")

                ' Runs after the toolbar update so Search stays disabled whatever
                ' LD_EnableDisableToolBar set for the Add state.
                For Each item_Sel In LDBarManger.Items()
                    If item_Sel.Name = CommonFile.strSearch Then
                        item_Sel.Enabled = False
                    End If
                Next

                ' The form is cleared and unlocked first, then FillFirm reloads the firm grid and
                ' combo for the new record.
                l_ComFunctions.LD_ClearControls(Me)
                l_ComFunctions.LD_EnableChange(Me, True)
                FillFirm()
                ChkCmbFirm.Focus()
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region
#Region "EditInstrumentMaster"
    Private Sub EditInstrumentMaster()
        Try
            Dim sAccess As String = "Edit"
            Dim sMenuName As String = "MnuInstrumentMaster"

            If AccessRights(sAccess, sMenuName) Then
                ' Unlike Add, edit keeps the displayed record. It unlocks only the firm grid, the
                ' expiry day and the short value, so the instrument type text is sent as shown.
                grVwFirm.OptionsBehavior.Editable = True
                l_Tool.LD_EnableDisableToolBar(LDBarManger, "Edit")

                For Each item_Sel In LDBarManger.Items()
                    If item_Sel.Name = CommonFile.strSearch Then
                        item_Sel.Enabled = False
                    End If
                Next

                CmbInstrumentExpDay.Enabled = True
                CtxtShortValue.Enabled = True
                strCallMode = CommonFile.StrCallModeEdit
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Close Button "
    Private Sub CloseButtonEvent()
        Try
            ' Only Yes saves; No and Cancel both leave this routine without doing anything.
            If XtraMessageBox.Show(CommonFile.strCloseMessage, CommonFile.strWindowMsgCaption, MessageBoxButtons.YesNoCancel) = DialogResult.Yes Then
                SaveInstrumentMaster()
            End If
        Catch ex As Exception
            ManageException(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Save"
    Private Sub SaveEvent()
        Try
            Dim strQuery As String
            Dim sAccess As String = "Edit"
            Dim sMenuName As String = "MnuInstrumentMaster"

            ' Saving checks the Edit right even when the form is in Add mode.
            If AccessRights(sAccess, sMenuName) Then
                ' With no stored details, the save goes ahead at once. Add mode is kept; any other
                ' mode becomes an empty call mode, and SaveInstrumentMaster then shows "Updating"
                ' and sends the firms ticked in the grid, not the combo.
                If stb_InstrumentMasterDetails = "" Then
                    If strCallMode <> CommonFile.StrCallModeAdd Then strCallMode = ""
                    SaveInstrumentMaster()
                    Exit Sub
                End If

                strQuery = ""
                strQuery = ""
                If UserName = "" Then
                    strRandomKey = CStr(Rnd())
                    strQuery = strQuery & "" & strRandomKey
                    Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                    Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                End If

                dt_SearchData = GetDataTable(strQuery, UserName)
                If dt_SearchData.Rows.Count > 0 Then
                    XtraMessageBox.Show("")
                End If

                ' When no rows come back, Yes clears the mode and saves, and Cancel stops.
                If dt_SearchData.Rows.Count = 0 Then
                    Dim strResult As String = CStr(XtraMessageBox.Show("", CommonFile.strWindowMsgCaption, MessageBoxButtons.YesNoCancel))
                    If strResult = vbYes Then
                        strCallMode = ""
                        SaveInstrumentMaster()
                    ElseIf strResult = vbNo Then
                        stb_InstrumentMasterDetails = strResult
                        If XtraMessageBox.Show("", CommonFile.strWindowMsgCaption, MessageBoxButtons.OK) = DialogResult.OK Then
                            grVwFirm.OptionsBehavior.Editable = True
                            grVwFirm.Columns("sel").OptionsColumn.AllowEdit = True
                            ' After No, the grid is rebound to tmptblSearchDetails and its sel
                            ' column is unlocked so firms can be ticked before saving again.
                            grConFirm.DataSource = tmptblSearchDetails
                        Else
                            Exit Sub
                        End If
                    ElseIf strResult = vbCancel Then
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub

    Private Sub SaveInstrumentMaster()
        Dim strReturnParametr As String
        Dim alParaval = New ArrayList
        Dim strFirmNumber As String = ""


        Try
            ' Moves focus past the last row so that a checkbox still being edited is posted before
            ' the sel values are read.
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount
            For intGridCount As Integer = 0 To grVwFirm.RowCount - 1
                ' Ticked firms are joined with a trailing separator. For example, firms 10 and 12
                ' ticked give "10;12;", and with none ticked the value stays "".
                If (grVwFirm.GetRowCellValue(intGridCount, "sel") = 1) Then
                    strFirmNumber = strFirmNumber & grVwFirm.GetRowCellValue(intGridCount, "firm_nub").ToString() & ";"
                End If
            Next

            If strCallMode = CommonFile.StrCallModeAdd Then
                WaitForm.Instance("Saving", Me) = True
            Else
                WaitForm.Instance("Updating", Me) = True
            End If

            ' Parameters are positional: module name, firms, instrument type, expiry day, short
            ' value, then the SP code with the mode. Reordering them changes what ExecuteCommand
            ' receives.
            With alParaval
                .Add(CommonFile.Ld_ParaModName)
                If strCallMode = CommonFile.StrCallModeAdd Then
                    ' Add mode takes firms from the checked combo instead of the grid. The combo's
                    ' separator is swapped for ";" and a final ";" is added, so the list has the
                    ' same shape as strFirmNumber. With nothing checked, EditValue is Nothing and
                    ' the list stays empty, as strFirmNumber does.
                    .Add(CommonFile.Ld_ParaOption & If(ChkCmbFirm.EditValue Is Nothing, "", ChkCmbFirm.EditValue.ToString.Replace(CommonFile.Ld_ParaModName, ";") & ";"))
                Else
                    .Add(CommonFile.Ld_ParaOption & strFirmNumber)
                End If

                .Add(CommonFile.Ld_ParaOption & cTxtInstrumentType.Text)
                .Add(CommonFile.Ld_ParaOption & "LBL_InstrumentExpDay" + CommonFile.Ld_ParaModName + "" & CmbInstrumentExpDay.Text)
                .Add(CommonFile.Ld_ParaOption & "Shor_val" + CommonFile.Ld_ParaModName + "" & CtxtShortValue.Text)
                .Add(CommonFile.Ld_ParaOption & CommonFile.Ld_ParaSpCode & strCallMode)
            End With


            ' The wait form is hidden before the command runs, so it is not shown while
            ' ExecuteCommand works.
            WaitForm.Instance(CommonFile.StrCallModeFillGrid, Nothing) = False

            strReturnParametr = CStr(ExecuteCommand(strInstrumentMaster, alParaval, mstrConfigPath, mstrUserName, mstrPassWord(0), 1))

            ' The first two reply characters are compared with Ld_ParaModName, and the text from
            ' index 3 onward is shown either way. Only a match resets the form through
            ' CancelEvent. A reply shorter than three characters makes Substring throw, and that
            ' is handled by the Catch.
            If Not strReturnParametr.Substring(0, 2) = CommonFile.Ld_ParaModName Then
                XtraMessageBox.Show(strReturnParametr.Substring(3), CommonFile.strWindowMsgCaption)
            Else
                XtraMessageBox.Show(strReturnParametr.Substring(3), CommonFile.strWindowMsgCaption)
                CancelEvent()
            End If

        Catch ex As Exception
            ManageException(ex, Me)
        End Try

    End Sub

#End Region
#Region "cancelEvent"
    Private Sub CancelEvent()
        Try
            ' Resets the mode, relocks the controls, restores the Cancel toolbar, then reloads the
            ' display table and grid and shows the first record's entrytwokey. An empty display
            ' table throws at Rows(0), so the firm grid's Editable flag is left as it was.
            strCallMode = CommonFile.StrCallModeCancel
            dnFillDisplay.Enabled = True
            l_ComFunctions.LD_EnableChange(Me, False)
            l_Tool.LD_EnableDisableToolBar(LDBarManger, "Cancel")
            FillDisplay()
            Fillgrid()
            Call DisplayData(CStr(dtbl_FillDisplay.Rows(0)("entrytwokey")), Nothing)
            FillGridDetails(CStr(dtbl_FillDisplay.Rows(0)("entrytwokey")), Nothing)
            grVwFirm.OptionsBehavior.Editable = False
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Cleargrid"
    Private Sub Cleargrid()
        Try
            ' Clears the instrument details grid through the shared clearData helper, with the
            ' form passed as owner.
            clearData(grVwInstrumentDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            ManageException(ex, Me)
        Finally
        End Try
    End Sub

#End Region


#Region "Display Grids"
    'To Display the data in the Instrument Master

    Private Sub Fillgrid()
        Try
            Dim strReturnParam As String = ""
            Dim strBkp As String = ""
            Dim tempCmdTable As DataTable = New DataTable
            ' Option 2 with both filters empty requests the instrument list for mstrFirmNumber,
            ' and the result replaces the details grid's data source.
            strReturnParam = ob_RSrcTypemasterDetails.getLdInstrumentMaster(mstrFirmNumber, 2, "", "", UserName)
            tempCmdTable = ObjConfi.Fill(strReturnParam, mstrConfigPath, mstrUserName, _
                                               mstrPassWord(0), strBkp, UserName)
            grConInstrumentDetails.DataSource = tempCmdTable

        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub


#End Region
End Class
