' Handles the toolbar commands of the NSDL charges form: save, add, cancel, refresh, view and
' quit. Save and Add both pack the on-screen values into an ArrayList of "KEY^value" strings
' headed by "S9" and send it to LD_SaveData under "PVNSDL". A reply starting "0~" counts as
' success, and the text after its first two characters is shown either way. After a completed save
' or add, the form returns to mode "A", the editors are locked, every toolbar item except the one
' tagged SAV is enabled, and the data is reloaded through GetData. Cancel instead switches to mode
' "V" with a partly editable grid, Refresh reloads the list, and Quit re-enables the main menu
' entries and closes the form.
Option Compare Text

Imports DevExpress.XtraBars.Helpers
Imports DevExpress.Printing.ExportTypes
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.XtraRichEdit
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors

Partial Public Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ObjTool As LDToolBar
    Dim ObjCF As LDcommonFunctions
    ''' <summary>
    ''' Rows behind the charges grid; Cancel goes ahead only when this table holds at least one row.
    ''' </summary>
    Dim dtCharges As DataTable
    Dim BHaveRight As Boolean
    Dim BApplySkin As Boolean
    ''' <summary>
    ''' Set from the DP lookup's BRANCHCODE text after a successful save, relying on implicit
    ''' String-to-Integer conversion.
    ''' </summary>
    Dim INTMAINCODE As Integer
    ''' <summary>
    ''' Add compares this against a fixed set of codes before anything is sent.
    ''' </summary>
    Dim INTBRANCHCODE As Integer
    Dim STRMAINCODE As String
    Dim STRADDMODE As String
    ''' <summary>
    ''' Passed unchanged as the REMI parameter by both Save and Add.
    ''' </summary>
    Dim STRREMETAXCODE As String

    ''' <summary>
    ''' Runs only when LD_Clientsys_AccessRights grants code "6013222"; otherwise the click does
    ''' nothing.
    ''' </summary>
    Private Sub mnuSave_Click() Handles Me.SaveClick
        Dim funresults As Boolean = LD_Clientsys_AccessRights("6013222", Text)
        If funresults = True Then
            Dim str As String
            Try
                str = XtraMessageBox.Show("Are you sure you want Save?", "NSDL Charges" & Me.Text, MessageBoxButtons.YesNoCancel)
                If str = DialogResult.Yes Then
                    WaitForm.Instance("Visible", Me) = True
                    Me.VaSetDateWiseSearch()
                    ' Save always sends mode "U", whereas Add sends whatever STRMODE currently
                    ' holds.
                    STRMODE = "U"
                    Dim arrylist As New ArrayList
                    With arrylist
                        .Add("S9")
                        .Add("MODE^" & STRMODE)
                        .Add("BRANCHCODE^" & leDP.GetColumnValue("BRANCHCODE").ToString.Trim)
                        .Add("MAINCODE^" & ctxtMainCode.Text.ToString.Trim)
                        .Add("DESCRIPTION^" & ctxtDesc.Text.ToString.Trim)
                        .Add("OPERATOR^" & ctxtOperator.Text.ToString.Trim)
                        .Add("RATE^" & leAMC.EditValue)
                        .Add("AMC^" & STRAMC)
                        .Add("REMI^" & STRREMETAXCODE)
                        ' Both flags are encoded as 1 for checked and 2 for unchecked.
                        If chkDefault.Checked = True Then
                            .Add("DEF^1")
                        Else
                            .Add("DEF^2")
                        End If
                        If chkAMC.Checked = True Then
                            .Add("AMCFLG^1")
                        Else
                            .Add("AMCFLG^2")
                        End If
                    End With

                    Dim PVRESULT As String = CStr(LD_SaveData("PVNSDL", arrylist, LD_UserID, LD_SessionID, LD_DBDetails(0), 1))
                    WaitForm.Instance("Visible", Nothing) = False
                    ' The reply is a two-character status followed by a message, so "0~Saved"
                    ' shows "Saved" and continues. Any other prefix shows its text and leaves the
                    ' form in its current state. A reply shorter than two characters throws and is
                    ' handled in the Catch.
                    If PVRESULT.Substring(0, 2) <> "0~" Then
                        XtraMessageBox.Show(PVRESULT.Substring(2), "NSDL Charges" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(PVRESULT.Substring(2), "NSDL Charges" & Me.Text, MessageBoxButtons.OK)
                        STRMAINCODE = ctxtMainCode.Text.ToString.Trim
                        INTMAINCODE = leDP.GetColumnValue("BRANCHCODE").ToString.Trim
                    End If

                ElseIf str = DialogResult.No Then
                    Exit Sub
                End If
                ' Any answer other than No, including Cancel, reaches this reset and reload.
                STRMODE = "A"
                ObjCF.LD_EnableChange(Me, False)
                For Each dbarmenu As Object In Me.BrMainMenu.Items
                    ' Toolbar items are matched by their Tag, so only the SAV item is disabled and
                    ' every other command is made available.
                    If dbarmenu.Tag = "SAV" Then
                        dbarmenu.Enabled = False
                    Else
                        dbarmenu.Enabled = True
                    End If
                Next
                GetData()

            Catch ex As Exception
                ' Hidden here as well, because an exception raised after the wait form was shown
                ' would otherwise leave it visible.
                WaitForm.Instance("Visible", Nothing) = False
                LD_ErrorHandler(ex, Me)
            End Try
        End If
    End Sub

    Private Sub mnuCancel_Click() Handles Me.CancelClick
        Dim funresults As Boolean = LD_Clientsys_AccessRights("6013640", Text)
        If funresults = True Then
            Try
                ' The first grid row's BRANCHCODE is tested first, so an empty grid gets the
                ' second message before dtCharges is consulted.
                If Convert.ToString(grvwCharges.GetRowCellValue(0, "BRANCHCODE")).Trim <> "" Then
                    If dtCharges.Rows.Count > 0 Then
                        STRMODE = "V"
                        ctxtDesc.Enabled = True
                        leAMC.Enabled = True
                        chkAMC.Enabled = True
                        chkDefault.Enabled = True
                        leDP.Enabled = False
                        With grvwCharges
                            .OptionsBehavior.Editable = True
                            ' The grid becomes editable, but CHARGETYPE and VALUE stay read-only,
                            ' and the DP lookup is locked so the branch cannot change.
                            .Columns("CHARGETYPE").OptionsColumn.AllowEdit = False
                            .Columns("VALUE").OptionsColumn.AllowEdit = False
                        End With
                        ObjTool.LD_EnableDisableToolBar(Me.BrMainMenu, "DEL")
                        ' After the toolbar is set up for DEL, the ADD and MOD items are
                        ' additionally disabled.
                        For Each dbarmenu As Object In Me.BrMainMenu.Items
                            If dbarmenu.Tag = "ADD" Or dbarmenu.Tag = "MOD" Then
                                dbarmenu.Enabled = False
                            End If
                        Next
                    Else
                        XtraMessageBox.Show("No Record Found for Cancel!!!!!!!", "NSDL Charges " & Text, MessageBoxButtons.OK)
                    End If
                Else
                    XtraMessageBox.Show("No Record For Cancel!!!....", "NSDL Charges " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            Catch ex As Exception
                LD_ErrorHandler(ex, Me)
            End Try
        End If
    End Sub

    Private Sub mnuRefresh_Click() Handles Me.RefreshClick
        Dim strviewquery As String
        strviewquery = LD_ViewQuery(Nothing)
        If LD_Encrypt = "Y" Then
            strviewquery = CCMService.Common.CommonCryptoEngine.DecryptSql(strviewquery, "List")
            ' Keeps only the text before the first "||", the same separator used below to attach
            ' the random key.
            Dim arrView As String() = Split(strviewquery, "||", -1, CompareMethod.Text)
            strviewquery = arrView(0)
        End If
        ' The ordering is appended to the plain SQL, before any re-encryption.
        strviewquery &= " Order By NCN_ID"
        If LD_Encrypt = "Y" Then
            Dim rndBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(rndBytes)
            End Using
            ' Takes the top 24 bits of a random 32-bit value and scales them into [0,1). For
            ' example, 2147483648 shifts to 8388608, which divided by 16777216 gives 0.5. The
            ' result is kept in LD_RandomKey and appended after "||".
            LD_RandomKey = CStr((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0F)
            strviewquery = strviewquery & "||" & LD_RandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Error, "Before Encryption : " & strviewquery)
            strviewquery = CCMService.Common.CommonCryptoEngine.EncryptSql(strviewquery, "List")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Error, "After Encryption : " & strviewquery)
        End If
        ' The LD_Encrypt flag tells LD_SelectData whether the query text is encrypted.
        Dim dt As DataTable = LD_SelectData(strviewquery, LD_Encrypt)
        LD_FillGrid(dt, Me, True, Nothing, Nothing, False, True, False)
    End Sub

    Private Sub mnQuit_Click() Handles Me.QuitClick
        Try
            If XtraMessageBox.Show("Are You Sure To Close?", "NSDL Charges " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                BHaveRight = True
                BApplySkin = True

                ' Re-enables main-menu entries, including the one that opens this form.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnunsdlcharges.Enabled = True
                End With

                ' Drops the form's helper references before closing.
                ObjCF = Nothing
                ObjTool = Nothing
                dtCharges = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Bound to ViewClick despite its name; it only reloads through GetData.
    ''' </summary>
    Private Sub grvwCharges_SelectionChanged() Handles Me.ViewClick
        GetData()
    End Sub

    Private Sub mnuAdd_Click() Handles Me.NewClick
        Try
            ' Commits any pending grid edit so the values read below are current.
            Me.grvwCharges.CloseEditor()
            Me.VaSetDateWiseSearch()
            Dim str As String
            str = XtraMessageBox.Show("Are you sure you want New?", "NSDL Charges" & Me.Text, MessageBoxButtons.YesNoCancel)

            ' This rule runs before the answer is checked. With chkAMC ticked, branch codes 3, 4,
            ' 5 and any above 12 are refused: 5 stops here while 7 passes. Codes of 2 or less and
            ' 6 to 12 continue.
            If INTBRANCHCODE > 2 And INTBRANCHCODE <> 12 And INTBRANCHCODE <> 6 And INTBRANCHCODE <> 7 And INTBRANCHCODE <> 8 And
            INTBRANCHCODE <> 9 And INTBRANCHCODE <> 10 And INTBRANCHCODE <> 11 And chkAMC.Checked = True Then

                MsgBox("Atleast One Active Operator must Be Available for Negative Active List(NAL)", MsgBoxStyle.Information, "NSDL CHARGES" & Text)
                chkDefault.Focus()
                Exit Sub
            End If

            If str = DialogResult.Yes Then
                WaitForm.Instance("Visible", Me) = True
                Dim arrylist As New ArrayList
                With arrylist
                    .Add("S9")
                    ' Unlike Save, the mode is not forced, so the current STRMODE value is sent.
                    .Add("MODE^" & STRMODE)
                    .Add("BRANCHCODE^" & leDP.GetColumnValue("BRANCHCODE").ToString.Trim)
                    .Add("MAINCODE^" & ctxtMainCode.Text.ToString.Trim)
                    .Add("DESCRIPTION^" & ctxtDesc.Text.ToString.Trim)
                    .Add("OPERATOR^" & ctxtOperator.Text.ToString.Trim)
                    .Add("RATE^" & leAMC.EditValue)
                    .Add("AMC^" & STRAMC)
                    .Add("REMI^" & STRREMETAXCODE)
                    If chkDefault.Checked = True Then
                        .Add("DEF^1")
                    Else
                        .Add("DEF^2")
                    End If
                    If chkAMC.Checked = True Then
                        .Add("AMCFLG^1")
                    Else
                        .Add("AMCFLG^2")
                    End If
                End With

                Dim PVRESULT As String = CStr(LD_SaveData("PVNSDL", arrylist, LD_UserID, LD_SessionID, LD_DBDetails(0), 1))
                WaitForm.Instance("Visible", Nothing) = False
                If PVRESULT.Substring(0, 2) <> "0~" Then
                    XtraMessageBox.Show(PVRESULT.Substring(2), "NSDL Charges" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(PVRESULT.Substring(2), "NSDL Charges" & Me.Text, MessageBoxButtons.OK)
                    STRMAINCODE = ctxtMainCode.Text.ToString.Trim
                    INTMAINCODE = leDP.GetColumnValue("BRANCHCODE").ToString.Trim
                End If
            ElseIf str = DialogResult.No Then
                ' Any answer other than No, including Cancel, continues to the reset below.
                Exit Sub
            End If

            STRMODE = "A"
            ObjCF.LD_EnableChange(Me, False)
            For Each dbarmenu As Object In Me.BrMainMenu.Items
                If dbarmenu.Tag = "SAV" Then
                    dbarmenu.Enabled = False
                Else
                    dbarmenu.Enabled = True
                End If

            Next

            ' Records "Segment" as the add mode before the reload.
            STRADDMODE = "Segment"

            GetData()
        Catch ex As Exception
            WaitForm.Instance("Visible", Nothing) = False
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
