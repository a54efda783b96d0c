' Saves a back-office terminal record and runs client look-ups for it, with the shared form mode
' steering both. StartProcess reads the ticked firms from the firm grid and the form fields, turns
' them into column assignments, and sends them to LDLib.Insert_Update for table CMTRMH. When the
' save succeeds it locks the form, refreshes the toolbar and display, reloads the terminal,
' reopens it through LD_Edit and switches to "View". SearchProcess builds a firm-number filter for
' a client query, shows it in frmCommonSearch, and copies the chosen code and name into the
' jobbing, delivery or pro client fields.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.clsGeneral
Imports CCMService.Common
Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim moMasterDetailQueries As TORVEDOR.clsLdmasterdetails
    Dim moTerminalToolBar As LDToolBar
    Dim moLdFunctions As LDcommonFunctions
    ''' <summary>
    ''' Row 0 holds the RowId that StartProcess uses to reopen a record after an Add.
    ''' </summary>
    Dim cc8f086a0f907749f3b2bae10b6ce390b As DataTable
    ''' <summary>
    ''' Holds "Add", "Edit" or "View"; it chooses where firm numbers come from in both StartProcess
    ''' and SearchProcess.
    ''' </summary>
    Dim mcFormMode As String
    ''' <summary>
    ''' Rows line up by index with the firm grid rows, because StartProcess reads both with the same
    ''' index.
    ''' </summary>
    Dim mdtFirmNumbers As DataTable
    ''' <summary>
    ''' Comma-separated firm numbers used by SearchProcess outside Edit mode.
    ''' </summary>
    Dim mcFirmNumbers As String

    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()

    Private Sub StartProcess()
        Try
            Dim LsFirm As String = ""
            ' Moves focus to handle RowCount, one past the last data row, before the check values
            ' are read.
            GrVwFirmNumber.FocusedRowHandle = GrVwFirmNumber.RowCount
            For Li_Status As Integer = 0 To GrVwFirmNumber.RowCount - 1
                ' Ticked rows build a list with a trailing comma, so ticking firms 1 and 3 gives
                ' "1,3,".
                If GrVwFirmNumber.GetRowCellValue(Li_Status, "cBoolBACKOFFICE") = 1 Then
                    LsFirm &= mdtFirmNumbers.Rows(Li_Status)("INUM").ToString & ","
                End If
            Next
            If mcFormMode = "Edit" Then
                LDSplash.Setstatus = True
            Else
                LDSplash.Setstatus = True
            End If
            Dim msg As String = ""
            Dim addList As ArrayList = New ArrayList
            addList.Add("CMTRMH_ACM_TERM_ID")
            addList.Add("MODE = " + mcFormMode)
            If mcFormMode = "Edit" Then
                ' In Edit mode the firms come from the combo instead, with ", " collapsed to ","
                ' and a trailing comma added to match the grid-built form.
                addList.Add("CMTRMH_INUM = '" + CmbFirmNumber.EditValue.ToString.Replace(", ", ",") + ",")
            Else
                addList.Add("CMTRMH_INUM = '" + LsFirm)
            End If
            addList.Add("CMTRMH_EXCHANGE_CODE = '" + leexchangeCode.Text.Trim)
            addList.Add("CMTRMH_ACM_TERM_EXT_ID = '" + cTxtTerminalNo.Text.Trim)
            addList.Add("CMTRMH_INTERNAL_TERMINAL = " & IIf(ChkInternalTerminal.EditValue = True, "'Y'", "'N'"))
            ' An empty include/exclude code stores flag N with a null code; any text stores flag Y
            ' with that code.
            If cTxtIncludeExcludeCode.Text = "" Then
                addList.Add("CMTRMH_INC_EXC_FLAG = 'N'")
                addList.Add("CMTRMH_INC_EXC_CODE = null")
            Else
                addList.Add("CMTRMH_INC_EXC_FLAG = 'Y'")
                addList.Add("CMTRMH_INC_EXC_CODE = '" + cTxtIncludeExcludeCode.Text.Trim)
            End If
            ' Empty client fields are written as null rather than as an empty value.
            If cTxtJobbingClient.Text = "" Then
                addList.Add("CMTRMH_JOBBING_CLIENT = null")
            Else
                addList.Add("CMTRMH_JOBBING_CLIENT = '" + cTxtJobbingClient.Text.Trim)
            End If
            addList.Add("CMTRMH_CHAR_IN_CODE = '" + cTxtdelCharInCode.Text.Trim)
            addList.Add("CMTRMH_CHAR_APPR_IN_CODE='" + CmbcharAppearanceIncode.Text.Trim)
            addList.Add("CMTRMH_DELIVERY_CLIENT = '" + cTxtDeliveryCode.Text.ToString.Trim)
            addList.Add("CMTRMH_LEDGER_ENTRY = 'NA'")
            addList.Add("CMTRMH_LEDGER_PROD_CAT_CODE = '" + LeProductCategory.EditValue.ToString)
            addList.Add("CMTRMH_STKLEFT_CHAR_NO_IN_CODE = '" + SPLeftChar.Text.Trim)
            addList.Add("CMTRMH_STKRIGHT_CHAR_NO_IN_CODE = '" + SpRightChar.Text.Trim)
            If cTxtProClient.Text = "" Then
                addList.Add("CMTRMH_PRO_CLIENT = null")
            Else
                addList.Add("CMTRMH_PRO_CLIENT = '" + cTxtProClient.Text.Trim)
            End If
            WaitForm.Instance.splashScreenManager1.Properties.FadeOut = False
            msg = LDLib.Insert_Update("CMTRMH", addList, LoginUser, LoginMachine, LoginCompanies(0), 1L)
            ' The reply starts with a two-letter status and its text starts at index 3, so
            ' "NO-Saved" shows "Saved"; any other prefix shows the message and stops here with the
            ' form still editable.
            If msg.Substring(0, 2) <> "NO" Then
                XtraMessageBox.Show(msg.Substring(3), "Back Office Terminal", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Only a "NO" reply reaches this point, which then locks the form and reloads the
            ' data.
            Dim dr As DialogResult = XtraMessageBox.Show(msg.Substring(3), "Back Office Terminal", MessageBoxButtons.OK)
            DnFillDisplay1.Enabled = True
            moLdFunctions.LD_EnableChange(Me, False)
            moTerminalToolBar.LD_EnableDisableToolBar(LDBarManager, "Terminal")
            FillDisplay()
            inidata()
            Call LoadTerminalDetails(cTxtTerminalNo.Text, Nothing)
            ' A new record is reopened by the RowId in the first row of that table; an edited one
            ' is reopened by its terminal number.
            If mcFormMode = "Add" Then
                Call LD_Edit(cc8f086a0f907749f3b2bae10b6ce390b.Rows(0).Item("RowId"))
            Else
                Call LD_Edit(cTxtTerminalNo.Text)
            End If
            ' The form returns to View mode only after a successful save, so a failed save keeps
            ' the current mode.
            mcFormMode = "View"
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
    Private Sub SearchProcess(ByVal cSearchName As String)
        Try
            Dim stean As String = ""
            Dim add As Integer = 0
            stean = CmbFirmNumber.EditValue
            Dim Searchform As New frmCommonSearch
            SearchFilter = ""
            Dim strtp As String = ""
            Dim strTmpInum As String = ""
            If add > 1 Then
                If mcFormMode = "Edit" Then
                    strTmpInum = String.Format("  AND NOM_INUM IN ({0})", stean.Substring(0, stean.Length - 1).Replace(",", "','"))
                Else
                    strTmpInum = String.Format("  AND NOM_INUM IN ({0})", mcFirmNumbers.Substring(0, mcFirmNumbers.Length - 1).Replace(",", "','"))
                End If
                strtp = moMasterDetailQueries.getLDDirectclientmaster(cGetType, 5, "", strTmpInum, SqlEncryption)
            Else
                If mcFormMode = "Edit" Then
                    ' Commas are stripped here, so a firm value of "5," becomes the filter
                    ' NOM_INUM IN (5).
                    strTmpInum = String.Format("  AND NOM_INUM IN ({0})", Replace(stean, ",", ""))
                Else
                    strTmpInum = String.Format("  AND NOM_INUM IN ({0})", Replace(mcFirmNumbers, ",", ""))
                End If
                strtp = moMasterDetailQueries.getLDDirectclientmaster(cGetType, 5, "", strTmpInum, SqlEncryption)
            End If
            Dim t1(), tp() As String
            ' When the flag reads "False", the query text is decrypted and only the part before
            ' the first "__" is kept.
            If SqlEncryption = "False" Then
                strtp = CommonCryptoEngine.DecryptSql(strtp, "<sql-decrypt-key>")
                t1 = Split(strtp, "__")
                strtp = t1(0)
            End If

            With Searchform
                .pcSearchFormCap = "Customer Search"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = strtp
                .SearchFiledsList = "Code..Name..Exchange"
                Dim ds As DialogResult = .ShowDialog()
            End With
            ' The chosen row comes back as fields joined by "^", with the code at index 0 and the
            ' name at index 1.
            tp = Split(Searchform.pcSearchRetString, "^")
            ' An empty return string leaves every client field unchanged.
            If Searchform.pcSearchRetString <> "" Then
                If cSearchName = "Jobbing" Then
                    cTxtJobbingClient.Text = tp(0)
                    cTxtJobbingClientName.Text = tp(1)
                ElseIf cSearchName = "Dclient" Then
                    cTxtDeliveryCode.Text = tp(0)
                    cTxtDeliveryClientName.Text = tp(1)
                ElseIf cSearchName = "ProClient" Then
                    cTxtProClient.Text = tp(0)
                    cTxtProClientName.Text = tp(1)
                End If
            End If
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
#Region "Menu Details"

    ''' <summary>
    ''' Exposes the main-menu button tied to this form through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMain.mnuLdBackOfficeTerminal
        End Get
    End Property

#End Region

End Class
