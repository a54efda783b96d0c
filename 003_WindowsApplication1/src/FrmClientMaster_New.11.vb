' Fills in and clears the KRA-details panel (loUsrKRADetails) hosted on the client master form.
' setkradetails seeds defaults from the client code, global session values (gblPartyType, gblMode,
' gblUserName, gblFundedBy) and the country fields on the general-info panel. It sets today's
' dates, "Y"/"N" flags and India or "Others" country and nationality codes for the first, second
' and third holder editors. clearkradetails returns most of those editors to "N", cInvalid or
' empty text. Option Compare Text makes string comparisons, such as the country checks against
' cCountry, case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports System.Net.Mail
Imports Renci.SshNet

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Seeds the KRA panel for a new entry. The application number copies the client code, and the
    ''' position code comes from the party type below.
    ''' </summary>
    Public Sub setkradetails()
        loUsrKRADetails.ctxtfhkraapplno.Text = ctxtClientCode.Text
        ' Party types 1, 6 and 7 use the user name only when gblMode is 1, and the funder
        ' otherwise. Types 2 and 3 always use the funder, and types 4 and 5 the user name. Any
        ' other party type leaves the position code as it was. Example: party type 6 in mode 2
        ' gets gblFundedBy.
        Select Case gblPartyType
            Case 1, 6, 7
                If gblMode = 1 Then
                    loUsrKRADetails.ctxtfhkraposcode.Text = CStr(gblUserName)
                Else
                    loUsrKRADetails.ctxtfhkraposcode.Text = CStr(gblFundedBy)
                End If
            Case 2, 3
                loUsrKRADetails.ctxtfhkraposcode.Text = CStr(gblFundedBy)
            Case 4
                loUsrKRADetails.ctxtfhkraposcode.Text = CStr(gblUserName)
            Case 5
                loUsrKRADetails.ctxtfhkraposcode.Text = CStr(gblUserName)
        End Select
        loUsrKRADetails.ctxtfhkraentity.Text = cInvalid
        ' Format yields a string, which is converted back to a Date on assignment to DateTime, so
        ' each picker gets today's date.
        loUsrKRADetails.ddpfhkraappldt.DateTime = Format(Today, cDefaultDtFormat)
        loUsrKRADetails.ddpshkrapfraddproofdt.DateTime = Format(Today, cDefaultDtFormat)
        loUsrKRADetails.ddpshkracorraddproofdt.DateTime = Format(Today, cDefaultDtFormat)
        loUsrKRADetails.ddpthkrapfraddproofdt.DateTime = Format(Today, cDefaultDtFormat)
        loUsrKRADetails.ddpthkracorraddproofdt.DateTime = Format(Today, cDefaultDtFormat)
        loUsrKRADetails.ddpFHIncomedate.DateTime = Format(Today, cDefaultDtFormat)
        ' Lookups are set through both EditValue (the stored code) and Text (the caption), and
        ' each pair below follows that pattern, e.g. "01" with "Single" for marital status.
        loUsrKRADetails.lefhkraipvflag.EditValue = "Y"
        loUsrKRADetails.lefhkraipvflag.Text = "Y"
        loUsrKRADetails.lefhkraAnnualIncome.EditValue = cInvalid
        loUsrKRADetails.lefhkraAnnualIncome.Text = cInvalid
        loUsrKRADetails.lefhkraMaritalstatus.EditValue = "01"
        loUsrKRADetails.lefhkraMaritalstatus.Text = "Single"
        ' The first holder's nationality is written three times, here and in the two country
        ' blocks below. The check on the permanent country further down runs last and decides the
        ' final value.
        If loUsrGenInfo.ctxtGenpermcountry.Text.Trim = cCountry Then
            loUsrKRADetails.lefhkranationality.EditValue = "01"
            loUsrKRADetails.lefhkranationality.Text = "Indian"
        Else
            loUsrKRADetails.lefhkranationality.EditValue = "06"
            loUsrKRADetails.lefhkranationality.Text = "Others"
        End If
        loUsrKRADetails.leshkraipvflag.EditValue = "Y"
        loUsrKRADetails.leshkraipvflag.Text = "Y"
        loUsrKRADetails.lethkraipvflag.EditValue = "Y"
        loUsrKRADetails.lethkraipvflag.Text = "Y"

        setkrastate("Maharashtra")
        setkrastate("Mumbai")

        ' A matching correspondence country sets the correspondence country to "91"/"INDIA".
        ' Otherwise that country editor keeps its earlier value and only the nationality changes.
        If loUsrGenInfo.ctxtGencorrecountry.Text.Trim = cCountry Then
            loUsrKRADetails.lefhkracorraddresscountry.EditValue = "91"
            loUsrKRADetails.lefhkracorraddresscountry.Text = "INDIA"
            loUsrKRADetails.lefhkranationality.EditValue = "01"
            loUsrKRADetails.lefhkranationality.Text = "India"
        Else
            loUsrKRADetails.lefhkranationality.EditValue = "06"
            loUsrKRADetails.lefhkranationality.Text = "Others"
        End If
        ' This block runs last, so its nationality pair overrides both earlier ones. A matching
        ' permanent country ends as "01"/"India", not "Indian".
        If loUsrGenInfo.ctxtGenpermcountry.Text.Trim = cCountry Then
            loUsrKRADetails.lefhkrapfrcountry.EditValue = "91"
            loUsrKRADetails.lefhkrapfrcountry.Text = "INDIA"
            loUsrKRADetails.lefhkranationality.EditValue = "01"
            loUsrKRADetails.lefhkranationality.Text = "India"
        Else
            loUsrKRADetails.lefhkranationality.EditValue = "06"
            loUsrKRADetails.lefhkranationality.Text = "Others"
        End If

        loUsrKRADetails.lefhkrapancopyattached.EditValue = "Y"
        loUsrKRADetails.lefhkrapancopyattached.Text = "Y"
        loUsrKRADetails.lefhkrapanexempted.EditValue = "N"
        loUsrKRADetails.lefhkrapanexempted.Text = "N"
        ' With PAN exemption set to "N", the exemption category editor is disabled. The second and
        ' third holders below get the same treatment.
        loUsrKRADetails.lefhkrapancategory.Enabled = False

        ' The second and third holders always get India country and nationality codes, whatever
        ' the general-info country fields contain.
        loUsrKRADetails.leshkracorrcountry.EditValue = "91"
        loUsrKRADetails.leshkracorrcountry.Text = "INDIA"
        loUsrKRADetails.leshkranationality.EditValue = "01"
        loUsrKRADetails.leshkranationality.Text = "India"

        loUsrKRADetails.leshkrapanattached.EditValue = "Y"
        loUsrKRADetails.leshkrapanattached.Text = "Y"
        loUsrKRADetails.leshkrapanexemp.EditValue = "N"
        loUsrKRADetails.leshkrapanexemp.Text = "N"
        loUsrKRADetails.leshkrapanexmpcatg.Enabled = False

        loUsrKRADetails.lethkracorrcountry.EditValue = "91"
        loUsrKRADetails.lethkracorrcountry.Text = "INDIA"
        loUsrKRADetails.lethkranationality.EditValue = "01"
        loUsrKRADetails.lethkranationality.Text = "India"
        loUsrKRADetails.lethkrapancopyattached.EditValue = "Y"
        loUsrKRADetails.lethkrapancopyattached.Text = "Y"
        loUsrKRADetails.lethkrapanexempted.EditValue = "N"
        loUsrKRADetails.lethkrapanexempted.Text = "N"
        loUsrKRADetails.lethkrapanexmpcateg.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets the KRA panel. It does not touch the application number, position code, entity,
    ''' first-holder application date, PAN-exempted flags or the enabled state of the exemption
    ''' category editors.
    ''' </summary>
    Public Sub clearkradetails()
        ' The date pickers are emptied through Text rather than given a DateTime value.
        loUsrKRADetails.ddpshkrapfraddproofdt.Text = ""
        loUsrKRADetails.ddpshkracorraddproofdt.Text = ""
        loUsrKRADetails.ddpthkrapfraddproofdt.Text = ""
        loUsrKRADetails.ddpthkracorraddproofdt.Text = ""
        loUsrKRADetails.ddpFHIncomedate.Text = ""
        ' The IPV flags return to "N" rather than cInvalid, mirroring the "Y" that setkradetails
        ' gives them.
        loUsrKRADetails.lefhkraipvflag.EditValue = "N"
        loUsrKRADetails.lefhkraipvflag.Text = "N"
        loUsrKRADetails.lefhkraAnnualIncome.EditValue = cInvalid
        loUsrKRADetails.lefhkraAnnualIncome.Text = cInvalid
        loUsrKRADetails.lefhkraMaritalstatus.EditValue = cInvalid
        loUsrKRADetails.lefhkraMaritalstatus.Text = cInvalid
        loUsrKRADetails.lefhkraresstatus.EditValue = cInvalid
        loUsrKRADetails.lefhkraresstatus.Text = cInvalid
        loUsrKRADetails.lefhkrapoliticalconn.EditValue = cInvalid
        loUsrKRADetails.lefhkrapoliticalconn.Text = cInvalid
        loUsrKRADetails.lefhkradocsubmproof.EditValue = cInvalid
        loUsrKRADetails.lefhkradocsubmproof.Text = cInvalid
        loUsrKRADetails.lefhkragender.EditValue = cInvalid
        loUsrKRADetails.lefhkragender.Text = cInvalid
        loUsrKRADetails.lefhkranationality.EditValue = cInvalid
        loUsrKRADetails.lefhkranationality.Text = cInvalid
        loUsrKRADetails.leshkraipvflag.EditValue = "N"
        loUsrKRADetails.leshkraipvflag.Text = "N"
        loUsrKRADetails.lethkraipvflag.EditValue = "N"
        loUsrKRADetails.lethkraipvflag.Text = "N"
        loUsrKRADetails.lefhkracorraddressstate.EditValue = cInvalid
        loUsrKRADetails.lefhkracorraddressstate.Text = cInvalid
        loUsrKRADetails.lefhkracorraddresscountry.EditValue = cInvalid
        loUsrKRADetails.lefhkracorraddresscountry.Text = cInvalid
        loUsrKRADetails.lefhkranationality.EditValue = cInvalid
        loUsrKRADetails.lefhkranationality.Text = cInvalid
        loUsrKRADetails.lefhkrapfrstate.EditValue = cInvalid
        loUsrKRADetails.lefhkrapfrstate.Text = cInvalid
        loUsrKRADetails.lefhkrapfrcountry.EditValue = cInvalid
        loUsrKRADetails.lefhkrapfrcountry.Text = cInvalid
        loUsrKRADetails.lefhkranationality.EditValue = cInvalid
        loUsrKRADetails.lefhkranationality.Text = cInvalid
        ' The first holder's PAN-copy flag goes back to "N", while the second and third holders'
        ' PAN flags below become cInvalid.
        loUsrKRADetails.lefhkrapancopyattached.EditValue = "N"
        loUsrKRADetails.lefhkrapancopyattached.Text = "N"
        loUsrKRADetails.leshkracorrcountry.EditValue = cInvalid
        loUsrKRADetails.leshkracorrcountry.Text = cInvalid
        loUsrKRADetails.leshkranationality.EditValue = cInvalid
        loUsrKRADetails.leshkranationality.Text = cInvalid
        loUsrKRADetails.leshkrapanattached.EditValue = cInvalid
        loUsrKRADetails.leshkrapanattached.Text = cInvalid

        loUsrKRADetails.lethkracorrcountry.EditValue = cInvalid
        loUsrKRADetails.lethkracorrcountry.Text = cInvalid
        loUsrKRADetails.lethkranationality.EditValue = cInvalid
        loUsrKRADetails.lethkranationality.Text = cInvalid

        loUsrKRADetails.lethkrapancopyattached.EditValue = cInvalid
        loUsrKRADetails.lethkrapancopyattached.Text = cInvalid
    End Sub
End Class
