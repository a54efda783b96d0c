' Saves a client profile-modification request by calling one of two
' ZENSATRO.PK_PROFILEMODIFICATION stored procedures, chosen from the form's current state. Option
' Compare Text makes every = and <> between strings in this file case-insensitive, so the
' leoption.Text tests match whatever the letter case. CallProcedure first checks the attached
' document and, for Branch logins, that each ticked section was actually modified. Then, depending
' on gLoginType, mCucat and leoption.Text, it may zip and FTP the document, and it builds a list
' of ¥-separated parameter strings. It runs the procedure through ModDataCall.LD_ExecProcedure,
' reads the reply's two-character prefix to decide success, and passes the cleaned reply back
' through lcReturnMsg.
Option Compare Text

#Region " IMPORTS "
Imports System
Imports System.DirectoryServices
Imports System.Collections
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraScheduler
Imports System.Web.Services
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Security.Principal

Imports System.Net.Mail
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraReports.Design
Imports DevExpress.Office.Services
Imports DevExpress.XtraRichEdit.API.Native

Imports ITEXT = iTextSharp.text
Imports ITEXTMARK = iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports DevExpress.XtraSpellChecker
Imports DevExpress.Utils
Imports CCMUpdate.UpdateHelper
#End Region

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns True only after a reply that starts with 99, and False after a 01 reply or any other
    ''' reply. Every Exit Function and the Catch path leave the result unset, so the caller then
    ''' gets Nothing, not False. With no As clause the function returns Object. lcReturnMsg is
    ''' written only on the True path; otherwise it keeps whatever the caller passed in.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String)
        Try
            Dim lcArcordSplit() As String
            Dim lcProcedureReturnMessage As Object
            Dim lcProcedureName As String

            Dim lcProcedureParams As ArrayList
            Dim lcUpdateStr As String = ""
            Dim lcSctStatus As String = ""
            Dim lnR3 As Integer

            ' A Branch login must have a document attached before saving. The one exception is the
            ' Verified At Branch option, which goes through with an empty grid or an empty file
            ' path.
            If gLoginType.ToString.Trim = "Branch" Then
                lcUpdateStr = "I"
                ' An empty grid means no document was attached at all.
                If grVwClientList.RowCount = 0 Then
                    If leoption.Text = "Verified At Branch" Then

                    Else
                        XtraMessageBox.Show("Please Upload the docuemt", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If

                Else
                    ' Only CFILEPATH in the first grid row is checked; no other row is looked at
                    ' here.
                    If grVwClientList.GetRowCellValue(0, "CFILEPATH").ToString.Trim = "" Then
                        If leoption.Text = "Verified At Branch" Then
                        Else
                            XtraMessageBox.Show("Please Upload the docuemt", "ZENSATRO - Profile Modification")
                            Exit Function
                        End If
                    End If
                End If
            Else
                ' For every non-Branch login, the option text is mapped to a one-letter status
                ' that is later sent as icStatus: B, V, T, R or X. Any other option text leaves
                ' lcSctStatus empty. Branch logins never set it, so it stays empty on their path.
                lcUpdateStr = "U"
                If leoption.Text = "Verified At Branch" Then
                    lcSctStatus = "B"
                ElseIf leoption.Text = "Verified At H.O." Then
                    lcSctStatus = "V"
                ElseIf leoption.Text = "Update In LD" Then
                    lcSctStatus = "T"
                ElseIf leoption.Text = "Rejection At H.O." Then
                    lcSctStatus = "R"

                ElseIf leoption.Text = "Discard At H.O." Then
                    lcSctStatus = "X"
                End If

            End If

            ' Validation

            If gLoginType.ToString.Trim = "Branch" And leoption.Text <> "Verified At Branch" And CurrentStatus <> "R" Then
                ' This block runs only for a Branch login whose option is not Verified At Branch
                ' and whose CurrentStatus is not R. Each ticked section must have its own modified
                ' flag set, or boolMandatory must be True. The first ticked section that fails
                ' shows its message and stops the save before any upload or database call.
                If chkClientDetails.Checked = True Then
                    ' For example, with chkClientDetails ticked, boolClientDetails False and
                    ' boolMandatory False, the message appears and the method ends; setting either
                    ' flag to True lets this check pass and moves on to the next section.
                    If boolClientDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Client Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                If chkAddressDetails.Checked = True Then
                    If boolAddressDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Address Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkContactDetails.Checked = True Then
                    If boolContactDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Contact Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkNomineeDetails.Checked = True Then
                    If boolNomineeDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Nominee Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                If chkProxyDetails.Checked = True Then
                    If boolProxyDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Proxy Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkauthorequest.Checked = True Then
                    If boolAuthoDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Autho Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkclstatus.Checked = True Then
                    If boolClientStatusDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Client Status Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkOnlineDiet.Checked = True Then
                    If boolODINDietDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the ODIN Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkMobileTrading.Checked = True Then
                    If boolMobileTrading = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Moble Trading Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkMarginTrading.Checked = True Then
                    If boolMarginTrading = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Margin Trading Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                If chkpromotional.Checked = True Then
                    If boolPromotionalSMS = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Promotional SMS Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                If chkSebiretain.Checked = True Then
                    If boolSEBI10000retain = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the SEBI 10000 retain Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                If chkSchemecode.Checked = True Then
                    If boolSchemeCode = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Scheme Code Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                If chkAnnualIncome.Checked = True Then
                    If boolAnnualIncomeDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Annual Income Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                If chkUserDefined.Checked = True Then
                    If boolUserDefinedDetails = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the User Defined Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If

                ''' Adhar Update Details 
                If chkAdharUpdate.Checked = True Then
                    If boolAadharupdate = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Aadhar Number Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                If chkCategoryChange.Checked = True Then
                    If boolCategorychange = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Category change Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                'Internet trading
                If chkInternetTrading.Checked = True Then
                    If boolInternetTrading = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Internet Trading Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
                ' Location change is the last section checked. The bank, DP, segment, other,
                ' cheque, coparcener and chkODINdiet boxes get no such check in this block and go
                ' straight into the parameter lists.
                If chkLocationChange.Checked = True Then


                    If boolLocationChange = False And boolMandatory = False Then
                        XtraMessageBox.Show("Without any modification at Branch , user can not Save the Location Changes Details ", "ZENSATRO - Profile Modification")
                        Exit Function
                    End If
                End If
            End If


            ' A new list is built on every call, so no parameters from an earlier save carry over.
            lcProcedureParams = New ArrayList
            lcProcedureName = String.Empty
            ' Three routes follow. A new Branch request (mCucat I) always uploads the document and
            ' calls SP_PROFILEUPDATE with iuact I. A Branch update (mCucat U) either accepts the
            ' request or resends it with iuact U. Everything else takes the final Else.
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then

                ' The document is read from a DOCUMENT subfolder of gcLocalOutPutFolder, named by
                ' uploadfilename, and the zip is written beside it with .zip appended. For
                ' example, scan1 gives DOCUMENT/scan1 and DOCUMENT/scan1.zip.
                Dim lcFileName As String = gcLocalOutPutFolder + "/DOCUMENT/" & uploadfilename

                Dim lczipfilename As String = gcLocalOutPutFolder + "/DOCUMENT/" & uploadfilename & ".zip"

                ' DoZipDir takes the source path, the target zip path and the bare file name. Its
                ' result is not tested, so only the FTP step can stop the save here.
                Call DoZipDir(lcFileName, lczipfilename, uploadfilename)
                ' The transfer runs before the stored procedure, so a failed FTP ends the save
                ' with no database call. The port is Val of the trimmed setting: 21 gives 21, and
                ' a non-numeric string gives 0.
                If Ftp_Transfer(gcLocalOutPutFolder + "/DOCUMENT/" & uploadfilename & ".zip", gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") = False Then
                    MessageBox.Show("Unable to transfer file through ftp.")
                    Exit Function
                End If

                With lcProcedureParams
                    .Add("oresult¥O¥C¥")
                    .Add("iuact¥I¥C¥I")
                    .Add("intrannumber¥I¥N¥" & CurrentTransNumber)
                    .Add("icclientcode¥I¥C¥" & CurrentClientCode)
                    .Add("incommonclientnumber¥I¥N¥" & CurrentCommonClientNumber)
                    .Add("icfirmnumber¥I¥C¥" & CurrentFirmNumber)
                    ' A ticked section is sent as Y and an unticked one as N. IIf evaluates both
                    ' of its branches, and here both are literals.
                    .Add("icbankflag¥I¥C¥" & IIf(chkbankdetails.Checked = True, "Y", "N"))
                    .Add("icdpflag¥I¥C¥" & IIf(chkDpDetails.Checked = True, "Y", "N"))
                    .Add("icaddressflag¥I¥C¥" & IIf(chkAddressDetails.Checked = True, "Y", "N"))
                    .Add("iccontactflag¥I¥C¥" & IIf(chkContactDetails.Checked = True, "Y", "N"))
                    ' Flags written as a fixed N are sent that way on every SP_PROFILEUPDATE path,
                    ' whatever the form shows.
                    .Add("icpoaflag¥I¥C¥" & "N")
                    .Add("icthirdpartyflag¥I¥C¥" & "N")
                    .Add("ictradeacclosureflag¥I¥C¥" & IIf(chkclstatus.Checked = True, "Y", "N"))
                    .Add("icdematacclosureflag¥I¥C¥" & "N")
                    .Add("icsegmentupdatedflag¥I¥C¥" & IIf(chkSegmentdetails.Checked = True, "Y", "N"))
                    .Add("icdormantflag¥I¥C¥" & "N")
                    .Add("icexposureschemeflag¥I¥C¥" & "N")
                    .Add("icsmsflag¥I¥C¥" & "N")
                    .Add("icnominationflag¥I¥C¥" & IIf(chkNomineeDetails.Checked = True, "Y", "N"))
                    .Add("icsignatureflag¥I¥C¥" & "N")
                    .Add("icpanflag¥I¥C¥" & "N")
                    .Add("icecontractflag¥I¥C¥" & "N")
                    .Add("icnamechangeflag¥I¥C¥" & "N")
                    .Add("iconlinedietflag¥I¥C¥" & IIf(chkOnlineDiet.Checked = True, "Y", "N"))
                    ' The im entries send the file names held in the form's mc fields as they
                    ' stand when CallProcedure runs, along with the directory from GetOutputPath.
                    ' This method neither creates nor checks those files.
                    .Add("icfiledir¥I¥C¥" & GetOutputPath())
                    .Add("imfileparam¥I¥C¥" & mcinParamFileName)
                    .Add("imbankdetails¥I¥C¥" & mcbankFileName)
                    .Add("imdpdetails¥I¥C¥" & mcDpFileName)
                    .Add("imsegmentfile¥I¥C¥" & mcSegmentFileName)
                    .Add("impoafile¥I¥C¥" & mcPoaFileName)
                    .Add("icbranchcode¥I¥C¥" & CurrentBranchCode)
                    .Add("icidproofflag¥I¥C¥" & "N")
                    .Add("icdpnominationflag¥I¥C¥" & "N")
                    ' Today in ddMMyyyy form gives eight digits with no separators. The final list
                    ' sends the same parameter with date separators instead.
                    .Add("icDatePart¥I¥C¥" & Format(Today, "ddMMyyyy"))
                    .Add("icusername¥I¥C¥" & gcUserId)
                    .Add("icAuthorisationflag¥I¥C¥" & IIf(chkauthorequest.Checked = True, "Y", "N"))
                    .Add("icannualincomeflag¥I¥C¥" & IIf(chkAnnualIncome.Checked = True, "Y", "N"))
                    .Add("icdelinkingflag¥I¥C¥" & "N")
                    .Add("imChangesfile¥I¥C¥" & mcchangedtFileName)
                    .Add("icdelinkremark¥I¥C¥" & " ")
                    .Add("icotherflag¥I¥C¥" & IIf(chkOtherDetails.Checked = True, "Y", "N"))
                    .Add("icproxyflag¥I¥C¥" & IIf(chkProxyDetails.Checked = True, "Y", "N"))
                    .Add("icclientdtflag¥I¥C¥" & IIf(chkClientDetails.Checked = True, "Y", "N"))
                    .Add("icmargintradeflag¥I¥C¥" & IIf(chkMarginTrading.Checked = True, "Y", "N"))
                    .Add("icsebiretainflag¥I¥C¥" & IIf(chkSebiretain.Checked = True, "Y", "N"))
                    .Add("icpromotionalsmsflag¥I¥C¥" & IIf(chkpromotional.Checked = True, "Y", "N"))
                    .Add("icmobiletrading¥I¥C¥" & IIf(chkMobileTrading.Checked = True, "Y", "N"))
                    ' chkODINdiet feeds icoditdiet and chkOnlineDiet feeds iconlinedietflag; they
                    ' are two separate boxes.
                    .Add("icoditdiet¥I¥C¥" & IIf(chkODINdiet.Checked = True, "Y", "N"))
                    .Add("icschemecode¥I¥C¥" & IIf(chkSchemecode.Checked = True, "Y", "N"))
                    .Add("iccheckdetails¥I¥C¥" & IIf(chkCheckEntry.Checked = True, "Y", "N"))
                    .Add("imcheckdtfile¥I¥C¥" & mcChequeFileName)
                    .Add("inserialno¥I¥N¥" & CurrentSerialNumber)
                    .Add("icuserdefinedflag¥I¥C¥" & IIf(chkUserDefined.Checked = True, "Y", "N"))
                    .Add("imuserdefindfile¥I¥C¥" & mcUserDefinedFileName)
                    .Add("icAdharupdateflag¥I¥C¥" & IIf(chkAdharUpdate.Checked = True, "Y", "N"))
                    .Add("icCategorychangeflag¥I¥C¥" & IIf(chkCategoryChange.Checked = True, "Y", "N"))
                    .Add("icInternetTradingflag¥I¥C¥" & IIf(chkInternetTrading.Checked = True, "Y", "N"))
                    .Add("icCoparcenerdetailsflag¥I¥C¥" & IIf(chkkraCoparcener.Checked = True, "Y", "N")) ''icCoparcenerdetailsflag
                    .Add("imkradirectorfile¥I¥C¥" & mckradirectorFileName)
                    .Add("iclocatinchangeflagflag¥I¥C¥" & IIf(chkLocationChange.Checked = True, "Y", "N")) 'iclocatinchangeflagflag

                End With

                ' This list and the other two SP_PROFILEUPDATE lists carry the same names in the
                ' same order. They differ only in the iuact value and in the icDatePart format.
                lcProcedureName = "ZENSATRO.PK_PROFILEMODIFICATION.SP_PROFILEUPDATE"
            ElseIf gLoginType.ToString.Trim = "Branch" And mCucat = "U" Then
                ' On an update, the document is zipped and sent again only when the option is not
                ' Verified At Branch. This matches the earlier document check, which lets that
                ' option through without a file.
                If leoption.Text <> "Verified At Branch" Then


                    Dim lcFileName As String = gcLocalOutPutFolder + "/DOCUMENT/" & uploadfilename

                    Dim lczipfilename As String = gcLocalOutPutFolder + "/DOCUMENT/" & uploadfilename & ".zip"

                    Call DoZipDir(lcFileName, lczipfilename, uploadfilename)
                    ' As on the new-request path, a failed transfer ends the method before any
                    ' procedure is chosen.
                    If Ftp_Transfer(gcLocalOutPutFolder + "/DOCUMENT/" & uploadfilename & ".zip", gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") = False Then
                        MessageBox.Show("Unable to transfer file through ftp.")
                        Exit Function
                    End If
                End If

                If leoption.Text = "Verified At Branch" Then

                    ' inRequestType is 7 when chkclstatus is ticked and 0 otherwise. The other
                    ' sp_RequestAcceptReject path always sends 0.
                    lnR3 = 0
                    If chkclstatus.Checked Then lnR3 = 7


                    ' sp_RequestAcceptReject gets a short list of ten entries, compared with the
                    ' long section list that SP_PROFILEUPDATE receives.
                    With lcProcedureParams
                        .Add("oresult¥O¥C¥")
                        ' The status here is fixed at B, not taken from lcSctStatus, which Branch
                        ' logins never fill.
                        .Add("icStatus¥I¥C¥" & "B")
                        .Add("intrannumber¥I¥N¥" & CurrentTransNumber)
                        .Add("incommonclientnumber¥I¥N¥" & CurrentCommonClientNumber)
                        .Add("icfirmnumber¥I¥C¥" & CurrentFirmNumber)
                        .Add("icBranchCode¥I¥C¥" & CurrentBranchCode)
                        .Add("inRequestType¥I¥N¥" & lnR3)
                        ' An entry with nothing after its last ¥ is sent with an empty value.
                        ' icCallconfirm is empty on both sp_RequestAcceptReject paths.
                        .Add("icRejectionReason¥I¥C¥")
                        .Add("icCallconfirm¥I¥C¥")
                        .Add("icusername¥I¥C¥" & gcUserId)

                    End With
                    lcProcedureName = "ZENSATRO.PK_PROFILEMODIFICATION.sp_RequestAcceptReject"
                Else
                    With lcProcedureParams
                        .Add("oresult¥O¥C¥")
                        .Add("iuact¥I¥C¥U")
                        .Add("intrannumber¥I¥N¥" & CurrentTransNumber)
                        .Add("icclientcode¥I¥C¥" & CurrentClientCode)
                        .Add("incommonclientnumber¥I¥N¥" & CurrentCommonClientNumber)
                        .Add("icfirmnumber¥I¥C¥" & CurrentFirmNumber)
                        .Add("icbankflag¥I¥C¥" & IIf(chkbankdetails.Checked = True, "Y", "N"))
                        .Add("icdpflag¥I¥C¥" & IIf(chkDpDetails.Checked = True, "Y", "N"))
                        .Add("icaddressflag¥I¥C¥" & IIf(chkAddressDetails.Checked = True, "Y", "N"))
                        .Add("iccontactflag¥I¥C¥" & IIf(chkContactDetails.Checked = True, "Y", "N"))
                        .Add("icpoaflag¥I¥C¥" & "N")
                        .Add("icthirdpartyflag¥I¥C¥" & "N")
                        .Add("ictradeacclosureflag¥I¥C¥" & IIf(chkclstatus.Checked = True, "Y", "N"))
                        .Add("icdematacclosureflag¥I¥C¥" & "N")
                        .Add("icsegmentupdatedflag¥I¥C¥" & IIf(chkSegmentdetails.Checked = True, "Y", "N"))
                        .Add("icdormantflag¥I¥C¥" & "N")
                        .Add("icexposureschemeflag¥I¥C¥" & "N")
                        .Add("icsmsflag¥I¥C¥" & "N")
                        .Add("icnominationflag¥I¥C¥" & IIf(chkNomineeDetails.Checked = True, "Y", "N"))
                        .Add("icsignatureflag¥I¥C¥" & "N")
                        .Add("icpanflag¥I¥C¥" & "N")
                        .Add("icecontractflag¥I¥C¥" & "N")
                        .Add("icnamechangeflag¥I¥C¥" & "N")
                        .Add("iconlinedietflag¥I¥C¥" & IIf(chkOnlineDiet.Checked = True, "Y", "N"))
                        .Add("icfiledir¥I¥C¥" & GetOutputPath())
                        .Add("imfileparam¥I¥C¥" & mcinParamFileName)
                        .Add("imbankdetails¥I¥C¥" & mcbankFileName)
                        .Add("imdpdetails¥I¥C¥" & mcDpFileName)
                        .Add("imsegmentfile¥I¥C¥" & mcSegmentFileName)
                        .Add("impoafile¥I¥C¥" & mcPoaFileName)
                        .Add("icbranchcode¥I¥C¥" & CurrentBranchCode)
                        .Add("icidproofflag¥I¥C¥" & "N")
                        .Add("icdpnominationflag¥I¥C¥" & "N")
                        .Add("icDatePart¥I¥C¥" & Format(Today, "ddMMyyyy"))
                        .Add("icusername¥I¥C¥" & gcUserId)
                        .Add("icAuthorisationflag¥I¥C¥" & IIf(chkauthorequest.Checked = True, "Y", "N"))
                        .Add("icannualincomeflag¥I¥C¥" & IIf(chkAnnualIncome.Checked = True, "Y", "N"))
                        .Add("icdelinkingflag¥I¥C¥" & "N")
                        .Add("imChangesfile¥I¥C¥" & mcchangedtFileName)
                        .Add("icdelinkremark¥I¥C¥" & " ")
                        .Add("icotherflag¥I¥C¥" & IIf(chkOtherDetails.Checked = True, "Y", "N"))
                        .Add("icproxyflag¥I¥C¥" & IIf(chkProxyDetails.Checked = True, "Y", "N"))
                        .Add("icclientdtflag¥I¥C¥" & IIf(chkClientDetails.Checked = True, "Y", "N"))
                        .Add("icmargintradeflag¥I¥C¥" & IIf(chkMarginTrading.Checked = True, "Y", "N"))
                        .Add("icsebiretainflag¥I¥C¥" & IIf(chkSebiretain.Checked = True, "Y", "N"))
                        .Add("icpromotionalsmsflag¥I¥C¥" & IIf(chkpromotional.Checked = True, "Y", "N"))
                        .Add("icmobiletrading¥I¥C¥" & IIf(chkMobileTrading.Checked = True, "Y", "N"))
                        .Add("icoditdiet¥I¥C¥" & IIf(chkODINdiet.Checked = True, "Y", "N"))
                        .Add("icschemecode¥I¥C¥" & IIf(chkSchemecode.Checked = True, "Y", "N"))
                        .Add("iccheckdetails¥I¥C¥" & IIf(chkCheckEntry.Checked = True, "Y", "N"))
                        .Add("imcheckdtfile¥I¥C¥" & mcChequeFileName)
                        .Add("inserialno¥I¥N¥" & CurrentSerialNumber)
                        .Add("icuserdefinedflag¥I¥C¥" & IIf(chkUserDefined.Checked = True, "Y", "N"))
                        .Add("imuserdefindfile¥I¥C¥" & mcUserDefinedFileName)
                        .Add("icAdharupdateflag¥I¥C¥" & IIf(chkAdharUpdate.Checked = True, "Y", "N"))
                        .Add("icCategorychangeflag¥I¥C¥" & IIf(chkCategoryChange.Checked = True, "Y", "N"))
                        .Add("icInternetTradingflag¥I¥C¥" & IIf(chkInternetTrading.Checked = True, "Y", "N"))
                        .Add("icCoparcenerdetailsflag¥I¥C¥" & IIf(chkkraCoparcener.Checked = True, "Y", "N")) ''icCoparcenerdetailsflag
                        .Add("imkradirectorfile¥I¥C¥" & mckradirectorFileName)
                        .Add("iclocatinchangeflagflag¥I¥C¥" & IIf(chkLocationChange.Checked = True, "Y", "N")) 'iclocatinchangeflagflag
                    End With

                    lcProcedureName = "ZENSATRO.PK_PROFILEMODIFICATION.SP_PROFILEUPDATE"
                End If

            Else
                If leoption.Text = "Verified At H.O." Or leoption.Text = "Update In LD" Or leoption.Text = "Rejection At H.O." Or leoption.Text = "Discard At H.O." Then
                    With lcProcedureParams
                        .Add("oresult¥O¥C¥")
                        .Add("icStatus¥I¥C¥" & lcSctStatus)
                        .Add("intrannumber¥I¥N¥" & CurrentTransNumber)
                        .Add("incommonclientnumber¥I¥N¥" & CurrentCommonClientNumber)
                        .Add("icfirmnumber¥I¥C¥" & CurrentFirmNumber)
                        .Add("icBranchCode¥I¥C¥" & CurrentBranchCode)
                        .Add("inRequestType¥I¥N¥" & 0)
                        ' The rejection reason is the trimmed remark box. It is sent with all four
                        ' statuses, not only with R.
                        .Add("icRejectionReason¥I¥C¥" & ctxtRejectionRemark.Text.Trim)
                        .Add("icCallconfirm¥I¥C¥")
                        .Add("icusername¥I¥C¥" & gcUserId)

                    End With

                    lcProcedureName = "ZENSATRO.PK_PROFILEMODIFICATION.sp_RequestAcceptReject"
                Else
                    ' No upload happens on this path before the file-name parameters are sent.
                    With lcProcedureParams
                        .Add("oresult¥O¥C¥")
                        .Add("iuact¥I¥C¥U")
                        .Add("intrannumber¥I¥N¥" & CurrentTransNumber)
                        .Add("icclientcode¥I¥C¥" & CurrentClientCode)
                        .Add("incommonclientnumber¥I¥N¥" & CurrentCommonClientNumber)
                        .Add("icfirmnumber¥I¥C¥" & CurrentFirmNumber)
                        .Add("icbankflag¥I¥C¥" & IIf(chkbankdetails.Checked = True, "Y", "N"))
                        .Add("icdpflag¥I¥C¥" & IIf(chkDpDetails.Checked = True, "Y", "N"))
                        .Add("icaddressflag¥I¥C¥" & IIf(chkAddressDetails.Checked = True, "Y", "N"))
                        .Add("iccontactflag¥I¥C¥" & IIf(chkContactDetails.Checked = True, "Y", "N"))
                        .Add("icpoaflag¥I¥C¥" & "N")
                        .Add("icthirdpartyflag¥I¥C¥" & "N")
                        .Add("ictradeacclosureflag¥I¥C¥" & IIf(chkclstatus.Checked = True, "Y", "N"))
                        .Add("icdematacclosureflag¥I¥C¥" & "N")
                        .Add("icsegmentupdatedflag¥I¥C¥" & IIf(chkSegmentdetails.Checked = True, "Y", "N"))
                        .Add("icdormantflag¥I¥C¥" & "N")
                        .Add("icexposureschemeflag¥I¥C¥" & "N")
                        .Add("icsmsflag¥I¥C¥" & "N")
                        .Add("icnominationflag¥I¥C¥" & IIf(chkNomineeDetails.Checked = True, "Y", "N"))
                        .Add("icsignatureflag¥I¥C¥" & "N")
                        .Add("icpanflag¥I¥C¥" & "N")
                        .Add("icecontractflag¥I¥C¥" & "N")
                        .Add("icnamechangeflag¥I¥C¥" & "N")
                        .Add("iconlinedietflag¥I¥C¥" & IIf(chkOnlineDiet.Checked = True, "Y", "N"))
                        .Add("icfiledir¥I¥C¥" & GetOutputPath())
                        .Add("imfileparam¥I¥C¥" & mcinParamFileName)
                        .Add("imbankdetails¥I¥C¥" & mcbankFileName)
                        .Add("imdpdetails¥I¥C¥" & mcDpFileName)
                        .Add("imsegmentfile¥I¥C¥" & mcSegmentFileName)
                        .Add("impoafile¥I¥C¥" & mcPoaFileName)
                        .Add("icbranchcode¥I¥C¥" & CurrentBranchCode)
                        .Add("icidproofflag¥I¥C¥" & "N")
                        .Add("icdpnominationflag¥I¥C¥" & "N")
                        ' DateTime.Now formatted as dd/MM/yyyy puts the current culture's date
                        ' separator in place of each slash, unlike the plain ddMMyyyy form in the
                        ' Branch lists.
                        .Add("icDatePart¥I¥C¥" & DateTime.Now.ToString("dd/MM/yyyy"))
                        .Add("icusername¥I¥C¥" & gcUserId)
                        .Add("icAuthorisationflag¥I¥C¥" & IIf(chkauthorequest.Checked = True, "Y", "N"))
                        .Add("icannualincomeflag¥I¥C¥" & IIf(chkAnnualIncome.Checked = True, "Y", "N"))
                        .Add("icdelinkingflag¥I¥C¥" & "N")
                        .Add("imChangesfile¥I¥C¥" & mcchangedtFileName)
                        .Add("icdelinkremark¥I¥C¥" & " ")

                        .Add("icotherflag¥I¥C¥" & IIf(chkOtherDetails.Checked = True, "Y", "N"))
                        .Add("icproxyflag¥I¥C¥" & IIf(chkProxyDetails.Checked = True, "Y", "N"))
                        .Add("icclientdtflag¥I¥C¥" & IIf(chkClientDetails.Checked = True, "Y", "N"))
                        .Add("icmargintradeflag¥I¥C¥" & IIf(chkMarginTrading.Checked = True, "Y", "N"))
                        .Add("icsebiretainflag¥I¥C¥" & IIf(chkSebiretain.Checked = True, "Y", "N"))
                        .Add("icpromotionalsmsflag¥I¥C¥" & IIf(chkpromotional.Checked = True, "Y", "N"))
                        .Add("icmobiletrading¥I¥C¥" & IIf(chkMobileTrading.Checked = True, "Y", "N"))
                        .Add("icoditdiet¥I¥C¥" & IIf(chkODINdiet.Checked = True, "Y", "N"))
                        .Add("icschemecode¥I¥C¥" & IIf(chkSchemecode.Checked = True, "Y", "N"))
                        .Add("iccheckdetails¥I¥C¥" & IIf(chkCheckEntry.Checked = True, "Y", "N"))
                        .Add("imcheckdtfile¥I¥C¥" & mcChequeFileName)
                        .Add("inserialno¥I¥N¥" & CurrentSerialNumber)
                        .Add("icuserdefinedflag¥I¥C¥" & IIf(chkUserDefined.Checked = True, "Y", "N"))
                        .Add("imuserdefindfile¥I¥C¥" & mcUserDefinedFileName)


                        .Add("icAdharupdateflag¥I¥C¥" & IIf(chkAdharUpdate.Checked = True, "Y", "N"))
                        .Add("icCategorychangeflag¥I¥C¥" & IIf(chkCategoryChange.Checked = True, "Y", "N"))
                        .Add("icInternetTradingflag¥I¥C¥" & IIf(chkInternetTrading.Checked = True, "Y", "N"))
                        .Add("icCoparcenerdetailsflag¥I¥C¥" & IIf(chkkraCoparcener.Checked = True, "Y", "N")) ''icCoparcenerdetailsflag
                        .Add("imkradirectorfile¥I¥C¥" & mckradirectorFileName)
                        .Add("iclocatinchangeflagflag¥I¥C¥" & IIf(chkLocationChange.Checked = True, "Y", "N")) 'iclocatinchangeflagflag
                    End With


                    lcProcedureName = "ZENSATRO.PK_PROFILEMODIFICATION.SP_PROFILEUPDATE"
                End If
            End If


            ' Every route above sets both the procedure name and the parameter list before this
            ' call. The reply is held as Object, so the Split and Substring below are bound at run
            ' time.
            lcProcedureReturnMessage = ModDataCall.LD_ExecProcedure(lcProcedureName, lcProcedureParams, gcUserId, gcUserPass, gcDataString(0), 1)
            ' Splitting on ~ puts the prefix in element 0 and the message text in element 1. A
            ' reply with no ~ has only element 0.
            lcArcordSplit = Split(lcProcedureReturnMessage, "~")
            ' A reply shorter than two characters makes Substring throw, and the Catch handles it.
            ' A 01 prefix shows the text after the first ~ as information and returns False; for
            ' example, 01~Request pending shows Request pending.
            If lcProcedureReturnMessage.Substring(0, 2) = "01" Then
                ZensatroShowMessage(lcArcordSplit(1), , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            ElseIf lcProcedureReturnMessage.Substring(0, 2) <> "99" Then
                Errormanager.DisplayError(1276, lcProcedureReturnMessage, Me.Text, "Call Procedure", gcUserId)
                Return False
            End If
            ' Every 99 and every ~ anywhere in the reply is removed, not only the prefix, and the
            ' rest is trimmed; for example, 99~Saved becomes Saved.
            lcReturnMsg = lcProcedureReturnMessage.ToString.Replace("99", "").Replace("~", "").Trim
            Return True

        Catch ex As Exception
            ' CatchOperations gets the exception and this form. Nothing is returned after it, so
            ' the result is Nothing.
            CatchOperations(ex, Me)
        End Try

    End Function

End Class
