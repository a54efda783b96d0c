' Fills three lookup editors from query results the first time each editor's window handle is
' created, and checks or toggles nominee, PIN and date-of-birth inputs on this user control. Each
' lookup handler builds a command from eRecontext pieces, may add a random suffix and encrypt it,
' then passes it with the shared globals gCon, csbank, lvsql and gPeriod to ExeSqlDSMod and binds
' the columns. The validation handlers all follow one pattern: test the input, show a message and
' return focus to the control, and log any exception instead of letting it escape the event.
' Option Compare Text makes every string comparison here ignore case, including the Select Case
' name matches.
Option Compare Text
Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub LeNSDLShNameChRea_HandleCreated(sender As Object, e As EventArgs) Handles LeNSDLShNameChRea.HandleCreated
        Dim lvcmd As String = ""
        Dim msg As String = ""
        ' HandleCreated can fire again if the handle is recreated. A DataSource that is already
        ' set marks the editor as filled, so the query is not run again and the columns below are
        ' not added a second time.
        If LeNSDLShNameChRea.Properties.DataSource IsNot Nothing Then Exit Sub
        lvcmd = eRecontext(eReClass.CodeDmx) & eRecontext(eReClass.Periodic)
        ' Only when gPeriod is "1" is the command changed. A random value from Rnd (at least 0 and
        ' below 1) is appended after another piece, the plain text is logged, and then it is
        ' encrypted with "Sp" and logged again, so the log holds both forms. rdctr is shared and
        ' keeps the last value drawn.
        If gPeriod = "1" Then
            rdctr = Rnd()
            lvcmd = lvcmd & eRecontext(eReClass.Faulty) & rdctr
            Logger.WriteLog(LogCategory.Execution, eRecontext(eReClass.DebugTxt) & lvcmd)
            lvcmd = CommonCryptoEngine.EncryptSql(lvcmd, "Sp")
            Logger.WriteLog(LogCategory.Execution, eRecontext(eReClass.Cppc) & lvcmd)
        End If
        With LeNSDLShNameChRea
            ' msg is passed to ExeSqlDSMod, but this handler never reads it afterwards.
            .Properties.DataSource = ExeSqlDSMod(lvcmd, gCon, csbank, lvsql(0), msg, gPeriod)
            .Properties.DisplayMember = eRecontext(eReClass.EvtxT)
            .Properties.ValueMember = eRecontext(eReClass.Evn)
            ' With AutoComplete search and the drop-down set to Never, typed text is completed in
            ' place and no popup list opens.
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            ' The value column comes first with width 10, and the display column follows with
            ' width 20.
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(eRecontext(eReClass.Evn), 10, eRecontext(eReClass.Deft)))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(eRecontext(eReClass.EvtxT), 20, eRecontext(eReClass.Zmtxt)))
        End With
    End Sub

    Private Sub LeNSDLThNameChRea_HandleCreated(sender As Object, e As EventArgs) Handles LeNSDLThNameChRea.HandleCreated
        Dim lvcmd As String = ""
        Dim msg As String = ""
        If LeNSDLThNameChRea.Properties.DataSource IsNot Nothing Then Exit Sub
        ' This handler takes the same steps as the first lookup, with different command pieces and
        ' field names.
        lvcmd = eRecontext(eReClass.ThCodeDmx) & eRecontext(eReClass.ConDmx)
        If gPeriod = "1" Then
            rdctr = Rnd()
            lvcmd = lvcmd & eRecontext(eReClass.Faulty) & rdctr
            Logger.WriteLog(LogCategory.Execution, eRecontext(eReClass.DebugTxt) & lvcmd)
            lvcmd = CommonCryptoEngine.EncryptSql(lvcmd, "Sp")
            Logger.WriteLog(LogCategory.Execution, eRecontext(eReClass.Cppc) & lvcmd)
        End If
        With LeNSDLThNameChRea
            .Properties.DataSource = ExeSqlDSMod(lvcmd, gCon, csbank, lvsql(0), msg, gPeriod)
            .Properties.DisplayMember = eRecontext(eReClass.EvtxTh)
            .Properties.ValueMember = eRecontext(eReClass.EvnTh)
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(eRecontext(eReClass.EvnTh), 10, eRecontext(eReClass.Deft)))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(eRecontext(eReClass.EvtxTh), 20, eRecontext(eReClass.Zmtxt)))
        End With

    End Sub
    Private Sub LeNSDLModifyCloReas_HandleCreated(sender As Object, e As EventArgs) Handles LeNSDLModifyCloReas.HandleCreated
        Dim lvcmd As String = ""
        Dim msg As String = ""
        If LeNSDLModifyCloReas.Properties.DataSource IsNot Nothing Then Exit Sub
        ' This handler follows the same pattern, but the lookup shows three columns with widths 3,
        ' 10 and 20.
        lvcmd = eRecontext(eReClass.CloCodeDmx) & eRecontext(eReClass.Functionality)
        If gPeriod = "1" Then
            rdctr = Rnd()
            lvcmd = lvcmd & eRecontext(eReClass.Faulty) & rdctr
            Logger.WriteLog(LogCategory.Execution, eRecontext(eReClass.DebugTxt) & lvcmd)
            lvcmd = CommonCryptoEngine.EncryptSql(lvcmd, "Sp")
            Logger.WriteLog(LogCategory.Execution, eRecontext(eReClass.Cppc) & lvcmd)
        End If
        With LeNSDLModifyCloReas
            .Properties.DataSource = ExeSqlDSMod(lvcmd, gCon, csbank, lvsql(0), msg, gPeriod)
            .Properties.DisplayMember = eRecontext(eReClass.CloTxt)
            .Properties.ValueMember = eRecontext(eReClass.CloCd)
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(eRecontext(eReClass.CloCd), 3, eRecontext(eReClass.Deft)))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(eRecontext(eReClass.CloDt), 10, eRecontext(eReClass.CloDtCap)))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(eRecontext(eReClass.CloTxt), 20, eRecontext(eReClass.Zmtxt)))

        End With
    End Sub

    Private Sub btnnsdlcorporatesign_Click(sender As Object, e As EventArgs) Handles btnnsdlcorporatesign.Click
        ' The category match ignores case. For any other category a message is shown and no dialog
        ' opens.
        If lensdlcategorytype.Text = eRecontext(eReClass.CorpCat) Then
            Dim doc As New frmNsdlSignatory
            ' CType throws if ccomclno cannot be converted to Integer, and nothing here catches
            ' it.
            doc.pncommonclientnumber = CType(gEasWp.ccomclno, Integer)
            Dim result As DialogResult = doc.ShowDialog(Me)
        Else
            XtraMessageBox.Show(eRecontext(eReClass.Faultyy), Me.Text)
        End If
    End Sub

    Private Sub CheckvaliddobDetails(sender As Object, e As CancelEventArgs) Handles ddpnsdl2ndminornomdob.Validating, ddpnsdl3rdminornomdob.Validating
        ' sender is typed Object, so SelectedItem, Text and Name are late-bound and resolved at
        ' run time. An empty selection skips the date check.
        If sender.SelectedItem.ToString = "" Then
            Exit Sub
        End If
        Try
            ' Any exception from ValidDOB is logged and swallowed, so the Validating event never
            ' throws out of the form.
            Dim bln As Boolean = gEasWp.ValidDOB(sender.Text, sender.Name)
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    Private Sub Checkpan(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtnsdlshpin.Validating, ctxtnsdlthpin.Validating, ctxtnsdlnomineepin.Validating, ctxtnsdlnmguardianpin.Validating
        Try
            ' The length check runs only when parameter 16 matches the PIN-check value. Otherwise
            ' every entry passes.
            If gParams(16) = eRecontext(eReClass.PinChk) Then
                Select Case True
                    Case sender.SelectedItem.ToString = ""
                        Exit Sub
                End Select
                Dim lbl As String = ""
                ' The control's name is mapped to a label for the message. A name that matches
                ' none of the cases leaves lbl empty, so the message ends without a label.
                Select Case sender.Name
                    Case eRecontext(eReClass.PinCtl1)
                        lbl = eRecontext(eReClass.PinLbl1)
                    Case eRecontext(eReClass.PinCtl2)
                        lbl = eRecontext(eReClass.PinLbl2)
                    Case eRecontext(eReClass.PinCtl3)
                        lbl = eRecontext(eReClass.PinLbl3)
                    Case eRecontext(eReClass.PinCtl4)
                        lbl = eRecontext(eReClass.PinLbl4)
                    Case eRecontext(eReClass.PinCtl5)
                        lbl = eRecontext(eReClass.PinLbl5)
                    Case eRecontext(eReClass.PinCtl6)
                        lbl = eRecontext(eReClass.PinLbl6)
                    Case eRecontext(eReClass.PinCtl7)
                        lbl = eRecontext(eReClass.PinLbl7)
                    Case eRecontext(eReClass.PinCtl8)
                        lbl = eRecontext(eReClass.PinLbl8)
                End Select
                ' The entry must be exactly six characters long. For example, "56000" (five
                ' characters) brings up the message and returns focus, while "560001" passes.
                ' e.Cancel is not set.
                If Not sender.SelectedItem.ToString.ToString.Length = 6 Then
                    Dim ids As DialogResult = XtraMessageBox.Show(eRecontext(eReClass.PinMsg) & lbl, eRecontext(eReClass.PinCap))
                    sender.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtnsdl2ndnomname_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdl2ndnomname.Validating
        Try
            ' A second nominee name requires a first one. For example, if the first is blank and
            ' the second is "X", a message is shown and focus returns to the second name.
            If ctxtnsdl2ndnomname.Text.Trim <> "" Then
                Select Case True
                    Case ctxtnsdlnomineename.Text.Trim = ""
                        Dim ids As DialogResult = XtraMessageBox.Show(eRecontext(eReClass.But), Me.Text)
                        Dim bln As Boolean = ctxtnsdl2ndnomname.Focus
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtnsdl3rdnomname_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdl3rdnomname.Validating
        Try
            ' The same rule applies one step further: a third nominee name requires a non-blank
            ' second nominee name.
            If ctxtnsdl3rdnomname.Text.Trim <> "" Then
                Select Case True
                    Case ctxtnsdl2ndnomname.Text.Trim = ""
                        Dim ids As DialogResult = XtraMessageBox.Show(eRecontext(eReClass.Btnph), Me.Text)
                        ctxtnsdl3rdnomname.Focus()
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdl2ndnomminorflag_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdl2ndnomminorflag.CheckedChanged
        ' When cisitgind is empty the handler does nothing, and the guardian group keeps whatever
        ' enabled state it had. Otherwise the group is enabled exactly when the minor box is
        ' checked.
        If gEasWp.cisitgind = "" Then
        Else

            If chknsdl2ndnomminorflag.CheckState = CheckState.Checked Then
                grpnsdl2ndNmguardetails.Enabled = True
            Else
                grpnsdl2ndNmguardetails.Enabled = False

            End If
        End If

    End Sub

    Private Sub chknsdl3rdnomminorflag_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdl3rdnomminorflag.CheckedChanged
        ' This handler follows the same rule as the second-nominee handler, but for the third
        ' nominee's guardian group.
        If gEasWp.cisitgind = "" Then
        Else
            If chknsdl3rdnomminorflag.CheckState = CheckState.Checked Then
                grpnsdl3rdNmguardetails.Enabled = True
            Else
                grpnsdl3rdNmguardetails.Enabled = False
            End If
        End If

    End Sub

End Class
