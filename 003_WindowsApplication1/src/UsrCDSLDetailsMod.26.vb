' Fills two lookup editors with code and description lists from the CCM database once their
' handles exist. It also copies the correspondence or permanent address from the general-info
' control into the third nominee's and the second nominee guardian's address fields when the
' matching checkbox is ticked. Both loaders build a SELECT and, when IsCCMII is 1, append a random
' value, log the query and encrypt it before calling GetDataTable. Each address pair acts as
' mutually exclusive checkboxes, so ticking one clears the other. Option Compare Text makes the
' string equality checks case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Runs when the editor's window handle is created, before it is shown. Because sender is typed
    ''' Object, the With block reaches Properties through late binding.
    ''' </summary>
    Private Sub leCDSLBSDAModReason_HandleCreated(sender As Object, e As EventArgs) Handles leCDSLBSDAModReason.HandleCreated
        Dim lsSQLBSDAReason As String = ""
        Dim lsMsg As String = ""
        Try
            lsSQLBSDAReason = "SELECT TCD_CERSAI_BSDA_REASON_CODE, TCD_CERSAI_BSDA_REASON_DESC FROM T_CDSL_CERSAI_BSDA_REASON ORDER BY TCD_CERSAI_BSDA_REASON_CODE"
            ' Only in IsCCMII mode is the query text altered. Otherwise the plain SQL goes to
            ' GetDataTable unchanged.
            If gblPropertyLDC.IsCCMII = 1 Then
                ' The new random number is stored in the shared gblRNG and appended after cpblnk5.
                ' The logged text therefore differs on each load.
                gblRNG = Rnd()
                lsSQLBSDAReason = lsSQLBSDAReason & gblCommFunc.cpblnk5 & gblRNG

                Logger.WriteLog(LogCategory.Info, gblFuncGetMaker.cpblnk23 & lsSQLBSDAReason)
                ' Logging happens before this line, so the log holds the readable SQL. The
                ' encrypted text uses cpblnk17 as its key and replaces the query that is sent.
                lsSQLBSDAReason = CommonCryptoEngine.EncryptSql(lsSQLBSDAReason, gblFuncGetMaker.cpblnk17)
            End If
            With sender
                ' Only the first entry of CCMServers is used, and IsCCMII is passed along with the
                ' query. If GetDataTable returns Nothing, reading DefaultView throws, and the
                ' Catch hands the error to CatchException, leaving the lookup empty.
                .Properties.DataSource = gblFuncIdb.GetDataTable(lsSQLBSDAReason, gblPropertyLDC.CCMConnection, gblPropertyLDC.CCMDbType, gblPropertyLDC.CCMServers(0), lsMsg, gblPropertyLDC.IsCCMII).DefaultView
                ' The single added column makes the popup list show only the description, with
                ' width 10.
                .Properties.Columns.Add(New LookUpColumnInfo("TCD_CERSAI_BSDA_REASON_DESC", 10, ""))
                .Properties.DisplayMember = "TCD_CERSAI_BSDA_REASON_DESC"
                ' The user sees the description, but EditValue carries the reason code.
                .Properties.ValueMember = "TCD_CERSAI_BSDA_REASON_CODE"
                ' With the text box hidden, a value can only be picked from the list, not typed.
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            gblPropertyLDC.CatchException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads nominee statement codes using the same encrypt-and-bind steps as the BSDA reason
    ''' lookup above.
    ''' </summary>
    Private Sub leCDSLNomineeDetStatement_HandleCreated(sender As Object, e As EventArgs) Handles leCDSLNomineeDetStatement.HandleCreated
        Dim lsSQLNomAfdvtUpd As String = ""
        Dim lsMsg As String = ""
        Try
            lsSQLNomAfdvtUpd = "SELECT TCD_CDSL_NOMINEE_STAT_CODE,TCD_CDSL_NOMINEE_STAT_DESC  FROM T_CDSL_CERSAI_NOM_DET_CODE ORDER BY TCD_CDSL_NOMINEE_STAT_CODE"
            If gblPropertyLDC.IsCCMII = 1 Then
                gblRNG = Rnd()
                lsSQLNomAfdvtUpd = lsSQLNomAfdvtUpd & gblCommFunc.cpblnk5 & gblRNG

                Logger.WriteLog(LogCategory.Info, gblFuncGetMaker.cpblnk23 & lsSQLNomAfdvtUpd)
                lsSQLNomAfdvtUpd = CommonCryptoEngine.EncryptSql(lsSQLNomAfdvtUpd, gblFuncGetMaker.cpblnk17)
            End If
            With sender
                .Properties.DataSource = gblFuncIdb.GetDataTable(lsSQLNomAfdvtUpd, gblPropertyLDC.CCMConnection, gblPropertyLDC.CCMDbType, gblPropertyLDC.CCMServers(0), lsMsg, gblPropertyLDC.IsCCMII).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("TCD_CDSL_NOMINEE_STAT_DESC", 10, ""))
                .Properties.DisplayMember = "TCD_CDSL_NOMINEE_STAT_DESC"
                .Properties.ValueMember = "TCD_CDSL_NOMINEE_STAT_CODE"
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            gblPropertyLDC.CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub chkcdsl3rdnomcorreadd_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl3rdnomcorreadd.CheckedChanged
        Try
            ' Nothing is copied or cleared while cusrid is empty.
            If gblpropertyUsr.cusrid = "" Then
                Exit Sub
            End If
            If ctxtcdsl3rdnomfirstname.Text.Trim = "" Then
                ' Unticking here from code fires this same handler again with CheckState 0, and
                ' that nested call shows the message. So the warning appears once, whether the
                ' user ticked or unticked with a blank name.
                If chkcdsl3rdnomcorreadd.CheckState = 1 Then
                    chkcdsl3rdnomcorreadd.CheckState = 0
                Else
                    XtraMessageBox.Show("First Nominee's Name Need to be Entered", "CDSL")
                End If
                Exit Sub
            End If
            If chkcdsl3rdnomcorreadd.CheckState = 1 Then
                ' Clearing the permanent box first matters. If it was ticked, its handler runs now
                ' and blanks the address fields, and only then are the correspondence values
                ' copied in. Doing this afterwards would wipe the copied address.
                chkcdsl3rdnomperadd.CheckState = 0
                ctxtcdsl3rdnomaddress1.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdsl3rdnomaddress2.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdsl3rdnomaddress3.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdsl3rdnomcity.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdsl3rdnompin.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorrepin.Text
                ' The country is taken from a text box in the general info and set as both
                ' EditValue and Text. It therefore shows even if that text is not a key in the
                ' country lookup.
                lecdsl3rdnomcountry.EditValue = gblpropertyUsr.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdsl3rdnomcountry.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorrecountry.Text

                ' The state, unlike the other fields, comes from a lookup's display text and is
                ' trimmed.
                ctxtcdsl3rdnomstate.Text = gblpropertyUsr.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ' Unticking clears every address field this handler fills, including both the
                ' country's Text and its EditValue.
                ctxtcdsl3rdnomaddress1.Text = ""
                ctxtcdsl3rdnomaddress2.Text = ""
                ctxtcdsl3rdnomaddress3.Text = ""
                ctxtcdsl3rdnomcity.Text = ""
                ctxtcdsl3rdnompin.Text = ""
                lecdsl3rdnomcountry.Text = ""
                lecdsl3rdnomcountry.EditValue = ""
                ctxtcdsl3rdnomstate.Text = ""
            End If
        Catch ex As Exception
            gblPropertyLDC.CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the correspondence handler but copies the permanent address lines, city, pin,
    ''' country and state.
    ''' </summary>
    Private Sub chkcdsl3rdnomperadd_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl3rdnomperadd.CheckedChanged
        Try
            If gblpropertyUsr.cusrid = "" Then
                Exit Sub
            End If
            If ctxtcdsl3rdnomfirstname.Text.Trim = "" Then
                If chkcdsl3rdnomperadd.CheckState = 1 Then
                    chkcdsl3rdnomperadd.CheckState = 0
                Else
                    XtraMessageBox.Show("First Nominee's Name Need to be Entered", "CDSL")
                End If
                Exit Sub
            End If

            If chkcdsl3rdnomperadd.CheckState = 1 Then
                ' Setting the correspondence box to 0 first lets its Else branch blank the fields
                ' before the permanent values are written.
                chkcdsl3rdnomcorreadd.CheckState = 0
                ctxtcdsl3rdnomaddress1.Text = gblpropertyUsr.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdsl3rdnomaddress2.Text = gblpropertyUsr.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdsl3rdnomaddress3.Text = gblpropertyUsr.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdsl3rdnomcity.Text = gblpropertyUsr.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdsl3rdnompin.Text = gblpropertyUsr.loUsrGenInfo.ctxtGenpermpin.Text
                lecdsl3rdnomcountry.EditValue = gblpropertyUsr.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdsl3rdnomcountry.Text = gblpropertyUsr.loUsrGenInfo.ctxtGenpermcountry.Text
                ctxtcdsl3rdnomstate.Text = gblpropertyUsr.loUsrGenInfo.leGenpermstate.Text.Trim
            Else
                ctxtcdsl3rdnomaddress1.Text = ""
                ctxtcdsl3rdnomaddress2.Text = ""
                ctxtcdsl3rdnomaddress3.Text = ""
                ctxtcdsl3rdnomcity.Text = ""
                ctxtcdsl3rdnompin.Text = ""
                lecdsl3rdnomcountry.Text = ""
                lecdsl3rdnomcountry.EditValue = ""
                ctxtcdsl3rdnomstate.Text = ""
            End If
        Catch ex As Exception
            gblPropertyLDC.CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The guardian group is editable only while the second nominee is marked as a minor. Values
    ''' already entered stay in place when it is disabled.
    ''' </summary>
    Private Sub chkcdsl2ndnomminor_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl2ndnomminor.CheckedChanged
        If chkcdsl2ndnomminor.Checked = True Then
            grpcdsl2ndNmguardiandet.Enabled = True

        Else
            grpcdsl2ndNmguardiandet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enable rule for the third nominee's guardian group.
    ''' </summary>
    Private Sub chkcdsl3rdnomminor_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl3rdnomminor.CheckedChanged
        If chkcdsl3rdnomminor.Checked = True Then
            grpcdsl3rdNmguardiandet.Enabled = True

        Else
            grpcdsl3rdNmguardiandet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the nominee handlers, the name check here applies only when ticking. Unticking always
    ''' clears the guardian address, even with a blank name.
    ''' </summary>
    Private Sub chk2ndnmguardiancorreadd_CheckedChanged(sender As Object, e As EventArgs) Handles chk2ndnmguardiancorreadd.CheckedChanged
        Try
            If gblpropertyUsr.cusrid = "" Then
                Exit Sub
            End If

            If chk2ndnmguardiancorreadd.CheckState = 1 Then
                ' A blank guardian first name blocks the copy.
                If ctxtcdsl2ndnmguarfirstname.Text.Trim = "" Then
                    Dim ldlgResult As DialogResult = XtraMessageBox.Show("First Nominee's Minor Guardian's Name Need to be Entered", "CDSL")
                    ' Resetting the box from code re-enters this handler with CheckState 0, whose
                    ' Else branch blanks the guardian address fields.
                    chk2ndnmguardiancorreadd.CheckState = 0
                    Exit Sub
                End If
                ' Clearing the permanent-address box before copying lets its own handler finish
                ' first, so these correspondence values are not overwritten.
                chk2ndnmguardianpermeadd.CheckState = 0
                ctxtcdsl2ndnmguaraddress1.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdsl2ndnmguaraddress2.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdsl2ndnmguaraddress3.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdsl2ndnmguarcity.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdsl2ndnmguarpin.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorrepin.Text
                lecdsl2ndnmguarcountry.EditValue = gblpropertyUsr.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdsl2ndnmguarcountry.Text = gblpropertyUsr.loUsrGenInfo.ctxtGencorrecountry.Text

                ' As with the nominee, the state is read from the lookup's display text and
                ' trimmed, while the country comes from a plain text box.
                ctxtcdsl2ndnmguardianstate.Text = gblpropertyUsr.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ctxtcdsl2ndnmguaraddress1.Text = ""
                ctxtcdsl2ndnmguaraddress2.Text = ""
                ctxtcdsl2ndnmguaraddress3.Text = ""
                ctxtcdsl2ndnmguarcity.Text = ""
                ctxtcdsl2ndnmguarpin.Text = ""
                lecdsl2ndnmguarcountry.Text = ""
                lecdsl2ndnmguarcountry.EditValue = ""
                ctxtcdsl2ndnmguardianstate.Text = ""
            End If

        Catch ex As Exception
            ' Any error, such as loUsrGenInfo being Nothing, is passed to CatchException rather
            ' than raised to the checkbox event.
            gblPropertyLDC.CatchException(ex, Nothing)
        End Try
    End Sub


End Class
