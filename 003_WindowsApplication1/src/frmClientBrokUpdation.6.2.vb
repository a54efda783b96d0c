' Runs a client brokerage update form. It fills an account-type lookup, steps through client rows
' held in moDataTable, opens a client search filtered by the chosen account type, and loads
' brokerage-code lookups from remote tables for the selected firm. Choosing a firm locks the firm
' selector and enables Refresh, which unlocks it and reloads the grids through ShowLDGridData;
' SetRepoGridLookupEdit reads that same firm value. The transmit button sends mcUact and
' mncomclnumber to a stored procedure and is disabled after a success reply. Option Compare Text
' makes the string comparisons here case-insensitive, so "CYTEVO" or "ChangeAcType" still match.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    Private Sub leAccountType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcType.HandleCreated
        Dim lcquery As String = ""
        Dim lcErrStr As String = ""
        Try
            ' The list is filled only the first time the handle is created; if the handle is
            ' recreated, the existing rows and columns are kept, so no duplicate columns are
            ' added.
            If leAcType.Properties.DataSource Is Nothing Then
                lcquery = lcquery & "SELECT NACCOUNTTYPE,CACCOUNTDESC FROM TBLACCOUNTTYPE "
                leAcType.Properties.DataSource = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrStr).DefaultView
                With leAcType.Properties
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The description column is what the user sees and types against, and the
                    ' numeric code becomes EditValue. ctxtClientCode_KeyDown later matches that
                    ' EditValue against 3, 5, 6 and 7.
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", 20, "Ac Desc"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", 10, "Ac Code"))
                    .DisplayMember = "CACCOUNTDESC"
                    .ValueMember = "NACCOUNTTYPE"
                    .Columns("NACCOUNTTYPE").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnCurrentIndex As Integer
        Try
            ' The navigator's own position is the starting point, and only the four named button
            ' types move it. Any other button keeps the current index, so the current client is
            ' cleared and loaded again.
            lnCurrentIndex = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnCurrentIndex = 0
                Case "Last"
                    lnCurrentIndex = moDataTable.Rows.Count - 1
                Case "Next"
                    lnCurrentIndex = lnCurrentIndex + 1
                Case "Prev"
                    lnCurrentIndex = lnCurrentIndex - 1
            End Select

            ' The index is range-checked before use. For example, with 5 rows at position 4, Next
            ' gives 5, fails the check, and the form is left as it was. An empty table fails every
            ' case, because Count - 1 is -1.
            If ((lnCurrentIndex >= 0) And (lnCurrentIndex <= moDataTable.Rows.Count - 1)) Then
                ' Controls are cleared before the new client loads so that values from the
                ' previous client do not remain in fields the new record leaves empty. The first
                ' column of the row is taken as the client key.
                moLdcommFunc.LD_ClearControls(Me)
                showClientDetails(moDataTable.Rows(lnCurrentIndex).Item(0).ToString)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmClientBrokUpdation_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' When the form is maximized, the logo and motto controls on frmMenu are pushed behind
            ' the other controls.
            If (Me.WindowState = FormWindowState.Maximized) Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf (Me.WindowState = FormWindowState.Minimized) Or (Me.WindowState = FormWindowState.Normal) Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub leAcType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientName.KeyDown, ctxtclientcode.KeyDown, leAcType.KeyDown
        Dim lcCtrlName As Object
        Try
            If e.KeyCode = Keys.F1 Then
                ' sender is late-bound here. Its Name decides which help topic opens, and a
                ' control not named below gets no help on F1.
                lcCtrlName = sender.name
                If lcCtrlName = "leAcType" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2602")
                ElseIf lcCtrlName = "ctxtclientcode" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2603")
                ElseIf lcCtrlName = "ctxtClientName" Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2604")
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtClientCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtclientcode.KeyDown
        Dim lofrmcomm As frmCommonSearch = Nothing
        Dim lcQuery As String
        Dim larrResult() As String
        Try
            ' With an empty mcUact the handler does nothing, so neither the search nor the space
            ' suppression below applies.
            If (mcUact = "") Then Exit Sub

            ' In "changeactype" mode, any key pressed in the client code box opens the search
            ' dialog, not only a particular key. This handler runs together with leAcType_KeyDown
            ' for the same control.
            If (gcClmastOption = "changeactype") Then
                lofrmcomm = New frmCommonSearch
                lcQuery = ""
                lcQuery = lcQuery & "SELECT  TBLCLMAST.CClientcode as ""Client Code"",CCLIENTNAME AS ""Client Name"", "
                ' The DECODE calls turn status letters and account-type numbers into readable
                ' labels. Any value not listed falls through to the last label, so status T
                ' appears as TRANSMITTED.
                lcQuery = lcQuery & "DECODE(TBLCLMAST.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
                lcQuery = lcQuery & "AS ""Client Status"", DECODE(TBLCLMAST.NACCOUNTTYPE, 1, 'TRADING CLIENT', 2, 'CDSL CLIENT', "
                lcQuery = lcQuery & "3, 'CDSL AND TRADING CLIENT',4, 'NSDL CLIENT',5, 'NSDL AND TRADING CLIENT',6, 'CDSL AND NSDL CLIENT', 'TRADING,CDSL,NSDL CLIENT') "
                lcQuery = lcQuery & "AS ""A/C Descri."","
                lcQuery = lcQuery & "TBLCLMAST.ncommonclientnumber as ""ZENSATRO NUM"" "
                lcQuery = lcQuery & "FROM TBLCLMAST WHERE CCLIENTSTATUS IN ('A','T')"
                ' The filter lists the existing types allowed for the chosen target type. For
                ' example, target 3 (CDSL and trading) limits the list to clients now of type 1 or
                ' 2. If EditValue is none of 3, 5, 6 or 7, no type filter is added.
                Select Case leAcType.EditValue
                    Case 3
                        lcQuery = lcQuery & " and tblclmast.NACCOUNTTYPE in (1,2)"
                    Case 5
                        lcQuery = lcQuery & " and tblclmast.NACCOUNTTYPE in (1,4)"
                    Case 6
                        lcQuery = lcQuery & " and tblclmast.NACCOUNTTYPE in (2,4)"
                    Case 7
                        lcQuery = lcQuery & " and tblclmast.NACCOUNTTYPE in (1,2,3,4,5,6)"
                End Select
                With lofrmcomm
                    pHelpon = ""
                    .pcSearchFormCap = "Find : Client List"
                    .StartPosition = FormStartPosition.CenterParent
                    ' The search field list pairs a display caption with its column, joined by
                    ' ChrW(167).
                    .SearchFiledsList = "Client Code" & ChrW(167) & "tblclmast.cclientcode"
                    .SearchSQL = lcQuery
                    .OrderBy = " Order by tblclmast.cclientcode "
                    .ShowDialog()
                    ' If the user closes the dialog without a choice, the handler exits, but the
                    ' Finally block still disposes the dialog.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The return string holds fields separated by "¥", and the first field is the
                    ' client code taken from the chosen row.
                    larrResult = Split(lofrmcomm.pcSearchRetString, "¥")
                    ctxtclientcode.Text = larrResult(0).ToString.Trim()
                End With
            Else
                ' In other modes only the space key is swallowed, so spaces cannot be typed into
                ' the client code. All other keys pass through.
                If e.KeyCode = Keys.Space Then
                    e.SuppressKeyPress = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally
            If lofrmcomm IsNot Nothing Then lofrmcomm.Dispose()
        End Try
    End Sub

    Private Sub leFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leFirm.Validating
        ' Once a firm is chosen, the selector is locked and Refresh is enabled. A blank firm
        ' leaves both unchanged.
        If (leFirm.Text.Trim <> "") Then
            leFirm.Enabled = False
            BtnRefresh.Enabled = True
        End If
    End Sub

    Private Sub btnTransmitInLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmitInLD.Click
        Dim leResult As String
        Dim laProcParam As ArrayList
        Try
            laProcParam = New ArrayList
            With laProcParam
                .Add("Oresult" & ChrW(165) & "O" & ChrW(165) & "C" & ChrW(165))
                .Add("icUact" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & mcUact)
                .Add("incommonclientnumber" & ChrW(165) & "I" & ChrW(165) & "N" & ChrW(165) & mncomclnumber)
            End With
            WaitForm.Instance("Loading...", Nothing) = False
            leResult = LD_ExecProcedure("ZENSATRO.PK_MODIFICATIONMASTER.sp_updateBrokDetailsinLD", laProcParam, gcUserId, gcUserPass, gcDataString(0)(0), 1)
            ' The first two characters of the reply are a status code, and only "99" counts as
            ' success. Both paths show the rest of the reply, so "99Updated" displays "Updated". A
            ' reply shorter than two characters throws and goes to CatchOperations.
            If leResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(leResult.Substring(2), "Save", MessageBoxButtons.OK)
                Exit Sub
            End If
            XtraMessageBox.Show(leResult.Substring(2), "Save", MessageBoxButtons.OK)
            ' The button is disabled only after a "99" reply, so a failed transmit can be tried
            ' again.
            btnTransmitInLD.Enabled = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        Try

            ' Re-enabling the firm selector lets the user pick another firm; choosing one locks it
            ' again through leFirm_Validating.
            leFirm.Enabled = True

            ' CInt throws if mccommclinumber is not numeric, and the exception goes to
            ' CatchOperations without the grid reloading.
            ShowLDGridData(CInt(mccommclinumber), pcAccounttype)

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Only "CyteVo" loads anything. Any other name just sets the Y/N editor's options. The
    ''' by-reference parameters are never written back.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim lcQuery As String = ""
        Dim lcError As String = ""
        Dim lcRepoName As String = ""
        Dim lnGridRow As Integer = 0
        ' These Y/N editor settings sit outside the Try and the Select, so every call applies
        ' them, whatever the name.
        With repoleYorN
            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
        Dim Ldt As DataTable
        Try
            lcRepoName = Repositoryname
            Select Case lcRepoName
                Case "CyteVo"
                    Ldt = Nothing
                    lcQuery = ""
                    ' Each of the four lookups reads brokerage codes from a table reached through
                    ' the CMLDLINK link, filtered by the selected firm number. The alias gives the
                    ' column the same name as the ValueMember and DisplayMember set below.
                    lcQuery = lcQuery & "SELECT LDBO.JOBMAST.BROKCODE as ""CJOBBINGBROKCODE"" FROM LDBO.JOBMAST@CMLDLINK "
                    ' Single quotes in the firm value are doubled so the value stays inside the
                    ' SQL string literal, for example O'K becomes O''K. If leFirm has no value,
                    ' EditValue.ToString throws, and the remaining lookups are skipped.
                    lcQuery = lcQuery & "WHERE LDBO.JOBMAST.FIRMNUMBER = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "' "
                    lcQuery = lcQuery & "ORDER BY LDBO.JOBMAST.BROKCODE"
                    Ldt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
                    If Not (Ldt Is Nothing) Then
                        ' The repository editor is bound to column index 2 of the grid view only
                        ' when rows come back. With no rows, the column keeps whatever editor it
                        ' had before.
                        If (Ldt.Rows.Count > 0) Then
                            With repoleldjobbbrok
                                .ValueMember = Trim("CJOBBINGBROKCODE")
                                .DisplayMember = Trim("CJOBBINGBROKCODE")
                                .DataSource = Ldt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwldjobbingbrokerage.Columns(2).ColumnEdit = repoleldjobbbrok
                        End If
                    End If
                    Ldt = Nothing
                    lcQuery = ""
                    ' Same pattern as the jobbing lookup, for delivery brokerage codes bound to
                    ' the delivery grid's third column.
                    lcQuery = lcQuery & "SELECT LDBO.DELMAST.BROKCODE  AS ""CDELIVERYBROKCODE"" FROM LDBO.DELMAST@CMLDLINK "
                    lcQuery = lcQuery & "WHERE LDBO.DELMAST.FIRMNUMBER = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "' "
                    lcQuery = lcQuery & "ORDER BY LDBO.DELMAST.BROKCODE"
                    Ldt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
                    If Not (Ldt Is Nothing) Then
                        If (Ldt.Rows.Count > 0) Then
                            With repolelddelbrok
                                .ValueMember = Trim("CDELIVERYBROKCODE")
                                .DisplayMember = Trim("CDELIVERYBROKCODE")
                                .DataSource = Ldt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwlddeliverybrokerage.Columns(2).ColumnEdit = repolelddelbrok
                        End If
                    End If
                    Ldt = Nothing
                    lcQuery = ""
                    ' Same pattern for turnover brokerage codes bound to the turnover grid's third
                    ' column.
                    lcQuery = lcQuery & "SELECT LDBO.TURNOVERBROKMAST.BROKCODE AS ""CTURNOVERBROKCODE"" FROM LDBO.TURNOVERBROKMAST@CMLDLINK "
                    lcQuery = lcQuery & "WHERE LDBO.TURNOVERBROKMAST.FIRMNUMBER = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "' "
                    lcQuery = lcQuery & "ORDER BY LDBO.TURNOVERBROKMAST.BROKCODE"
                    Ldt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
                    If Not (Ldt Is Nothing) Then
                        If (Ldt.Rows.Count > 0) Then
                            With repoleldturnbrok
                                .ValueMember = Trim("CTURNOVERBROKCODE")
                                .DisplayMember = Trim("CTURNOVERBROKCODE")
                                .DataSource = Ldt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwldturnoverbrokerage.Columns(2).ColumnEdit = repoleldturnbrok
                        End If
                    End If
                    Ldt = Nothing
                    lcQuery = ""
                    ' Extra charge codes come from a charges master, whose firm column is
                    ' CFIRMNUMBER rather than FIRMNUMBER. They are bound to the extra brokerage
                    ' grid.
                    lcQuery = lcQuery & "SELECT LDBO.TBLCLIENTCHARGESMASTER.CCHARGECODE AS ""CEXTRACHARGESCODE"" FROM LDBO.TBLCLIENTCHARGESMASTER@CMLDLINK "
                    lcQuery = lcQuery & "WHERE LDBO.TBLCLIENTCHARGESMASTER.CFIRMNUMBER = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "' "
                    lcQuery = lcQuery & "ORDER BY LDBO.TBLCLIENTCHARGESMASTER.CCHARGECODE"
                    Ldt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
                    If Not (Ldt Is Nothing) Then
                        If (Ldt.Rows.Count > 0) Then
                            With repoleldextrabrok
                                .ValueMember = Trim("CEXTRACHARGESCODE")
                                .DisplayMember = Trim("CEXTRACHARGESCODE")
                                .DataSource = Ldt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwextrabrokerage.Columns(2).ColumnEdit = repoleldextrabrok
                        End If
                    End If
                    Ldt = Nothing
            End Select
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

End Class
