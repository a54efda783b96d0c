' Fills the loUsrKRADetails control with starting values before the user edits it. The zip code
' comes from oAppSetting and is chosen by lnAccounttype. The country and nationality lookups
' follow the country text already entered in loUsrGenInfo, and the rest take fixed texts from
' goSysMessage.Following_message. Because Option Compare Text is on, every = string test in this
' file ignores letter case, so a country typed in another case still matches.
Option Compare Text

Partial Public Class frmcdslholdermove
  Inherits DevExpress.XtraEditors.XtraForm

  ''' <summary>
  ''' setkradetails copies this form-level value unchanged into ctxtfhkraapplno and reads it nowhere
  ''' else.
  ''' </summary>
  Private lcapplno As String

  Public Sub setkradetails()
    loUsrKRADetails.ctxtfhkraapplno.Text = lcapplno

    ' Picks the zip source by account type. Types 1, 6 and 7 follow gbytKYCAddress: 1 means
    ' gcCorrZipCode and any other value means gcZipCode. Types 2 and 3 always use gcZipCode, and 4
    ' and 5 always use gcCorrZipCode. For example, type 6 with the flag at 0 gets gcZipCode. A
    ' type outside 1 to 7 leaves the box as it was.
    Select Case lnAccounttype
      Case 1, 6, 7
        If oAppSetting.gbytKYCAddress = 1 Then
          loUsrKRADetails.ctxtfhkraposcode.Text = oAppSetting.gcCorrZipCode
        Else
          loUsrKRADetails.ctxtfhkraposcode.Text = oAppSetting.gcZipCode
        End If
      Case 2, 3
        loUsrKRADetails.ctxtfhkraposcode.Text = oAppSetting.gcZipCode
      Case 4, 5
        loUsrKRADetails.ctxtfhkraposcode.Text = oAppSetting.gcCorrZipCode
    End Select

    loUsrKRADetails.ctxtfhkraentity.Text = goSysMessage.Following_message(135876)
    ' Today has no time part. Format turns it into a string in the pattern from message 1238486,
    ' and that string is converted back to a Date on assignment, so the pattern must be one the
    ' current culture can parse. The same conversion repeats for each date box below.
    loUsrKRADetails.ddpfhkraappldt.DateTime = Format(Today, goSysMessage.Following_message(1238486))
    loUsrKRADetails.ddpshkrapfraddproofdt.DateTime = Format(Today, goSysMessage.Following_message(1238486))
    loUsrKRADetails.ddpshkracorraddproofdt.DateTime = Format(Today, goSysMessage.Following_message(1238486))
    loUsrKRADetails.ddpthkrapfraddproofdt.DateTime = Format(Today, goSysMessage.Following_message(1238486))
    loUsrKRADetails.ddpthkracorraddproofdt.DateTime = Format(Today, goSysMessage.Following_message(1238486))
    loUsrKRADetails.ddpFHIncomedate.DateTime = Format(Today, goSysMessage.Following_message(1238486))
    ' Each lookup gets both EditValue and Text. Usually one message fills both, but for marital
    ' status and nationality the two come from different numbers, so change them in pairs.
    loUsrKRADetails.lefhkraipvflag.EditValue = goSysMessage.Following_message(2193)
    loUsrKRADetails.lefhkraipvflag.Text = goSysMessage.Following_message(2193)
    loUsrKRADetails.lefhkraAnnualIncome.EditValue = goSysMessage.Following_message(5403)
    loUsrKRADetails.lefhkraAnnualIncome.Text = goSysMessage.Following_message(5403)
    loUsrKRADetails.lefhkraMaritalstatus.EditValue = goSysMessage.Following_message(70285)
    loUsrKRADetails.lefhkraMaritalstatus.Text = goSysMessage.Following_message(1384144)

    ' Compares the trimmed permanent-country text against message 1112890, so stray spaces around
    ' the typed country still match.
    If loUsrGenInfo.ctxtGenpermcountry.Text.Trim = goSysMessage.Following_message(1112890) Then
      loUsrKRADetails.lefhkranationality.EditValue = goSysMessage.Following_message(70285)
      loUsrKRADetails.lefhkranationality.Text = goSysMessage.Following_message(1384172)
    Else
      loUsrKRADetails.lefhkranationality.EditValue = goSysMessage.Following_message(70290)
      loUsrKRADetails.lefhkranationality.Text = goSysMessage.Following_message(1384086)
    End If


    loUsrKRADetails.leshkraipvflag.EditValue = goSysMessage.Following_message(2193)
    loUsrKRADetails.leshkraipvflag.Text = goSysMessage.Following_message(2193)
    loUsrKRADetails.lethkraipvflag.EditValue = goSysMessage.Following_message(2193)
    loUsrKRADetails.lethkraipvflag.Text = goSysMessage.Following_message(2193)

    ' The two setkrastate calls run in this order, each with its own looked-up text.
    setkrastate(goSysMessage.Following_message(1373611))

    setkrastate(goSysMessage.Following_message(1373397))

    ' When the correspondence country matches, the correspondence country lookup is filled as
    ' well. Otherwise that lookup is left untouched and only nationality changes.
    If loUsrGenInfo.ctxtGencorrecountry.Text.Trim = goSysMessage.Following_message(1112890) Then
      loUsrKRADetails.lefhkracorraddresscountry.EditValue = goSysMessage.Following_message(1382025)
      loUsrKRADetails.lefhkracorraddresscountry.Text = goSysMessage.Following_message(1112890)
      loUsrKRADetails.lefhkranationality.EditValue = goSysMessage.Following_message(70285)
      loUsrKRADetails.lefhkranationality.Text = goSysMessage.Following_message(1248429)
    Else
      loUsrKRADetails.lefhkranationality.EditValue = goSysMessage.Following_message(70290)
      loUsrKRADetails.lefhkranationality.Text = goSysMessage.Following_message(1248416)
    End If

    ' This is the last place that sets lefhkranationality, so the permanent-country test here
    ' decides the value the box ends with, overriding the choices made above.
    If loUsrGenInfo.ctxtGenpermcountry.Text.Trim = goSysMessage.Following_message(1112890) Then
      loUsrKRADetails.lefhkrapfrcountry.EditValue = goSysMessage.Following_message(1382025)
      loUsrKRADetails.lefhkrapfrcountry.Text = goSysMessage.Following_message(1112890)
      loUsrKRADetails.lefhkranationality.EditValue = goSysMessage.Following_message(70285)
      loUsrKRADetails.lefhkranationality.Text = goSysMessage.Following_message(1248429)
    Else
      loUsrKRADetails.lefhkranationality.EditValue = goSysMessage.Following_message(70290)
      loUsrKRADetails.lefhkranationality.Text = goSysMessage.Following_message(1248416)
    End If

    loUsrKRADetails.lefhkrapancopyattached.EditValue = goSysMessage.Following_message(2193)
    loUsrKRADetails.lefhkrapancopyattached.Text = goSysMessage.Following_message(2193)
    loUsrKRADetails.lefhkrapanexempted.EditValue = goSysMessage.Following_message(2134)
    loUsrKRADetails.lefhkrapanexempted.Text = goSysMessage.Following_message(2134)
    ' The category picker is disabled while the exemption lookup holds its default. The same
    ' pairing repeats for the sh and th sections below.
    loUsrKRADetails.lefhkrapancategory.Enabled = False

    ' The sh and th sections get their country and nationality set without any country check,
    ' unlike the fh section above.
    loUsrKRADetails.leshkracorrcountry.EditValue = goSysMessage.Following_message(1382025)
    loUsrKRADetails.leshkracorrcountry.Text = goSysMessage.Following_message(1112890)

    loUsrKRADetails.leshkranationality.EditValue = goSysMessage.Following_message(70285)
    loUsrKRADetails.leshkranationality.Text = goSysMessage.Following_message(1248429)
    loUsrKRADetails.leshkrapanattached.EditValue = goSysMessage.Following_message(2193)
    loUsrKRADetails.leshkrapanattached.Text = goSysMessage.Following_message(2193)
    loUsrKRADetails.leshkrapanexemp.EditValue = goSysMessage.Following_message(2134)
    loUsrKRADetails.leshkrapanexemp.Text = goSysMessage.Following_message(2134)
    loUsrKRADetails.leshkrapanexmpcatg.Enabled = False


    loUsrKRADetails.lethkracorrcountry.EditValue = goSysMessage.Following_message(1382025)
    loUsrKRADetails.lethkracorrcountry.Text = goSysMessage.Following_message(1112890)
    loUsrKRADetails.lethkranationality.EditValue = goSysMessage.Following_message(70285)
    loUsrKRADetails.lethkranationality.Text = goSysMessage.Following_message(1248429)
    loUsrKRADetails.lethkrapancopyattached.EditValue = goSysMessage.Following_message(2193)
    loUsrKRADetails.lethkrapancopyattached.Text = goSysMessage.Following_message(2193)
    loUsrKRADetails.lethkrapanexempted.EditValue = goSysMessage.Following_message(2134)
    loUsrKRADetails.lethkrapanexempted.Text = goSysMessage.Following_message(2134)
    loUsrKRADetails.lethkrapanexmpcateg.Enabled = False

  End Sub

End Class
