' Copies an address from the general-info screen into one of four address blocks on this control
' when a "same as" box is ticked, and blanks that block when the box is unticked. Each block has
' two check boxes, one for the correspondence address and one for the permanent address. Both
' boxes of a block share one handler, which tells them apart by the sender's name and unticks the
' partner. A block is filled only while its name field holds text. The last handler loads the ID
' proof lookup from a query once, when its handle is first created, and Option Compare Text makes
' every string test below case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrLDDetails

    ''' <summary>
    ''' Runs for both boxes of the ctxtldshnom block. Because sender is typed Object, CheckState and
    ''' Name are bound late, at run time, so only a control exposing both members can raise this
    ''' handler without an exception.
    ''' </summary>
    Private Sub chkld2nmsameaspermanan_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkld2nmsameascorresp.CheckedChanged, chkld2nmsameaspermanan.CheckedChanged 'ADDED CHECK BOX FOR SAME AS CORRESPONDENCE ELSE PERMANENT ADDRESS TD 212023
        Try
            ' A ticked box copies an address. An unticked box, whether the user cleared it or the
            ' partner branch below did, falls to the Else and blanks the whole block.
            If sender.CheckState = CheckState.Checked Then
                ' A name that is empty or only spaces shows the message and leaves. The box stays
                ' ticked and no address field changes.
                If ctxtldshnomname.Text.Trim() = "" Then
                    Dim dResult As DialogResult
                    dResult = XtraMessageBox.Show("Please Add HUF Karta First..", "CARE-INFORMATION")
                    Exit Sub
                End If
                ' Under Option Compare Text this name match ignores case. Any other sender, which
                ' here can only be the permanent box, takes the Else branch.
                If sender.Name = "chkld2nmsameascorresp" Then
                    ' The partner is unticked before copying on purpose. If it was ticked, its
                    ' CheckedChanged re-enters this handler and runs the clearing branch. For
                    ' example, with the permanent box ticked, ticking correspondence first blanks
                    ' the fields and then writes the correspondence lines; done in the other
                    ' order, the copy would be wiped.
                    chkld2nmsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldshnomadd1.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtldshnomadd2.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtldshnomadd3.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtldshnomcountry.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecountry.Text
                    ' The state lookup's HandleCreated handler is called directly, with the lookup
                    ' as sender, before its value is assigned. Only the correspondence branch does
                    ' this.
                    leldshnomstate_HandleCreated(leldshnomstate, e)
                    ' EditValue and Text both get the trimmed display text of the general-info
                    ' state lookup, not its EditValue. Only state and city are trimmed; the
                    ' address lines and pin are copied as they are.
                    leldshnomstate.EditValue = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    leldshnomstate.Text = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    ctxtldshnomcity.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecity.Text.Trim()
                    ctxtldshnompin.Text = gblMainForm.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    ' The partner is unticked first for the same re-entry reason as the other
                    ' branch, but here the state lookup is assigned without its HandleCreated
                    ' setup being called.
                    chkld2nmsameascorresp.CheckState = CheckState.Unchecked
                    ctxtldshnomadd1.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtldshnomadd2.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtldshnomadd3.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtldshnomcountry.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    leldshnomstate.EditValue = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    leldshnomstate.Text = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    ctxtldshnomcity.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcity.Text.Trim()
                    ctxtldshnompin.Text = gblMainForm.loUsrGenInfo.ctxtGenpermpin.Text
                End If
            Else
                ' Each field of the block is reset, the state lookup's EditValue included. This
                ' runs whenever either box goes unticked, even when the block was never filled.
                ctxtldshnomadd1.Text = ""
                ctxtldshnomadd2.Text = ""
                ctxtldshnomadd3.Text = ""
                ctxtldshnomcountry.Text = ""
                ctxtldshnomcity.Text = ""
                leldshnomstate.EditValue = ""
                leldshnomstate.Text = ""
                ctxtldshnompin.Text = ""
            End If
        Catch ex As Exception
            ' An exception during the copy is shown and not propagated. Fields assigned before the
            ' failure keep their new values.
            ShowExceptionMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the ctxtldthnom block. Only the control names differ, so a change to one
    ''' handler normally has to be repeated in all four.
    ''' </summary>
    Private Sub chkld3nmsameaspermanan_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkld3nmsameascorresp.CheckedChanged, chkld3nmsameaspermanan.CheckedChanged 'ADDED CHECK BOX FOR SAME AS CORRESPONDENCE ELSE PERMANENT ADDRESS TD 212023
        Try
            If sender.CheckState = CheckState.Checked Then
                ' This block is guarded by ctxtldthnomname. An empty value stops the copy before
                ' the partner box is touched.
                If ctxtldthnomname.Text.Trim() = "" Then
                    Dim dResult As DialogResult
                    dResult = XtraMessageBox.Show("Please Add HUF Karta First..", "CARE-INFORMATION")
                    Exit Sub
                End If
                If sender.Name = "chkld3nmsameascorresp" Then
                    ' Unticking the partner first lets its re-entrant clearing run before the
                    ' correspondence values arrive.
                    chkld3nmsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldthnomadd1.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtldthnomadd2.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtldthnomadd3.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtldthnomcountry.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecountry.Text
                    ' The lookup setup runs before the state text is assigned, as in the
                    ' ctxtldshnom block.
                    leldthnomstate_HandleCreated(leldthnomstate, e)
                    leldthnomstate.EditValue = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    leldthnomstate.Text = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    ctxtldthnomcity.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecity.Text.Trim()
                    ctxtldthnompin.Text = gblMainForm.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    chkld3nmsameascorresp.CheckState = CheckState.Unchecked
                    ctxtldthnomadd1.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtldthnomadd2.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtldthnomadd3.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtldthnomcountry.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    leldthnomstate.EditValue = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    leldthnomstate.Text = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    ctxtldthnomcity.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcity.Text.Trim()
                    ctxtldthnompin.Text = gblMainForm.loUsrGenInfo.ctxtGenpermpin.Text
                End If
            Else
                ' Unticking either box of this block erases the address, state and pin fields the
                ' copy filled.
                ctxtldthnomadd1.Text = ""
                ctxtldthnomadd2.Text = ""
                ctxtldthnomadd3.Text = ""
                ctxtldthnomcountry.Text = ""
                ctxtldthnomcity.Text = ""
                leldthnomstate.EditValue = ""
                leldthnomstate.Text = ""
                ctxtldthnompin.Text = ""
            End If
        Catch ex As Exception
            ShowExceptionMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the ctxtldshguar block. The two box names do not follow one scheme, so the
    ''' literal in the name test must match the correspondence box exactly, apart from case.
    ''' </summary>
    Private Sub chk2ldnmguardsameascorres_CheckedChanged(sender As Object, e As System.EventArgs) Handles chk2ldnmguardsameascorres.CheckedChanged, chkld2nmguardsameaspermanan.CheckedChanged 'ADDED CHECK BOX FOR SAME AS CORRESPONDENCE ELSE PERMANENT ADDRESS TD 212023
        Try
            If sender.CheckState = CheckState.Checked Then
                ' The guard reads ctxtldshguarname, not the nominee name field of the ctxtldshnom
                ' block.
                If ctxtldshguarname.Text.Trim() = "" Then
                    Dim dResult As DialogResult
                    dResult = XtraMessageBox.Show("Please Add HUF Karta First..", "CARE-INFORMATION")
                    Exit Sub
                End If
                If sender.Name = "chk2ldnmguardsameascorres" Then
                    ' Unticking the permanent box first keeps its clearing branch from wiping the
                    ' correspondence copy.
                    chkld2nmguardsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldshguaradd1.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtldshguaradd2.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtldshguaradd3.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtldshguarcountry.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecountry.Text
                    ' The state lookup is prepared before its value is set, only on this branch.
                    leldshguarstate_HandleCreated(leldshguarstate, e)
                    leldshguarstate.EditValue = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    leldshguarstate.Text = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    ctxtldshguarcity.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecity.Text.Trim()
                    ctxtldshguarpin.Text = gblMainForm.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    chk2ldnmguardsameascorres.CheckState = CheckState.Unchecked
                    ctxtldshguaradd1.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtldshguaradd2.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtldshguaradd3.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtldshguarcountry.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    leldshguarstate.EditValue = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    leldshguarstate.Text = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    ctxtldshguarcity.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcity.Text.Trim()
                    ctxtldshguarpin.Text = gblMainForm.loUsrGenInfo.ctxtGenpermpin.Text
                End If
            Else
                ' Clearing also empties the state lookup, so any state picked by hand in this
                ' block is lost.
                ctxtldshguaradd1.Text = ""
                ctxtldshguaradd2.Text = ""
                ctxtldshguaradd3.Text = ""
                ctxtldshguarcountry.Text = ""
                ctxtldshguarcity.Text = ""
                leldshguarstate.EditValue = ""
                leldshguarstate.Text = ""
                ctxtldshguarpin.Text = ""
            End If
        Catch ex As Exception
            ShowExceptionMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the ctxtldthguar block, tested against the literal name of its
    ''' correspondence box.
    ''' </summary>
    Private Sub chk3ldnmguardsameascorres_CheckedChanged(sender As Object, e As System.EventArgs) Handles chk3ldnmguardsameascorres.CheckedChanged, chkld3nmguardsameaspermanan.CheckedChanged 'ADDED CHECK BOX FOR SAME AS CORRESPONDENCE ELSE PERMANENT ADDRESS TD 212023
        Try
            If sender.CheckState = CheckState.Checked Then
                ' An empty ctxtldthguarname stops the copy and leaves the box ticked.
                If ctxtldthguarname.Text.Trim() = "" Then
                    Dim dResult As DialogResult
                    dResult = XtraMessageBox.Show("Please Add HUF Karta First..", "CARE-INFORMATION")
                    Exit Sub
                End If
                If sender.Name = "chk3ldnmguardsameascorres" Then
                    ' The partner is cleared before filling, for the same reason as in the other
                    ' blocks.
                    chkld3nmguardsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldthguaradd1.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtldthguaradd2.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtldthguaradd3.Text = gblMainForm.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtldthguarcountry.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecountry.Text
                    ' The lookup setup runs ahead of the state assignment.
                    leldthguarstate_HandleCreated(leldthguarstate, e)
                    leldthguarstate.EditValue = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    leldthguarstate.Text = gblMainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    ctxtldthguarcity.Text = gblMainForm.loUsrGenInfo.ctxtGencorrecity.Text.Trim()
                    ctxtldthguarpin.Text = gblMainForm.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    chk3ldnmguardsameascorres.CheckState = CheckState.Unchecked
                    ctxtldthguaradd1.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtldthguaradd2.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtldthguaradd3.Text = gblMainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtldthguarcountry.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    leldthguarstate.EditValue = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    leldthguarstate.Text = gblMainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    ctxtldthguarcity.Text = gblMainForm.loUsrGenInfo.ctxtGenpermcity.Text.Trim()
                    ctxtldthguarpin.Text = gblMainForm.loUsrGenInfo.ctxtGenpermpin.Text
                End If
            Else
                ' An unticked box blanks all eight assignments of this block.
                ctxtldthguaradd1.Text = ""
                ctxtldthguaradd2.Text = ""
                ctxtldthguaradd3.Text = ""
                ctxtldthguarcountry.Text = ""
                ctxtldthguarcity.Text = ""
                leldthguarstate.EditValue = ""
                leldthguarstate.Text = ""
                ctxtldthguarpin.Text = ""
            End If
        Catch ex As Exception
            ShowExceptionMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the ID proof lookup the first time its window handle is created. Later handle
    ''' creations skip the work because of the DataSource check.
    ''' </summary>
    Private Sub leldnomidproof_HandleCreated(sender As Object, e As System.EventArgs) Handles leldnomidproof.HandleCreated
        Dim SqlQuery As String = String.Empty
        Dim ErrMsg As String = String.Empty
        Try
            With leldnomidproof
                ' The guard keeps a recreated handle from querying again or adding a second
                ' column. If GetData throws, DataSource is never assigned, so the next handle
                ' creation retries.
                If .Properties.DataSource Is Nothing Then
                    ' The query selects from the single-row dual table, so it yields one row whose
                    ' lookupval and lookupdesc are both 'ID PROOF'.
                    SqlQuery &= "select 'ID PROOF' as lookupval,'ID PROOF' as lookupdesc from dual "

                    ' When gblPARA48 is 1, a random Rnd value is saved in gblPARA49 and appended
                    ' to the query text. The query is then written to the debug log and passed
                    ' through EncryptSql before it is sent. GetData receives the same flag.
                    If gblPARA48 = 1 Then
                        gblPARA49 = Rnd()
                        SqlQuery = SqlQuery & " and 18046 = " & gblPARA49
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "My Code " & SqlQuery)
                        SqlQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(SqlQuery, "18079")
                    End If

                    ' The returned data's DefaultView becomes the data source. ErrMsg is passed
                    ' in, but this handler never reads it afterwards.
                    .Properties.DataSource = GetData(SqlQuery, gblSchema114, gblCon114, gblPasswd114(0), ErrMsg, gblPARA48).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Only lookupval appears in the popup, at width 40. Although lookupdesc is
                    ' returned, no column shows it.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookupval", 40, "Lookup Val"))
                    ' Because the display member and the value member are the same column,
                    ' EditValue holds the same text the user sees.
                    .Properties.DisplayMember = "lookupval"
                    .Properties.ValueMember = "lookupval"
                End If
            End With
        Catch ex As Exception
            ShowExceptionMessage(ex, Nothing)
        End Try
    End Sub

End Class
