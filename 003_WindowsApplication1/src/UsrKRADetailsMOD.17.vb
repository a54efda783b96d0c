' Keeps part of a KRA details panel in step with the host holder form reached through
' modGlobal.frmcdslholdermove, and fills three lookup editors from form_mstr. The Validated
' handlers copy what was entered into matching fields on the host's NSDL or CDSL detail panels,
' picked by the host's lnAccounttype, or seed the first row of the director grid from the host's
' general-info panel. Each Validated handler first returns when the host's strentitycode is empty,
' so nothing is pushed across before that code is set. The three HandleCreated handlers share one
' pattern: load once, encrypt the query when strcallfrom is KYC, then configure the lookup.
Option Compare Text
Option Explicit On
Imports CCMService.Common

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Unlocks the status group and director grid when the entity field is validated, and when
    ''' arrParams(16) is "4" and the host's PAN marker matches, prefills grid row 0 from the host
    ''' form.
    ''' </summary>
    Private Sub ctxtfhkraentity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtfhkraentity.Validated

        ' In Visual Basic string comparison, Nothing equals "", so an unset entity code also
        ' returns here.
        If "" = modGlobal.frmcdslholdermove.strentitycode Then
            Return
        End If

        ' Under Option Compare Text this test ignores case, so a lowercase "p" also returns before
        ' anything is enabled.
        If sender.text = "P" Then
            Return
        End If

        Me.grpfhkracostatuscommendet.Enabled = True


        ' The grid is set up on the host before it is made editable and before row 0 is written,
        ' so the values below land in the layout that setkragrid builds.
        modGlobal.frmcdslholdermove.setkragrid("UBO")
        Me.grvwkradirector.OptionsBehavior.Editable = True

        If modGlobal.arrParams(16) = "4" Then
            ' Substring(3, 1) reads the fourth character, so "ABCPX1234Y" passes and "ABCFX1234Y"
            ' does not; with Option Compare Text a lowercase "p" also passes, and a value shorter
            ' than four characters makes Substring throw.
            If modGlobal.frmcdslholdermove.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1) = "P" Then
                With Me.grvwkradirector
                    ' Only row 0 is written; any other director rows are left as they are.
                    .SetRowCellValue(0, "RelatedPerPanPassNo", modGlobal.frmcdslholdermove.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerName", modGlobal.frmcdslholdermove.ctxtfhname.Text.ToString.Trim)
                    .SetRowCellValue(0, "IsPoliciallyConnected", Me.lefhkrapoliticalconn.EditValue)
                    .SetRowCellValue(0, "IsPoliciallyConnectedType", Me.lefhkrapoliticalconn.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerPanPassStatus", Me.lefhkraPFRAddproof.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerAddress1", modGlobal.frmcdslholdermove.loUsrGenInfo.ctxtGenpermline1.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerAddress2", modGlobal.frmcdslholdermove.loUsrGenInfo.ctxtGenpermline2.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerAddress3", modGlobal.frmcdslholdermove.loUsrGenInfo.ctxtGenpermline3.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerCity", modGlobal.frmcdslholdermove.loUsrGenInfo.ctxtGenpermcity.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerPincode", modGlobal.frmcdslholdermove.loUsrGenInfo.ctxtGenpermpin.Text.ToString.Trim)
                    ' Both state columns take the lookup's EditValue, while the country column
                    ' takes the lookup's displayed text.
                    .SetRowCellValue(0, "RelatedPerStateId", Me.lefhkrapfrstate.EditValue)
                    .SetRowCellValue(0, "RelatedPerStateOther", Me.ctxtfhkrapfrstateother.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerCountryId", Me.lefhkrapfrcountry.Text.ToString.Trim)
                    .SetRowCellValue(0, "RelatedPerStateOld", Me.lefhkrapfrstate.EditValue)
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the second holder's father or husband name into the depository panel or panels that
    ''' match the host's account type.
    ''' </summary>
    Private Sub ctxtshkrafathername_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtshkrafathername.Validated

        If "" = modGlobal.frmcdslholdermove.strentitycode Then
            Return
        End If

        ' Types 4 and 5 update the NSDL panel, 2 and 3 the CDSL panel, 6 and 7 both; any other
        ' value changes nothing.
        If modGlobal.frmcdslholdermove.lnAccounttype = 4 Or modGlobal.frmcdslholdermove.lnAccounttype = 5 Then

            modGlobal.frmcdslholdermove.loUsrNSDLDetails.ctxtnsdlshfatherhusband.Text = sender.text

        ElseIf modGlobal.frmcdslholdermove.lnAccounttype = 2 Or modGlobal.frmcdslholdermove.lnAccounttype = 3 Then
            modGlobal.frmcdslholdermove.loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = sender.text
        ElseIf modGlobal.frmcdslholdermove.lnAccounttype = 6 Or modGlobal.frmcdslholdermove.lnAccounttype = 7 Then
            modGlobal.frmcdslholdermove.loUsrNSDLDetails.ctxtnsdlshfatherhusband.Text = sender.text
            modGlobal.frmcdslholdermove.loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = sender.text
        End If

    End Sub

    ''' <summary>
    ''' Same routing as the second-holder handler, applied to the third holder's father or husband
    ''' name fields.
    ''' </summary>
    Private Sub ctxtthkrafathername_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtthkrafathername.Validated

        If "" = modGlobal.frmcdslholdermove.strentitycode Then
            Return
        End If

        If modGlobal.frmcdslholdermove.lnAccounttype = 4 Or modGlobal.frmcdslholdermove.lnAccounttype = 5 Then

            modGlobal.frmcdslholdermove.loUsrNSDLDetails.ctxtnsdlthfatherhusband.Text = sender.text
        ElseIf modGlobal.frmcdslholdermove.lnAccounttype = 2 Or modGlobal.frmcdslholdermove.lnAccounttype = 3 Then
            modGlobal.frmcdslholdermove.loUsrCDSLDetails.ctxtcdslthfatherhusband.Text = sender.text
        ElseIf modGlobal.frmcdslholdermove.lnAccounttype = 6 Or modGlobal.frmcdslholdermove.lnAccounttype = 7 Then
            modGlobal.frmcdslholdermove.loUsrNSDLDetails.ctxtnsdlthfatherhusband.Text = sender.text
            modGlobal.frmcdslholdermove.loUsrCDSLDetails.ctxtcdslthfatherhusband.Text = sender.text
        End If

    End Sub

    ''' <summary>
    ''' Loads and configures the lookup when its window handle is created, prepending a "- Select -"
    ''' row to the active form_mstr entries.
    ''' </summary>
    Private Sub leshkraipvflag_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkraipvflag.HandleCreated


        Dim lsSql As String = ""
        Dim lsErr As String = ""


        Try
            ' A handle can be created more than once; this check stops a second query and a second
            ' VALUE column from being added.
            If leshkraipvflag.Properties.DataSource Is Nothing Then

                lsSql = "select upper('' CDSLCODE,'- Select -' VALUE from dual union all select CDSLCODE,VALUE from form_mstr where ACTIVE='Y' AND formname='hldridn') order by VALUE "

                ' For KYC calls the query gets "|" and a fresh Rnd() value appended and is then
                ' encrypted; the random value is also kept in modGlobal.strhidden, and both forms
                ' of the query are written to the debug log.
                If modGlobal.strcallfrom = "KYC" Then
                    modGlobal.strhidden = Rnd()
                    lsSql = lsSql + "|" + modGlobal.strhidden
                    Logger.WriteLog(LogCategory.DEBUG, "kycmodify= " + lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "CCMCDSL")
                    Logger.WriteLog(LogCategory.DEBUG, "kycmoddiy= " + lsSql)
                End If

                ' Binds to the DefaultView of the table returned by fillbind_combo.
                Me.leshkraipvflag.Properties.DataSource = UsrDataBaseOperationMod.fillbind_combo(lsSql, modGlobal.ConnectionStringccm, modGlobal.strDBName, modGlobal.arrUserInfo(0), lsErr, modGlobal.strcallfrom).DefaultView

                With Me.leshkraipvflag.Properties
                    .ShowPopupShadow = False
                    ' With the text editor hidden and the drop-down set to Never, the value is
                    ' chosen by AutoComplete typing, and Space is the close-up key.
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALUE", 20, "1"))
                    .DisplayMember = "VALUE"
                    ' DisplayMember and ValueMember are both VALUE, so EditValue holds the shown
                    ' text, not CDSLCODE.
                    .ValueMember = "VALUE"
                End With
            End If
        Catch ex As Exception
            ' If fillbind_combo throws, DataSource stays Nothing, so the next handle creation runs
            ' the load again.
            modGlobal.HandleError(ex, Nothing)

        End Try

    End Sub
    ''' <summary>
    ''' Same load-once pattern as the other HandleCreated handlers, reading the 'hldrpne' entries.
    ''' </summary>
    Private Sub leshkrapanexemp_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkrapanexemp.HandleCreated


        Dim lsSql As String = ""
        Dim lsErr As String = ""


        Try
            If leshkrapanexemp.Properties.DataSource Is Nothing Then
                lsSql = "select upper('' CDSLCODE,'- Select -' VALUE from dual union all select CDSLCODE,Value " _
                        + "from form_mstr where ACTIVE='Y' and formname='hldrpne') order by VALUE "

                If modGlobal.strcallfrom = "KYC" Then
                    modGlobal.strhidden = Rnd()
                    lsSql = lsSql + "|" + modGlobal.strhidden
                    Logger.WriteLog(LogCategory.DEBUG, "kycmodify= " + lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "CCMCDSL")
                    Logger.WriteLog(LogCategory.DEBUG, "kycmoddiy= " + lsSql)
                End If

                Me.leshkrapanexemp.Properties.DataSource = UsrDataBaseOperationMod.fillbind_combo(lsSql, modGlobal.ConnectionStringccm, modGlobal.strDBName, modGlobal.arrUserInfo(0), lsErr, modGlobal.strcallfrom).DefaultView

                With Me.leshkrapanexemp.Properties
                    .ShowPopupShadow = False
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALUE", 20, "1"))
                    .DisplayMember = "VALUE"
                    .ValueMember = "VALUE"
                End With
            End If
        Catch ex As Exception
            modGlobal.HandleError(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Same load-once pattern, reading the 'hldrppa' entries.
    ''' </summary>
    Private Sub leshkrapanattached_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkrapanattached.HandleCreated


        Dim lsSql As String = ""
        Dim lsErr As String = ""

        Try
            If leshkrapanattached.Properties.DataSource Is Nothing Then
                lsSql = "select upper('' CDSLCODE,'- Select -' VALUE from dual union all select CDSLCODE, VALUE" & _
                        " from form_mstr where ACTIVE='Y' and formname='hldrppa') order by VALUE"

                If modGlobal.strcallfrom = "KYC" Then
                    modGlobal.strhidden = Rnd()
                    lsSql = lsSql + "|" + modGlobal.strhidden
                    Logger.WriteLog(LogCategory.DEBUG, "kycmodify= " + lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "CCMCDSL")
                    Logger.WriteLog(LogCategory.DEBUG, "kycmoddiy= " + lsSql)
                End If

                Me.leshkrapanattached.Properties.DataSource = UsrDataBaseOperationMod.fillbind_combo(lsSql, modGlobal.ConnectionStringccm, modGlobal.strDBName, modGlobal.arrUserInfo(0), lsErr, modGlobal.strcallfrom).DefaultView


                With Me.leshkrapanattached.Properties
                    .ShowPopupShadow = False
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALUE", 20, "1"))
                    .DisplayMember = "VALUE"
                    .ValueMember = "VALUE"
                End With
            End If
        Catch ex As Exception
            ' An error after DataSource is set leaves it non-Nothing, so the load is not repeated
            ' even if the column setup did not finish.
            modGlobal.HandleError(ex, Nothing)


        End Try

    End Sub

End Class
