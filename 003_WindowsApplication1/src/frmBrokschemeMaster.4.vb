' Handles three toolbar actions on a scheme form: entering modify mode, exiting, and saving.
' ModifyScheme checks user access and needs a scheme code. It then puts the form into edit mode,
' locks the key fields and sets mcScreenMode, which SaveScheme later sends with the saved record.
' SaveScheme validates the inputs and asks Yes/No/Cancel. On Yes it deletes four named files,
' posts the form values through clsutils.getXMLData and, on success, refreshes the form and leaves
' edit mode. Option Compare Text makes every string "=" and "<>" in the file case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.CheckEdit
Imports DevExpress.XtraPdfViewer
Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim moLdFormToolBar As LDToolBar
    Dim mdtRecordList As DataTable
    Dim moLdCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Set by ModifyScheme and sent as one of the entries in SaveScheme's parameter list.
    ''' </summary>
    Dim mcScreenMode As String
    ''' <summary>
    ''' Set to True, together with mbCloseConfirmed, only after the user confirms the exit.
    ''' </summary>
    Dim mbExitRequested As Boolean
    Dim mbCloseConfirmed As Boolean
    ''' <summary>
    ''' These four flags are set to True together when modify mode starts.
    ''' </summary>
    Dim c0aef95197bafac4e0fc78e9313f55d49 As Boolean
    Dim c5d268b127354e179933eb3b68065c4f8 As Boolean
    Dim c03f62a619d9f3ce5823237f6606c53b0 As Boolean
    Dim c5089b37fc72eb7f6c21dcdd4a81a22fb As Boolean

    ''' <summary>
    ''' These four file names are deleted in SaveScheme and also sent in its parameter list.
    ''' </summary>
    Private c6407a48143c9b4034f0b2a8806c171b3 As String
    Private c2e3b4bb3c6a48891a25a9dbeb34ecbcc As String
    Private cdfe2162345c5ac5fb4de2da54dae2775 As String
    Private ccd1dae9eb10a79524fa42998a0c8fc3f As String

    ''' <summary>
    ''' Returns quietly, with no message, when GetUserAccess returns False, so nothing on the form
    ''' changes.
    ''' </summary>
    Private Sub ModifyScheme() Handles Me.cd4517a72573d2860fcd0b1fa92f1d3de
        Dim strAccessName As String


        strAccessName = ConstantsList.const3685068
        Dim strDisplayName As String = ConstantsList.const3684882
        If clsstp.GetUserAccess(strAccessName, strDisplayName) = False Then
            Exit Sub
        End If

        Dim StrSql As String = ""
        Dim strAcitve As String = ""

        Dim ProxyPopup As New LDcommonFunctions()
        Dim objCommon As New LDToolBar()
        Try

            ' An empty scheme code stops here with a message, so the screen mode and the toolbar
            ' stay as they were.
            If ctxtSchemeCode.Text = "" Then
                Xtramessagebox.Show(ConstantsList.const1919068, ConstantsList.const1127371 + Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                FillClearData(True)
                mcScreenMode = ConstantsList.const149407
                moLdCommonFunc.LD_EnableChange(Me, True)
                moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, ConstantsList.const71262)
                ' Late-bound loop over the bar items: CallByName reads one property by name, and
                ' any item whose value matches either of two constants is disabled. Under Option
                ' Compare Text the match ignores case.
                Dim objbarbtn
                For Each objbarbtn In brMainMenu.Items
                    If CallByName(objbarbtn, ConstantsList.const71271, CallType.Get) = ConstantsList.const71298 Or CallByName(objbarbtn, ConstantsList.const71271, CallType.Get) = ConstantsList.const71289 Then
                        objbarbtn.enabled = False
                    End If
                Next
                ' The code, description and firm fields are locked, so the record being modified
                ' keeps its identity while in edit mode.
                ctxtSchemeCode.Enabled = False
                ctxtSchemeDesc.Enabled = False
                leFirm.Enabled = False

                DNFillDisplay.Enabled = False

                c0aef95197bafac4e0fc78e9313f55d49 = True
                c5d268b127354e179933eb3b68065c4f8 = True
                c03f62a619d9f3ce5823237f6606c53b0 = True
                c5089b37fc72eb7f6c21dcdd4a81a22fb = True
            End If
        Catch ex As Exception
            Call clsException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only a Yes answer has any effect. Any other answer leaves the form open and unchanged.
    ''' </summary>
    Private Sub ExitForm() Handles Me.c987335012d1b5af0fb7369fb67316f35
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(ConstantsList.const1800114, ConstantsList.const1391350 + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                mbExitRequested = True
                mbCloseConfirmed = True

                ' Re-enables five menu entries on the frmMenu instance.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuBrokSchemeMaster.Enabled = True

                End With
                moLdCommonFunc = Nothing
                moLdFormToolBar = Nothing
                mdtRecordList = Nothing
                ' Both flags are set before Close, so anything that runs during the close sees
                ' them as True.
                Me.Close()
            End If
        Catch ex As Exception
            clsException(ex, Me)
        End Try
    End Sub


    Private Sub SaveScheme() Handles Me.ToolbarSaveClicked
        Dim getProxyCode As String
        Try
            ' When both margin texts equal these constant values, the ACOP charges field must be
            ' filled. Otherwise the save stops here.
            If Me.ntxtmarginmoneymin.Text.Trim() = ConstantsList.const38878 And Me.ntxtmarginmoneymax.Text.Trim() = ConstantsList.const3685105 Then
                If Me.ctxtACOPcharges.Text.Trim() = "" Then
                    Dim objResult As System.Windows.Forms.DialogResult
                    objResult = Xtramessagebox.Show(ConstantsList.const3685114, ConstantsList.const1127371 + Text)
                    Exit Sub
                End If
            End If
            ' If the reverse slab box is ticked, a reversal scheme code is required.
            If Me.chkReverseBrokSlab.Checked = True And Me.ctxtReversalSchemeCode.Text.Trim() = "" Then
                Dim objResult As System.Windows.Forms.DialogResult
                objResult = Xtramessagebox.Show(ConstantsList.const3685185, ConstantsList.const1127371 + Text)
                Exit Sub
            End If
            If addUpdateValidation() = False Then
                Exit Sub
            End If
            ' Runs before the confirmation prompt, so it runs whatever the user answers.
            CreateSchemeFiles()
            Dim strMsg As String
            ' The DialogResult is stored as a String and compared numerically with the vb
            ' constants. For example, Yes becomes "6", which equals vbYes (6); No is 7 and Cancel
            ' is 2.
            strMsg = Xtramessagebox.Show(ConstantsList.const1896365, ConstantsList.const1127371 + Text, MessageBoxButtons.YesNoCancel)
            If strMsg = vbYes Then
                ' Each call must return True, or the save stops. Any later files are then not
                ' deleted and nothing is sent.
                If Not clsstp.funDelFile(clsstp.slashFolderPathDP_CN, c6407a48143c9b4034f0b2a8806c171b3) Then
                    Exit Sub
                End If
                If Not clsstp.funDelFile(clsstp.slashFolderPathDP_CN, c2e3b4bb3c6a48891a25a9dbeb34ecbcc) Then
                    Exit Sub
                End If
                If Not clsstp.funDelFile(clsstp.slashFolderPathDP_CN, ccd1dae9eb10a79524fa42998a0c8fc3f) Then
                    Exit Sub
                End If

                If Not clsstp.funDelFile(clsstp.slashFolderPathDP_CN, cdfe2162345c5ac5fb4de2da54dae2775) Then
                    Exit Sub
                End If


                ' Each path is the folder, a separator constant and the file name.
                Kill(clsstp.slashFolderPathDP_CN & ConstantsList.const61106 & c6407a48143c9b4034f0b2a8806c171b3)
                Kill(clsstp.slashFolderPathDP_CN & ConstantsList.const61106 & c2e3b4bb3c6a48891a25a9dbeb34ecbcc)
                Kill(clsstp.slashFolderPathDP_CN & ConstantsList.const61106 & cdfe2162345c5ac5fb4de2da54dae2775)
                Kill(clsstp.slashFolderPathDP_CN & ConstantsList.const61106 & ccd1dae9eb10a79524fa42998a0c8fc3f)
                ' Each entry is a constant prefix joined to a value. Empty numeric text is sent as
                ' 0 through IIf, and each checkbox maps to one of two constants.
                Dim arrListCol As New ArrayList
                With arrListCol
                    .Add(ConstantsList.const68702)
                    .Add(ConstantsList.const748119 & mcScreenMode)
                    .Add(ConstantsList.const1922680 & Me.ctxtSchemeCode.Text.Trim())
                    .Add(ConstantsList.const1922715 & Me.ctxtSchemeDesc.Text.Trim())
                    .Add(ConstantsList.const752147 & leFirm.EditValue.ToString())
                    .Add(ConstantsList.const3685272 & c6407a48143c9b4034f0b2a8806c171b3)
                    .Add(ConstantsList.const3685309 & c2e3b4bb3c6a48891a25a9dbeb34ecbcc)
                    .Add(ConstantsList.const3685348 & cdfe2162345c5ac5fb4de2da54dae2775)
                    .Add(ConstantsList.const3685387 & ccd1dae9eb10a79524fa42998a0c8fc3f)
                    .Add(ConstantsList.const1846783 & clsstp.createdby)
                    .Add(ConstantsList.const3685420 & IIf(Me.ctxtACOPcharges.Text.Trim <> "", Me.ctxtACOPcharges.Text.Trim, 0))
                    .Add(ConstantsList.const3685457)
                    .Add(ConstantsList.const3685494 & Me.ddpStartDate.Text)
                    .Add(ConstantsList.const3685527 & Me.ddpEndDate.Text)
                    .Add(ConstantsList.const3685556 & IIf(chkSEBI10000Retain.Checked = True, ConstantsList.const2193, ConstantsList.const2134))
                    .Add(ConstantsList.const3685601 & IIf(Me.ntxtmarginmoneymin.Text.Trim <> "", Me.ntxtmarginmoneymin.Text.Trim, 0))
                    .Add(ConstantsList.const3685644 & IIf(Me.ntxtmarginmoneymax.Text.Trim <> "", Me.ntxtmarginmoneymax.Text.Trim, 0))
                    .Add(ConstantsList.const1256887 & clsstp.InstCode)
                    .Add(ConstantsList.const3685687 & IIf(chkReverseBrokSlab.Checked = True, ConstantsList.const2193, ConstantsList.const2134))
                    .Add(ConstantsList.const3685736 & Me.ctxtReversalSchemeCode.Text.Trim)
                    .Add(ConstantsList.const3685785 & IIf(chkCheckWithDp.Checked = True, ConstantsList.const2193, ConstantsList.const2134))
                End With
                ' The first two characters of the reply are a status code, and the rest is the
                ' message text. A reply shorter than two characters makes Substring throw, and the
                ' Catch then handles it.
                getProxyCode = CStr(clsutils.getXMLData(ConstantsList.const3685834, arrListCol, clsstp.InstCode, clsstp.strEcn, clsstp.SlashPathBrokScheme(0), 1))
                ' The message is shown in both branches; only a failing status stops the refresh
                ' below.
                If getProxyCode.Substring(0, 2) <> ConstantsList.const2104 Then
                    Xtramessagebox.Show(getProxyCode.Substring(2), ConstantsList.const1127371 + Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Xtramessagebox.Show(getProxyCode.Substring(2), ConstantsList.const1127371 + Text, MessageBoxButtons.OK)
                End If
                ' After a successful save, the form reloads data, reruns the add-new routine with
                ' the saved scheme code, resets the toolbar and turns editing off.
                GetFileFromSQLxtra()
                Call cmdAddNew_Click(Me.ctxtSchemeCode.Text)
                moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, ConstantsList.const71280)
                moLdCommonFunc.LD_EnableChange(Me, False)
            ElseIf strMsg = vbNo Then
                ' No returns without calling FillClearData(False). The form stays in its current
                ' state.
                Exit Sub
            ElseIf strMsg = vbCancel Then
                ' Cancel runs chkProxyAddUp and then continues to FillClearData(False).
                chkProxyAddUp()
            End If

            ' Reached after a successful Yes or after Cancel. It is skipped by No, by each early
            ' exit and by exceptions.
            FillClearData(False)
        Catch ex As Exception
            clsException(ex, Me)
        End Try
    End Sub

End Class
