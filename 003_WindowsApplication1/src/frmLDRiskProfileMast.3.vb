' Maintains risk profile master records, each holding a firm number, a risk code and six numeric
' scores, through a navigator-bound data table and a toolbar. On load the table is filled from the
' query that objLdmasterdetails returns, the firm combo is populated and the current row is
' displayed read-only. Saving packs the fields into "Name=value" strings for
' saveLdRiskProfileMasterDetails, then LD_ClearAndLoadGrid resets the form, reloads and restores
' the position. m_pcMode gates validation and keyboard navigation, and m_pcOldKey picks the record
' shown after a reload. Option Compare Text makes string comparisons such as the menu caption
' checks case-insensitive.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports TORVEDOR
Imports CCMService.Entity
Partial Public Class frmLDRiskProfileMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private GoToolBar As LDToolBar
    Private Goconnection As LDconnection
    Private Godatatable As DataTable
    Private Gocommonfunctions As LDcommonFunctions
    ''' <summary>
    ''' Holds MODE_NEW, MODE_MODIFY or the empty string that LD_ClearAndLoadGrid sets, which means
    ''' browsing.
    ''' </summary>
    Private m_pcMode As String
    ''' <summary>
    ''' Risk code to redisplay after a reload; when empty, the row at the navigator position is
    ''' shown instead.
    ''' </summary>
    Private m_pcOldKey As String
    ''' <summary>
    ''' Navigator position captured before the table is rebound, so it can be put back afterwards.
    ''' </summary>
    Private m_pnPosition As Integer
    Private objLdmasterdetails As TORVEDOR.clsLdmasterdetails

#Region "Form Events"
    ''' <summary>
    ''' KeyPreview is set in Load, so this runs before the focused control sees the key. Escape only
    ''' prompts while editing, and P and N move the navigator only when not editing, so typing those
    ''' letters into a field during an edit does not change records.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
#Disable Warning BC42016
                If m_pcMode = MODE_NEW Or m_pcMode = MODE_MODIFY Then
                    If XtraMessageBox.Show(MSG_CANCEL_EDIT, APPNAME & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        LD_ClearAndLoadGrid()
                    End If
                End If
            End If

            If m_pcMode <> MODE_NEW And m_pcMode <> MODE_MODIFY Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
#Enable Warning BC42016
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' LD_FillDisplay must run before the first LD_DisplayData, because the display reads
    ''' Godatatable columns 0 and 1 at the navigator position as its key pair.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Top = 0 : Left = 0
        Dim colToolBarButtons As New ArrayList
        Dim colRemoveButtons As New ArrayList
        KeyPreview = True
        Try
            With colToolBarButtons
                .Add(ButtonConstants.TBB_NEW)
                .Add(ButtonConstants.TBB_SAVE)
                .Add(ButtonConstants.TBB_CANCEL)
                .Add(ButtonConstants.TBB_MODIFY)
                .Add(ButtonConstants.TBB_DELETE)
                .Add(ButtonConstants.TBB_PRINT)
                .Add(ButtonConstants.TBB_EXIT)
                .Add(ButtonConstants.TBB_SEARCH)
                .Add(ButtonConstants.TBB_Excel)
            End With
            GoToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, colToolBarButtons)

            LD_FillDisplay()
            FillFirmnumber()

            LD_SetDataTableForMenuRight()

            ' An empty table would make Rows(Position) throw, so nothing is displayed.
            If Godatatable.Rows.Count > 0 Then
                LD_DisplayData(Godatatable.Rows(dnFillDisplay.Position).Item(0).ToString, Godatatable.Rows(dnFillDisplay.Position).Item(1).ToString)
            End If
            Gocommonfunctions.LD_EnableChange(Me, False)
            ' Every bar item except the one captioned CLOSE_MENU_NAME starts a new group, so the
            ' close item sits in the preceding group.
            For Each oItem In brMainMenu.Items
                If oItem.Caption = CLOSE_MENU_NAME Then
                    oItem.ItemLinks(0).BeginGroup = False
                Else
                    oItem.ItemLinks(0).BeginGroup = True
                End If
            Next
            Gocommonfunctions.LD_DisableCloseButton(Handle)
            WaitForm.Instance.LableVisibility = Nothing
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Private subrotines"
    ''' <summary>
    ''' Required-field checks run only in new mode, so a modify skips them. Answering No leaves the
    ''' edits in place, while Cancel discards them through LD_ClearAndLoadGrid.
    ''' </summary>
    Private Sub cmdSave_Click() Handles Me.MenuSaveClick
        Try
            If m_pcMode = MODE_NEW Then
                If ccboFirmnumber.Text = String.Empty Then
                    Dim time As DialogResult = XtraMessageBox.Show(MSG_ENTER_REQ_FIELD, APPNAME & Me.Text, MessageBoxButtons.OK)
                    Me.ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If ctxtRiskCode.Text.ToString.Trim = "" Then
                    Dim time As DialogResult = XtraMessageBox.Show(MSG_ENTER_RISKCODE, APPNAME & Me.Text, MessageBoxButtons.OK)
                    Me.ctxtRiskCode.Focus()
                    Exit Sub
                End If
            End If

            Dim response As String = XtraMessageBox.Show(MSG_PROCEED_SAVE, APPNAME & Me.Text, MessageBoxButtons.YesNoCancel)
            Select Case response
                Case vbYes
                    LD_SaveData()
                Case vbNo
                    Exit Sub
                Case vbCancel
                    LD_ClearAndLoadGrid()
            End Select
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub LD_SaveData()
        Try
            If m_pcMode = MODE_NEW Then
                WaitForm.Instance.LableVisibility = True
            Else
                WaitForm.Instance.LableVisibility = True
            End If

            ' The first element is ACTIONDLL and the rest are "Name=value" pairs. Scores pass
            ' through Val, so "12abc" is sent as 12 and empty text as 0. The AF level I, II and
            ' III boxes feed Afleveltwo, Aflevelthree and Aflevelfour.
            Dim Dcolfields As New ArrayList
            With Dcolfields
                .Add(ACTIONDLL)
                .Add("Firmnumber=" & ccboFirmnumber.Text.ToString.Trim)
                ' Firmcode is the first four characters of gostrFirmnumber, for example "ABCD01"
                ' gives "ABCD".
                .Add("Firmcode=" & Mid(gostrFirmnumber, 1, 4))
                .Add("Riskcode=" & ctxtRiskCode.Text.ToString.Trim)
                .Add("Bflevelone=" & CStr(Val(ctxtBFLevelI.Text.ToString.Trim)))
                .Add("Bfleveltwo=" & CStr(Val(ctxtBFLevelII.Text.ToString.Trim)))
                .Add("Bflevelthree=" & CStr(Val(ctxtBFLevelIII.Text.ToString.Trim)))
                .Add("Afleveltwo=" & CStr(Val(ctxtAFLevelI.Text.ToString.Trim)))
                .Add("Aflevelthree=" & CStr(Val(ctxtAFLevelII.Text.ToString.Trim)))
                .Add("Aflevelfour=" & CStr(Val(ctxtAFLevelIII.Text.ToString.Trim)))
                .Add("Mode=" & m_pcMode)
            End With
            WaitForm.Instance.LableVisibility = False

            Dim lcStr As String = objLdmasterdetails.saveLdRiskProfileMasterDetails(Dcolfields.ToArray(), gFinYear, gstrFirmnumber, gstrUsername)

            ' The first two characters of the result mark success. On failure the message shown
            ' starts at index 7, and on success at index 2.
            If lcStr.Substring(0, 2) <> MSG_SUCCESSFULL_YES_NO_SYMBOL Then
                Dim time As DialogResult = XtraMessageBox.Show(lcStr.Substring(7), APPNAME & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim time1 As DialogResult = XtraMessageBox.Show(lcStr.Substring(2), APPNAME & Me.Text, MessageBoxButtons.OK)
            ' After a modify the edited risk code is kept so the reload returns to that record.
            ' After a new record the key is cleared and the restored navigator row is shown.
            m_pcOldKey = ""
            If m_pcMode <> MODE_NEW Then
                m_pcOldKey = ctxtRiskCode.Text.ToString.Trim
            End If
            LD_ClearAndLoadGrid()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Resets to browse mode by clearing and disabling the controls, enabling every menu item
    ''' except the close item, and reloading the table. Then the saved position is reapplied to both
    ''' the navigator and the grid.
    ''' </summary>
    Private Sub LD_ClearAndLoadGrid()
        Try
            m_pcMode = ""
            Gocommonfunctions.LD_ClearControls(Me)
            Gocommonfunctions.LD_EnableChange(Me, False)
            For Each oItem In brMainMenu.Items
                If oItem.Caption = CLOSE_MENU_NAME Then
                    oItem.Enabled = False
                Else
                    oItem.Enabled = True
                End If
            Next
            ' Captured before LD_FillDisplay replaces the navigator's data source.
            m_pnPosition = dnFillDisplay.Position


            LD_FillDisplay()
            LD_SetDataTableForMenuRight()


            dnFillDisplay.Position = m_pnPosition
            dnFillDisplay.Enabled = True
            grvwRiskProfileDetails.FocusedRowHandle = m_pnPosition
            ' With no kept key the row at the restored position is shown, guarded against an empty
            ' table. Otherwise the kept risk code is paired with FIRMCODE from the focused row of
            ' grvwFirmDetail.
            If m_pcOldKey = "" Then
                If Godatatable.Rows.Count > 0 Then
                    LD_DisplayData(Godatatable.Rows(dnFillDisplay.Position).Item(0).ToString, Godatatable.Rows(dnFillDisplay.Position).Item(1).ToString)
                End If
            Else
                LD_DisplayData(m_pcOldKey, CStr(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FIRMCODE")))
            End If
            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Reuses the navigator's query as the search SQL. The chosen row comes back tab-separated,
    ''' with risk code and firm code as the first two fields, and the navigator then moves to
    ''' pnNetPosition.
    ''' </summary>
    Private Sub cmdSearch_Click() Handles Me.MenuSearchClick
        Try
            Dim oCommonSearchForm As New frmCommonSearch
            Dim pcStrSql As String = ""
            pcStrSql = objLdmasterdetails.getLDRiskprofileMaster(Gfinyear, 1, "", "", gDBType)
            If gDBType = "ORACLE" Then
                ' For Oracle the query text is decrypted with the "RISKNAME" argument, and only
                ' the part before the first "riskname" is kept as the search SQL.
                pcStrSql = CCMService.Common.CommonCryptoEngine.DecryptSql(pcStrSql, "RISKNAME")
                Dim lcstr_Split() As String = Split(pcStrSql, "riskname")

                pcStrSql = lcstr_Split(0)

            End If

            gstrSecondSearchCondition = ""

#Disable Warning BC42016
            With oCommonSearchForm
                .pcSearchFormCap = SEARCH_CAP + Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcStrSql
                .SearchFiledsList = "Firm,Riskcode,Riskname,BFLEVELONE~Bf Risk Score-1,BFLEVELTWO~Bf Risk Score-2,BFLEVELTHREE~Bf Risk Score-3,AFLEVELTWO~Af Risk Score-1,AFLEVELTHREE~Af Risk Score-2,AFLEVELFOUR~Af Risk Score-3"
                ' Column names here must match the columns the search query returns, since the
                ' grid is built from them.
                .GridColumnNames = "FIRMNUMBER=WD.none,FIRMCODE=WD.none,RISKCODE=Risk Code.Bfleveltwo~c~c~100,RISKNAME=Risk Name.Bflevelthree~l~~170,BFLEVELONE=BfRisk Score-1.Firmcode~l~~0,BFLEVELTWO=Bf Risk Score-2.Riskcode~l~~60,BFLEVELTHREE=Bf Risk Score-3.Riskname~l~~0,AFLEVELTWO=AfRisk Score-1.Bflevelone~l~~65,AFLEVELTHREE=Af Risk Score-2.Bfleveltwo~l~~65,AFLEVELFOUR=Af Risk Score-3.Bflevelthree~l~~65"
            End With
#Enable Warning BC42016
            oCommonSearchForm.grvwSearch.OptionsView.ShowAutoFilterRow = True
            Dim time As DialogResult = oCommonSearchForm.ShowDialog(Me)

            If oCommonSearchForm.pcSearchRetString <> "" Then
                Dim lstr_Split() As String = Split(oCommonSearchForm.pcSearchRetString, Constants.vbTab)
                LD_DisplayData(lstr_Split(0).Trim, lstr_Split(1).Trim)
                dnFillDisplay.Position = oCommonSearchForm.pnNetPosition
            End If
            ' Forms shown with ShowDialog are not disposed when they close, so the search form is
            ' released explicitly.
            oCommonSearchForm.Dispose()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Godatatable is replaced on every call and bound through its DefaultView. Elsewhere navigator
    ''' positions index Godatatable.Rows directly, which relies on the view keeping the table's row
    ''' order.
    ''' </summary>
    Private Sub LD_FillDisplay()
        Try
            Dim lcstrSql As String = ""
            Dim lcstr As String = ""


            lcstr = objLdmasterdetails.getLDRiskprofileMaster(Gfinyear, 1, "", "", gDBType)

            Godatatable = FillDatatable(lcstr, gDBType)
            dnFillDisplay.DataSource = Godatatable.DefaultView
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Items are cleared first so repeated calls do not duplicate entries. A null FIRMNUMBER is
    ''' added as an empty string.
    ''' </summary>
    Public Sub FillFirmnumber()
        Try
            ccboFirmnumber.Properties.Items.Clear()
            Dim loDataReader As OracleDataReader
            Dim pcErrStr As String = ""
            Dim lcstr_ddlSql As String = ""

            lcstr_ddlSql = ""
            lcstr_ddlSql = objLdmasterdetails.getALLFirmnumber(Gfinyear, 5, gDBType)
            loDataReader = Goconnection.LD_DataReader(lcstr_ddlSql, gblnDebug, gstrDBUser, gstrConnections(0), pcErrStr, Nothing, gDBType)
            ' An empty result leaves the combo with no items and its font unchanged.
            If loDataReader.HasRows = False Then
                loDataReader.Close()
                Exit Sub
            End If
            With loDataReader
                While .Read
                    Dim itm = ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(loDataReader.Item("FIRMNUMBER")), "", loDataReader.Item("FIRMNUMBER")))
                End While
            End With
            loDataReader.Close()
            ccboFirmnumber.Properties.Appearance.Font = New Font("Arial Unicode MS", 7.8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

#End Region

End Class
