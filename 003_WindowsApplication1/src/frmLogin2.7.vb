' Drives the login window. On load it prepares local folders and checks the local executable's
' version against the copy under the CMHOME path. It then applies company-code rules and restores
' the last user and login type from an XML file. Connecting runs OnConnect, which checks the
' inputs, connects (retrying after a password change), loads company and parameter rows into
' globals and matches the company code. AfterConnectValidate then runs a batch of account queries
' and decides whether the user may proceed; it depends on globals and lcprConnection set by
' OnConnect, so the order matters. Option Compare Text makes every string = and <> here
' case-insensitive, and mExit decides on close whether frmMenu opens or the application exits.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports CCMService.Entity
Imports CCMUpdate
Imports DevExpress.XtraEditors

Imports DevExpress.XtraEditors.ViewInfo
Imports CCMService.Common
Imports System.IO.Compression
Imports CCMService.Authentication
Imports System.ServiceModel

Partial Public Class frmLogin

    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Scratch text shared by SetCompAndParamDetails and AfterConnectData; each query is added to
    ''' its list right after being built, so only the last one stays here.
    ''' </summary>
    Dim mcQuery As String '' Declaration for Qurey String
    ''' <summary>
    ''' Read by the FormClosed handler: True makes closing end the application, False makes it open
    ''' frmMenu. Exit, Reject, a failed parameter load and a failed company-code check set it True;
    ''' a successful parameter load sets it False.
    ''' </summary>
    Private mExit As Boolean  '' Veriable For Exit Application
    ''' <summary>
    ''' Holds the text returned by LD_Connect in OnConnect; AfterConnectValidate converts it to
    ''' Boolean and to a number to pick its path, so it means something only after OnConnect has
    ''' run.
    ''' </summary>
    Dim lcprConnection As String = String.Empty
    Dim moCcmToolTip As CCMToolTipCtrl = New CCMToolTipCtrl
    Private mncount As Integer = 3
    ''' <summary>
    ''' Comma-separated list of company codes that CheckCompCodeAndUrl splits on commas, so another
    ''' code is added by appending a comma and the code.
    ''' </summary>
    Dim CompCodeValidForBranchLogin As String = "0002"


    ''' <summary>
    ''' Writes gcUserId and the login type on the login-type control into LogggedInfo.xml in the
    ''' application base folder, so DeSerialiseLoggedDetails can prefill them next time. Errors go
    ''' to CatchOperations and are not rethrown.
    ''' </summary>
    Private Sub SerialiseLoggedDetails()
        Dim oLoggedDetails As New LoggedInfo
        Dim oXmlOpr As New XMLOperation


        Dim SerialFileName As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LogggedInfo.xml")

        Try

            ' gcUserId is the upper-cased name set during connect, so the saved name is upper
            ' case.
            oLoggedDetails.UserName = gcUserId
            oLoggedDetails.LoginType = CtrlUCLoginType.LoginType

            oXmlOpr.CreateFile(oLoggedDetails, SerialFileName)

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            oLoggedDetails = Nothing
            oXmlOpr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Reads LogggedInfo.xml back when it exists and restores the user box, gcUserId and the login
    ''' type; with no file nothing changes. There is no Catch, so a read failure passes up to the
    ''' caller, which in frmLogOn_Load is inside its Try.
    ''' </summary>
    Private Sub DeSerialiseLoggedDetails()
        Dim oLoggedDetails As New LoggedInfo
        Dim oXmlOpr As New XMLOperation

        Dim SerialFileName As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LogggedInfo.xml")

        Try

            If oXmlOpr.CheckFileExists(SerialFileName) Then

                oXmlOpr.ReadFile(oLoggedDetails, SerialFileName)

                Me.ctxtUser.Text = oLoggedDetails.UserName
                gcUserId = oLoggedDetails.UserName
                CtrlUCLoginType.LoginType = oLoggedDetails.LoginType

            End If


        Finally
            oLoggedDetails = Nothing
            oXmlOpr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' When the auto-update path is blank, End stops the whole process at once; a non-blank path
    ''' does nothing here.
    ''' </summary>
    Private Sub AutoUpdate()

        Try

            If gcAutoupdate.Trim = "" Then
                End
                Exit Sub
            Else

            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, String.Format("Auto Update Error {0}{1}", vbCrLf, Erl()), MessageBoxButtons.OK)

        End Try

    End Sub

    ''' <summary>
    ''' Checks, in order, user name, password and the login-type control's own validation, showing a
    ''' tooltip for the first failure and returning False; it returns True only when all three pass.
    ''' </summary>
    Private Function ValidateOnConnect() As Boolean

        If (Me.ctxtUser.Text = "") Then
            moCcmToolTip.ShowToolTip(ctxtUser, "User cannot be left blank. ", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If cTxtPassword.Text = "" Then
            moCcmToolTip.ShowToolTip(ctxtUser, "Password cannot be left blank. ", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' ValidateLoginType returns the message in Item1 and the pass flag in Item2; the message
        ' is shown only when the flag is False.
        Dim vMessage As Tuple(Of String, Boolean) = CtrlUCLoginType.ValidateLoginType()

        If Not vMessage.Item2 Then
            moCcmToolTip.ShowToolTip(CtrlUCLoginType, vMessage.Item1, SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns False when the update path is blank or, for a head-office login, when that folder is
    ''' missing. Otherwise, for head office, it formats the last write time of zensatro.exe,
    ''' resolved against the current directory, as a 14-digit yyyyMMddHHmmss number so that a later
    ''' time is a larger number. It then returns whether LocalApplicationCreationtTime minus that
    ''' number, both read as Long, is above zero. Other login types reach End Function and get the
    ''' default False, and exceptions show a message box and also return False.
    ''' </summary>
    Private Function CheckApplicationFile() As Boolean
        Try

            If String.IsNullOrEmpty(gcAutoupdate.Trim()) Then
                Return False

            ElseIf gLoginType = LoginType.HO Then

                If Not Directory.Exists(gcAutoupdate) Then
                    Return False
                Else
                    Dim DateandTime As DateTime
                    Dim ServerApplicationCreationTime As String = String.Empty
                    Dim LocalApplicationCreationtTime As String = String.Empty
                    Dim fi As FileInfo

                    fi = New FileInfo("zensatro.exe")
                    DateandTime = fi.LastWriteTime()
                    ServerApplicationCreationTime = DateandTime.ToString("yyyyMMddHHmmss")

                    Return CType((CType(LocalApplicationCreationtTime, Long) - CType(ServerApplicationCreationTime, Long)) > 0, Boolean)
                End If
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.Message, String.Format("ZENSATRO- UpDate"), MessageBoxButtons.OK)
        End Try


    End Function

    ''' <summary>
    ''' Loads one company row and one parameter row in a single LD_DataSet batch and copies their
    ''' columns into globals. Returns False when the batch yields no DataSet or raises, and True
    ''' otherwise, even if either table is missing or empty.
    ''' </summary>
    Private Function SetCompAndParamDetails() As Boolean

        Dim Al As New ArrayList
        Dim lcErrorMsg As String = String.Empty

        Try

            ' The text after ¥ in each query is the name the result table is read back under
            ' below, here TBLCOMPANY.
            mcQuery = " Select TBLCOMPANY.CCOMPANYNAME as CCOMPANYNAME, TBLCOMPANY.CADDRESS1 as CADDRESS1, TBLCOMPANY.CADDRESS2 as CADDRESS2," _
                   & " TBLCOMPANY.CADDRESS3 as CADDRESS3, TBLCOMPANY.CSTATE as CSTATE, TBLCOMPANY.CCITY as CCITY, " _
                   & " TBLCOMPANY.CPIN as cpin, TBLCOMPANY.CTELEPHONE as CTELEPHONE, TBLCOMPANY.CFAX as CFAX, TBLCOMPANY.CEMAIL as CEMAIL," _
                   & " TBLCOMPANY.CSEBINUMBER as csebinumber, TBLCOMPANY.CITPANNUMBER as CITPANNUMBER, TBLCOMPANY.CSTREGNUMBER as CSTREGNUMBER, " _
                   & " TBLCOMPANY.DSTREGDDATE as DSTREGDDATE, TBLCOMPANY.CWEBSITE as CWEBSITE, TBLCOMPANY.CCOMPCD as CCOMPCD" _
                   & " FROM TBLCOMPANY¥TBLCOMPANY"
            ' Both queries are collected in Al and sent together by LD_DataSet.
            Al.Add(mcQuery)

            mcQuery = " Select TBLPARAMETER.CGETLDCLIENTCODE as CGETLDCLIENTCODE, TBLPARAMETER.CFRANKINGBEFOREVERIFY as CFRANKINGBEFOREVERIFY, " _
                   & " TBLPARAMETER.CTHIRDPARTYLDSOFTWARE as CTHIRDPARTYLDSOFTWARE, TBLPARAMETER.CBACKOFFICECDSL as CBACKOFFICECDSL, " _
                   & " TBLPARAMETER.CTHIRDPARTYDPNSDLSOFTWARE as CTHIRDPARTYDPNSDLSOFTWARE, TBLPARAMETER.CTHIRDPARTYDPCDSLSOFTWARE as CTHIRDPARTYDPCDSLSOFTWARE, " _
                   & " TBLPARAMETER.CCOMPANYSPECIFIC as CCOMPANYSPECIFIC, TBLPARAMETER.CDIRECTCDSL as CDIRECTCDSL, TBLPARAMETER.CDIRECTNSDL as CDIRECTNSDL, " _
                   & " TBLPARAMETER.CDIRECTNSDL as CDIRECTNSDL, TBLPARAMETER.CAUTOGENERATELDCODE as CAUTOGENERATELDCODE, TBLPARAMETER.CALLBENID as CALLBENID, TBLPARAMETER.CFINANCIALYEAR as CFINANCIALYEAR, " _
                   & " TBLPARAMETER.CASSIGNDUMMYFORDPDETAILS AS CASSIGNDUMMYFORDPDETAILS , TBLPARAMETER.CMULTIFIRM  AS CMULTIFIRM ,TBLPARAMETER.CPANCHECKINGINALLLDFIRM as CPANCHECKINGINALLLDFIRM, " _
                   & " TBLPARAMETER.CDEFAULTFIRM AS CDEFAULTFIRM,TBLPARAMETER.NIDLETIMEFORRECONNECT AS NIDLETIMEFORRECONNECT,TBLPARAMETER.CPANCHECKINGINLDFORUCC AS CPANCHECKINGINLDFORUCC, " _
                   & " TBLPARAMETER.CAUTOUPDATEPATH  AS CAUTOUPDATEPATH,TBLPARAMETER.CCLIENTENTRYTHRUINWARD AS CCLIENTENTRYTHRUINWARD, " _
                   & " TBLPARAMETER.CHOSTNAME as CHOSTNAME,TBLPARAMETER.CLOGINUSER as CLOGINUSER, TBLPARAMETER.CKRAPOSCODE as CKRAPOSCODE,TBLPARAMETER.CNSDLPOSCODE as CNSDLPOSCODE, " _
                   & " TBLPARAMETER.CLOGINPASSWORD as CLOGINPASSWORD,TBLPARAMETER.NPORTNUMBER as NPORTNUMBER,TBLPARAMETER.NEXCLDDIGIT , TBLPARAMETER.NDEFAULTPOSCODE,TBLPARAMETER.CJVDETAILS, " _
                   & " TBLPARAMETER.CCONFIRMMOBILE,TBLPARAMETER.CMOBILEMANDATORY,TBLPARAMETER.CEMAILMANDATORY,TBLPARAMETER.CBROKSLABCHECKERMAKER,TBLPARAMETER.CREFLECTCOMMONBRCODE,TBLPARAMETER.CREFLECTBRANCHFAMILYINMF,CTRANSMITINLDBYFIRMNAME, " _
                   & " TBLPARAMETER.CSECURITYDISCLAIMER " _
                   & " FROM TBLPARAMETER¥TBLPARAMETER"
            Al.Add(mcQuery)

            ' Success is judged only by whether a DataSet comes back; the error text placed in
            ' lcErrorMsg does not decide the result.
            Dim lDsCCM As DataSet = LD_DataSet(Al, lcErrorMsg)

            If Not lDsCCM Is Nothing Then

                If lDsCCM.Tables("TBLCOMPANY") IsNot Nothing Then
                    If lDsCCM.Tables("TBLCOMPANY").Rows.Count > 0 Then
                        ' The values are added in this fixed order, so code that reads
                        ' gCompanyinfo by position depends on it; each call adds these 16 entries
                        ' again.
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CCOMPANYNAME").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CADDRESS1").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CADDRESS2").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CADDRESS3").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CSTATE").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CCITY").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CPIN").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CTELEPHONE").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CFAX").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CEMAIL").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CSEBINUMBER").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CITPANNUMBER").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CSTREGNUMBER").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("DSTREGDDATE").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CWEBSITE").ToString)
                        gCompanyinfo.Add(lDsCCM.Tables("TBLCOMPANY").Rows(0)("CCOMPCD").ToString)
                    End If
                End If


                If lDsCCM.Tables("TBLPARAMETER") IsNot Nothing Then

                    If lDsCCM.Tables("TBLPARAMETER").Rows.Count > 0 Then
                        ' Only row 0 is read and further parameter rows are ignored. Values taken
                        ' through ToString turn a database null into an empty string.
                        gcLDmaincode = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CGETLDCLIENTCODE").ToString
                        gcFranking = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CFRANKINGBEFOREVERIFY").ToString
                        gcLDThirdParty = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CTHIRDPARTYLDSOFTWARE").ToString
                        gcNSDLThirdParty = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CTHIRDPARTYDPNSDLSOFTWARE").ToString
                        gcCDSLThirdParty = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CTHIRDPARTYDPCDSLSOFTWARE").ToString
                        gcCompanySpecific = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CCOMPANYSPECIFIC").ToString
                        gcDIRECTCDSL = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CDIRECTCDSL").ToString
                        gcBACKOFFICECDSL = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CBACKOFFICECDSL").ToString
                        gcDIRECTNSDL = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CDIRECTNSDL").ToString
                        gcBACKOFFICENSDL = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CDIRECTNSDL").ToString
                        gcAutogenerateCode = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CAUTOGENERATELDCODE").ToString
                        gcAllBenID = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CALLBENID").ToString
                        gcFinancialyear = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CFINANCIALYEAR").ToString
                        gCAssigndummyfordpdetails = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CASSIGNDUMMYFORDPDETAILS").ToString
                        gcMultiFirm = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CMULTIFIRM").ToString
                        gcPancheckinallfirm = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CPANCHECKINGINALLLDFIRM").ToString
                        gcdefaultfirm = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CDEFAULTFIRM").ToString
                        gnidletime = lDsCCM.Tables("TBLPARAMETER").Rows(0)("NIDLETIMEFORRECONNECT").ToString
                        gCPancheckinginLDforucc = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CPANCHECKINGINLDFORUCC").ToString
                        ' The update path, host name and FTP login values are trimmed here;
                        ' CheckApplicationFile and AutoUpdate test gcAutoupdate for blank.
                        gcAutoupdate = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CAUTOUPDATEPATH").ToString.Trim
                        gccliententrythruinward = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CCLIENTENTRYTHRUINWARD").ToString
                        gcHostname = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CHOSTNAME").ToString.Trim
                        gcFTPUserID = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CLOGINUSER").ToString.Trim
                        gcFTPUserpassword = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CLOGINPASSWORD").ToString.Trim
                        gcFTPportnumber = lDsCCM.Tables("TBLPARAMETER").Rows(0)("NPORTNUMBER").ToString
                        gcKRAPoscode = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CKRAPOSCODE").ToString
                        gcnsdlPoscode = lDsCCM.Tables("TBLPARAMETER").Rows(0)("CNSDLPOSCODE").ToString
                        ' Val reads only the leading number of the text, so a blank or non-numeric
                        ' value gives 0.
                        gnLDExclddigit = Val(lDsCCM.Tables("TBLPARAMETER").Rows(0)("NEXCLDDIGIT").ToString)
                        ' Becomes 1 only when the trimmed value equals 1; for example "1" gives 1,
                        ' while "2" or a blank gives 0.
                        gndefaultposcode = IIf(Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("NDEFAULTPOSCODE")) = 1, 1, 0)
                        gcdisplayJV = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CJVDETAILS"))
                        gcconfirmMobileEmail = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CCONFIRMMOBILE"))
                        gcmobilemandatory = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CMOBILEMANDATORY"))
                        gcemailmandatory = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CEMAILMANDATORY"))
                        gcBrokslabcheckermaker = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CBROKSLABCHECKERMAKER"))
                        gcReflectCommonbrcode = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CREFLECTCOMMONBRCODE"))
                        gcReflectBranchFamilyinMF = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CREFLECTBRANCHFAMILYINMF"))
                        gcPartnerShipetc = Trim(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CTRANSMITINLDBYFIRMNAME"))
                        ' Uses the stored HTML disclaimer unless it is null or blank after
                        ' trimming, in which case the built-in SecurityDisclaimer1 resource is
                        ' shown.
                        richeditSecurity.HtmlText = CType(IIf(CheckForNull(Of String)(lDsCCM.Tables("TBLPARAMETER").Rows(0)("CSECURITYDISCLAIMER")).ToString.Trim.Equals(String.Empty), My.Resources.SecurityDisclaimer1, lDsCCM.Tables("TBLPARAMETER").Rows(0)("CSECURITYDISCLAIMER")), String)

                    Else
                        ' With no parameter row, only the three third-party flags get "N"; every
                        ' other global keeps its previous value.
                        gcLDThirdParty = "N"
                        gcNSDLThirdParty = "N"
                        gcCDSLThirdParty = "N"
                    End If
                End If
                lDsCCM = Nothing
                Return True
            Else
                Return False
            End If


        Catch xSQLException As Exception
            ' Any failure while reading columns, such as a missing column name, ends here and
            ' returns False, leaving the globals set so far in place.
            CatchOperations(xSQLException, Me)
            Return False
        Finally
            Al = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Builds the post-connect queries for the user in ctxtUser and runs them in one LD_DataSet
    ''' batch, returning the DataSet with the error text LD_DataSet reports. On an exception it
    ''' returns Nothing with the exception message instead. Which queries are included depends on
    ''' the company code in gCompanyinfo(16).
    ''' </summary>
    Private Function AfterConnectData() As Tuple(Of DataSet, String)

        Dim l_Al As New ArrayList
        Dim lcErrorMsg As String = String.Empty

        Try

            ' Gives the days left before the account's expiry date when that is 5 or fewer,
            ' otherwise -1. For example, 3 days left gives 3, 10 days left gives -1, and an expiry
            ' 2 days past gives -2.
            mcQuery = "Select case " _
                    & "         when (to_date(user_users.Expiry_date, 'dd/mm/yyyy') - " _
                    & "              to_date(sysdate, 'dd/mm/yyyy')) <= 5 then " _
                    & "          to_date(user_users.Expiry_date, 'dd/mm/yyyy') - " _
                    & "          to_date(sysdate, 'dd/mm/yyyy') " _
                    & "         else -1 " _
                    & "       end as Expirydate " _
                    & "  from User_users¥Expirydate"
            l_Al.Add(mcQuery)

            ' Returns a row only when the user holds the DBA role; the name is upper-cased and
            ' each quote doubled, so AB'C is sent as AB''C.
            mcQuery = " Select granted_role from dba_role_privs where grantee='" & UCase(RTrim(ctxtUser.Text)).Replace("'", "''") & "' and granted_role='DBA'¥DBARole"
            l_Al.Add(mcQuery)

            ' For these three company codes the user-level check looks for the user as a role
            ' grantee; all others look in tbluserlevel. Both results are named Tbluserlevel, so
            ' AfterConnectValidate reads them the same way.
            If gCompanyinfo(16) = "0002" Or gCompanyinfo(16) = "0022" Or gCompanyinfo(16) = "0033" Then

                mcQuery = "select grantee as coperator from dba_role_privs where grantee='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "' and rownum = 1 ¥Tbluserlevel"
            Else

                mcQuery = "Select  tbluserlevel.coperator as coperator from  tbluserlevel where  tbluserlevel.coperator='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "'¥Tbluserlevel"
            End If

            l_Al.Add(mcQuery)

            ' Reads the server's utl_file_dir setting, which AfterConnectValidate uses as the
            ' output folder.
            mcQuery = "Select value from v$parameter where rtrim(name)='utl_file_dir'¥VParameter"

            l_Al.Add(mcQuery)

            ' Reads the stored login details for the three further connections, which
            ' AfterConnectValidate copies into globals.
            mcQuery = "SELECT TBLPROFILE.CLDUSERNAME AS CLDUSERNAME, TBLPROFILE.CLDPASSWORD AS CLDPASSWORD, TBLPROFILE.CLDCONNECTSTRING AS CLDCONNECTSTRING, " _
                        & " TBLPROFILE.CLDCDSLUSERNAME AS CLDCDSLUSERNAME, TBLPROFILE.CLDCDSLPASSWORD AS CLDCDSLPASSWORD, TBLPROFILE.CLDCDSLCONNECTSTRING AS CLDCDSLCONNECTSTRING, " _
                        & " TBLPROFILE.CLDNDSLUSERNAME AS CLDNDSLUSERNAME, TBLPROFILE.CLDNSDLPASSWORD AS CLDNSDLPASSWORD, TBLPROFILE.CLDNSDLCONNECTSTRING AS CLDNSDLCONNECTSTRING " _
                        & " FROM TBLPROFILE¥TBLPROFILE"

            l_Al.Add(mcQuery)


            ' Only this company code looks up the user in tblutiuser with login status N;
            ' AfterConnectValidate then sets that status to Y.
            If gCompanyinfo(16) = "0002" Then
                mcQuery = "Select cuserid from tblutiuser where trim(cuserid)='" + ctxtUser.Text.Trim.Replace("'", "''") + "' and cloginstatus='N'¥tblutiuser"
                l_Al.Add(mcQuery)
            End If
            ' Only this company code reads the database date, which AfterConnectValidate compares
            ' with a fixed cutoff.
            If gCompanyinfo(16) = "0004" Then
                mcQuery = "select to_char(sysdate,'dd/mm/yyyy') as ""DATE"" from dual¥TrialDate"
                l_Al.Add(mcQuery)
            End If

            Dim tempError As String = String.Empty
            ' tempError is filled by LD_DataSet through its reference argument and returned beside
            ' the DataSet.
            Return New Tuple(Of DataSet, String)(LD_DataSet(l_Al, tempError), tempError)

        Catch ex As Exception
            CatchOperations(ex, Me)
            Return New Tuple(Of DataSet, String)(Nothing, ex.Message)
        Finally

            l_Al = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Second stage of login, run after OnConnect. It branches on lcprConnection, runs
    ''' AfterConnectData, and refuses the login when the results show a missing user, an unset
    ''' utl_file_dir, a failed status update, a passed cutoff date or an unexpected terminal
    ''' session. On success it sets the relogin flag, closes this form and frmRelogin and returns
    ''' True. Exceptions return False after CatchOperations.
    ''' </summary>
    Public Function AfterConnectValidate() As Boolean

        Dim Str_User As String = String.Empty

        ' Timer1 is enabled before any check, so it runs whether or not the login succeeds.
        Timer1.Enabled = True

        Try
            ' The string is converted to Boolean under VB rules. "0" or "False" takes the Else
            ' branch with the invalid-credentials message, any non-zero number or "True"
            ' continues, and other non-numeric text raises into the Catch.
            If lcprConnection Then

                ' Val reads only a leading number, so text such as "True" gives 0 and takes the
                ' full check path; a non-zero numeric result goes to the data-access check below
                ' instead.
                If Val(lcprConnection) = 0 Then
                    gcUserId = UCase(ctxtUser.Text)
                    gcUserPass = cTxtPassword.Text

                    Dim TmpResults As Tuple(Of DataSet, String) = AfterConnectData()


                    ' The batch counts as successful only when its error text begins with "99";
                    ' other text is shown and the login fails. Text shorter than two characters
                    ' raises in Substring and ends in the Catch.
                    If (TmpResults.Item2.Substring(0, 2) <> "99") Then
                        ZensatroShowMessage(TmpResults.Item2, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Return False
                        Exit Function
                    End If


                    Dim lnPasswordExpireDays As Integer

                    ' Any value other than -1 is reported, including zero or negative values for
                    ' an account at or past expiry, and the login goes on either way.
                    If TmpResults.Item1.Tables("Expirydate") IsNot Nothing Then
                        lnPasswordExpireDays = Convert.ToInt16(TmpResults.Item1.Tables("ExpiryDate").Rows(0)("EXPIRYDATE"))
                        If lnPasswordExpireDays <> -1 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Password is going to Expire in {0} days. ", lnPasswordExpireDays))
                        End If
                    End If

                    If Not TmpResults.Item1.Tables("DBARole") Is Nothing Then
                        If TmpResults.Item1.Tables("DBARole").Rows.Count > 0 Then
                            Str_User = TmpResults.Item1.Tables("DBARole").Rows(0)("granted_role").ToString
                        End If
                    End If

                    ' Str_User holds the granted role only when the DBARole query returned a row,
                    ' so gcDBAUser is "Y" only for holders of that role.
                    gcDBAUser = IIf(Str_User.Equals("DBA"), "Y", "N")

                    ' When the table exists, the user must appear in it with a non-blank name or
                    ' the login is refused; when it is absent from the DataSet this check is
                    ' skipped.
                    If Not TmpResults.Item1.Tables("Tbluserlevel") Is Nothing Then
                        If TmpResults.Item1.Tables("Tbluserlevel").Rows.Count > 0 Then
                            Str_User = TmpResults.Item1.Tables("Tbluserlevel").Rows(0)("coperator").ToString
                            If String.IsNullOrEmpty(Str_User.Trim) Then
                                XtraMessageBox.Show("Connection failed, does User not exist in Tbluserlevel ", "ZENSATRO -  Login Database")
                                Return False
                                Exit Function
                            End If
                        Else
                            XtraMessageBox.Show("Connection failed, User does not exist in Tbluserlevel ", "ZENSATRO -  Login Database")
                            Return False
                            Exit Function
                        End If
                    End If

                    ' A blank utl_file_dir value refuses the login; a missing table or an empty
                    ' result skips the check.
                    If Not TmpResults.Item1.Tables("VParameter") Is Nothing Then
                        If TmpResults.Item1.Tables("VParameter").Rows.Count > 0 Then
                            Str_User = TmpResults.Item1.Tables("VParameter").Rows(0)("value").ToString

                            If Str_User = "" Then
                                ZensatroShowMessage("Import Directory not set in the Database, Please put the entry in init.ora file name='utl_file_dir'.  Stop the Database Services and Restart", "ZENSATRO -  Login Database", MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                Return False
                                Exit Function
                            End If

                        End If
                    End If

                    ' Str_User is reused across the checks above, so this takes the utl_file_dir
                    ' value when that row was read and the last earlier value otherwise.
                    gcOutputfolder = Str_User

                    If Not TmpResults.Item1.Tables("TBLPROFILE") Is Nothing Then
                        If TmpResults.Item1.Tables("TBLPROFILE").Rows.Count > 0 Then
                            gcLdUsername = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDUSERNAME").ToString
                            gcLdpassword = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDPASSWORD").ToString
                            gcLdDatabasestring = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDCONNECTSTRING").ToString
                            gcCDSLUsername = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDCDSLUSERNAME").ToString
                            gcCDSLpassword = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDCDSLPASSWORD").ToString
                            gcCDSLDatabasestring = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDCDSLCONNECTSTRING").ToString
                            gcNSDLUsername = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDNDSLUSERNAME").ToString
                            gcNSDLpassword = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDNSDLPASSWORD").ToString
                            gcNSDLDatabasestring = TmpResults.Item1.Tables("TBLPROFILE").Rows(0)("CLDNSDLCONNECTSTRING").ToString
                        End If
                    End If

                    ' Contains is checked first because this table is present only for the company
                    ' code that queried it.
                    If TmpResults.Item1.Tables.Contains("tblutiuser") Then
                        If Not TmpResults.Item1.Tables("tblutiuser") Is Nothing Then
                            If (TmpResults.Item1.Tables("tblutiuser").Rows.Count > 0) Then
                                If TmpResults.Item1.Tables("tblutiuser").Rows(0)("CUSERID") <> "" Then
                                    Dim lcQuery As String = "update tblutiuser set cloginstatus='Y' where trim(cuserid)='" + ctxtUser.Text.Trim.Replace("'", "''") + "'"
                                    ' LD_Execute's return counts as success only when it is "-1";
                                    ' any other text is shown as the error and the login fails.
                                    Dim lcErrmsg As String = LD_Execute(lcQuery)
                                    If lcErrmsg <> "-1" Then
                                        ZensatroShowMessage(lcErrmsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                        Return False
                                        Exit Function
                                    End If
                                End If
                            End If
                        End If

                    End If


                    Dim ldtrialenddate As String = "14/10/2011"
                    ' Present only for the company code that queried the database date. Once that
                    ' date reaches ldtrialenddate, the login is refused without a message.
                    If TmpResults.Item1.Tables.Contains("TrialDate") Then
                        If Not TmpResults.Item1.Tables("TrialDate") Is Nothing Then
                            If (TmpResults.Item1.Tables("TrialDate").Rows.Count > 0) Then
                                If CDate(TmpResults.Item1.Tables("TrialDate").Rows(0)("DATE")) >= CDate(ldtrialenddate) Then
                                    Return False
                                    Exit Function
                                Else
                                    Dim lDateDiff As Integer = DateDiff("d", CType(TmpResults.Item1.Tables("TrialDate").Rows(0)("DATE"), Date), CType(ldtrialenddate, Date))
                                    If lDateDiff > 0 Then

                                    End If
                                End If
                            End If
                        End If
                    End If


                    ' The session id is compared with 0 under one OS name and with "1" under the
                    ' other; any other OS name skips the check.
                    Dim strSessionID As String

                    strSessionID = generalmodule.TerminalServerSessionId()

                    If gCOsName = "Windows Xp" Then

                        If Not strSessionID = 0 Then
                            ZensatroShowMessage("One of the Component crashes when starting the Application ", "Login Info", MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                            Exit Function
                        End If
                    ElseIf gCOsName = "Windows NT 6.0" Then
                        If Not strSessionID = "1" Then
                            ZensatroShowMessage("One of the Component crashes when starting the Application ", "Login Info", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                            Return False
                            Exit Function
                        End If
                    End If


                    ' Marks the relogin as done before closing. Because OnConnect left mExit
                    ' False, closing this form makes FormClosed open frmMenu.
                    frmRelogin.mbRelogin = True

                    Me.Close()
                    frmRelogin.Close()
                    WaitForm.Instance.Visible = False
                    Return True
                Else
                    ' A numeric result below 2.8 shows the data-access message and fails. A value
                    ' of 2.8 or more leaves this block and reaches the Return True below without
                    ' the account checks.
                    If Val(lcprConnection) < 2.8 Then

                        ZensatroShowMessage("Connection Failed, Install Microsoft Data Access Component 2.8", "ZENSATRO -  Login", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        Return False
                        Exit Function
                    End If
                End If

            Else

                ZensatroShowMessage("Invalid Username and Password", "Centralized Client Master ", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
                Exit Function
            End If

            Return True

        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Compares the company code in gCompanyinfo(16) with the one read from the initialisation
    ''' file, showing a message and returning False on a mismatch. String.Equals is used, so unlike
    ''' = elsewhere in this file the comparison is case-sensitive.
    ''' </summary>
    Private Function MatchCompanyCode() As Boolean

        If Not gCompanyinfo(16).Equals(gcIniCompanyCode) Then
            generalmodule.ZensatroShowMessage("Mismatch of Company code from Initialisation file and Database.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns False with a message when no company code was read from the initialisation file.
    ''' When the code is listed in CompCodeValidForBranchLogin, it opens the disclaimer tab with the
    ''' agreement box already checked, lets the login type be changed and shows the built-in
    ''' disclaimer. Otherwise it returns True after passing any configured service address to the
    ''' login-type control.
    ''' </summary>
    Private Function CheckCompCodeAndUrl() As Boolean

        If Not String.IsNullOrEmpty(gcIniCompanyCode) Then
            ' Split and Contains match whole entries, so "0002" matches while "002" does not.
            If CType(CompCodeValidForBranchLogin, String).Split(","c).Contains(gcIniCompanyCode) Then
                Me.tabctrlLogin.SelectedTabPage = Me.tbpageDisclaimer
                Me.chkReadCondition.Checked = True
                CtrlUCLoginType.ReadOnly_Type = False
                Me.richeditSecurity.HtmlText = My.Resources.SecurityDisclaimer1
            End If
        Else
            XtraMessageBox.Show("Company Parameter not set in Initialization Setup File .", "Centralized Client Master")
            Return False
        End If

        ' An empty service address leaves the control's own ServiceUri unchanged.
        If Not String.IsNullOrEmpty(ServiceEndpoint.CCMServiceUri) Then
            CtrlUCLoginType.ServiceUri = ServiceEndpoint.CCMServiceUri
        End If


        Return True

    End Function

    ''' <summary>
    ''' Setting mExit first makes FormClosed end the application instead of opening frmMenu.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        mExit = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs the two login stages in order. SerialiseLoggedDetails runs only when both pass, so a
    ''' failed login never overwrites the saved user. The wait form is hidden here when the second
    ''' stage fails and on success.
    ''' </summary>
    Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        Try

            If Not OnConnect() Then
                Exit Sub
            End If

            If Not AfterConnectValidate() Then
                WaitForm.Instance("Loading...", Nothing) = False
                Exit Sub
            End If

            SerialiseLoggedDetails()

            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' Connects with the user and password (the relogin passes them in) and loads the company and
    ''' parameter rows. AfterConnectValidate runs after it.
    ''' </summary>
    Public Function OnConnect(Optional ByVal DoExit As Boolean = False, Optional ByVal username As String = Nothing, Optional ByVal Pwd As String = Nothing, Optional ByVal Firm As String = Nothing) As Boolean

        Dim lcErrmsg As String

        Try

            ' The relogin brings the user, the password and (through MainRelogin) the login type.
            If username IsNot Nothing Then
                ctxtUser.Text = username
                CtrlUCLoginType.LoginType = gLoginType
            End If
            ' A supplied password replaces whatever is typed, so a relogin does not depend on the
            ' box contents.
            If Pwd IsNot Nothing Then cTxtPassword.Text = Pwd

            ' Validation runs after the supplied values are placed, so a relogin is checked the
            ' same way as a typed login.
            If Not ValidateOnConnect() Then
                Return False
            End If

            ' Repeats only while the connection reports an expired password: the change-password
            ' form is opened and pnewpsw is placed in the box before the next try. "99" leaves the
            ' loop, and any other error returns False.
            Do

                lcErrmsg = String.Empty
                WaitForm.Instance("Connecting...", Nothing) = True

                ' The login type is read from the control on every pass, so gLoginType follows the
                ' control even when the relogin set it first.
                gLoginType = CType(CtrlUCLoginType.LoginType, LoginType)

                ' The result is kept in lcprConnection, which AfterConnectValidate branches on. A Branch
                ' login connects through the service at the login-type control's address.
                lcprConnection = LD_Connect(Me.ctxtUser.Text, Me.cTxtPassword.Text, IIf(gLoginType = LoginType.Branch, CtrlUCLoginType.ServiceUri, gcDataString(0)), lcErrmsg)

                If Not (lcErrmsg = "99") Then

                    If lcErrmsg = "Error Password Expire" Then
                        pPasswordExpired = True
                        WaitForm.Instance("Loading...", Nothing) = False
                        FrmChangePswd.Show()
                        Me.cTxtPassword.Text = pnewpsw
                    Else
                        Errormessage(lcErrmsg)
                        ' The text shown is read from gcErrorMessage right after Errormessage is
                        ' given the code in lcErrmsg.
                        ZensatroShowMessage(gcErrorMessage, "Centralised Client Management", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        Me.Cursor = Cursors.Arrow
                        Return False
                    End If

                Else
                    Exit Do
                End If

            Loop


            ' Stored upper-cased, so gcUserId can differ from the typed text in case only.
            gcUserId = UCase(ctxtUser.Text)
            gcUserPass = cTxtPassword.Text

            ' A failed parameter load sets mExit, so closing the form afterwards ends the
            ' application; success clears it so FormClosed opens frmMenu.
            If Not SetCompAndParamDetails() Then
                mExit = True
                WaitForm.Instance("Loading...", Nothing) = False
                Return False
            Else
                mExit = False
            End If

            ' Runs after SetCompAndParamDetails because it reads the company code that call
            ' loaded.
            If Not MatchCompanyCode() Then
                WaitForm.Instance("Loading...", Nothing) = False
                Return False
            End If

            Return True

        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Decides what closing leads to: with mExit False, frmMenu is shown; otherwise Finalize is
    ''' called and the application exits. SetWorkingSet runs first in both cases.
    ''' </summary>
    Private Sub frmLogOn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try

            Me.Cursor = Cursors.Arrow

            SetWorkingSet()

            If mExit = False Then
                frmMenu.Show()
            Else
                Me.Finalize()
                Application.Exit()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Key code 13 is Enter, so Enter received by the form acts like the Connect button.
        If e.KeyCode = 13 Then
            btnConnect_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The Load work without showing the form; frmMenu's relogin calls it.
    ''' </summary>
    Public Function OnLoginLoad() As Boolean
        ' Calls the Load handler directly with empty arguments and returns False when Load set
        ' mExit, which happens when CheckCompCodeAndUrl fails. The End statements inside Load
        ' still stop the process outright.
        frmLogOn_Load(Me, EventArgs.Empty)
        Return Not mExit
    End Function

    ''' <summary>
    ''' Prepares the form before login. It sets the system date and header colour, reads versions,
    ''' fills the drive list and reads environment paths. It creates local folders, stops the
    ''' process when the local and home-path executables differ in version, applies company-code
    ''' settings and restores the last user. Its early failures use End, which ends the application
    ''' rather than only this form.
    ''' </summary>
    Private Sub frmLogOn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim gcInput As String = ""
        Dim gcOutput As String = ""
        Dim lcversion As String = ""
        Dim gcDatabase As String = ""
        Dim gcValues As String = ""
        Dim gcTemp As String = ""
        Dim gcInitialDir As String = ""
        Dim lcskey As String = 1024
        Dim ldbconnection As String = ""
        Dim liRet As Integer = 0
        Dim lcCreationDate As String = ""
        Dim lcVersion1 As String = "", lcVersion2 As String = "", lcRpath1 As String = "", lcpath As String = ""
        Dim gclocalcrtdt As Long = 0
        Dim gcservercrtdt As Long = 0
        Dim FileSize As Long, DirSize As Long
        Me.Cursor = Cursors.Arrow
        btnConnect.ImageIndex = 1

        ' Today's date is written as dd/MM/yyyy and parsed back by CDate under the current
        ' culture, leaving gcSystemdate without a time part.
        gcSystemdate = CDate(Now.Date.ToString("dd/MM/yyyy"))


        ' Option Compare Text makes these day-name checks case-insensitive; Tuesday and Friday
        ' share the same colour.
        If Now.Date.DayOfWeek.ToString = "Monday" Then
            PnlHeading.BackColor = Color.Silver
        Else
            If Now.Date.DayOfWeek.ToString = "Tuesday" Then
                PnlHeading.BackColor = Color.MediumTurquoise
            Else
                If Now.Date.DayOfWeek.ToString = "Wednesday" Then
                    PnlHeading.BackColor = Color.IndianRed
                Else
                    If Now.Date.DayOfWeek.ToString = "Thursday" Then
                        PnlHeading.BackColor = Color.SandyBrown
                    Else
                        If Now.Date.DayOfWeek.ToString = "Friday" Then
                            PnlHeading.BackColor = Color.MediumTurquoise
                        Else
                            If Now.Date.DayOfWeek.ToString = "Saturday" Then
                                PnlHeading.BackColor = Color.MediumOrchid
                            Else
                                If Now.Date.DayOfWeek.ToString = "Sunday" Then
                                    PnlHeading.BackColor = Color.Crimson
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If


        ' gcVersionNumber is the product version, while gcVersion below is the file version of the
        ' executable in the startup folder; the two can differ.
        lblVersionNumber.Text = System.Windows.Forms.Application.ProductVersion.ToString
        gcVersionNumber = lblVersionNumber.Text.Trim()

        Main()

        Dim exeDir As String = Application.StartupPath + "\ZENSATRO.EXE"
        Dim cversioninfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(exeDir)

        gcVersion = cversioninfo.FileVersion

        ''*********GETTING DRIVE AND SERVER DETAILS
        Dim i As Integer = 0

        ' The list is cleared first so a repeated load through OnLoginLoad does not duplicate
        ' entries; each drive root such as "C:\" is added in the order the system reports them.
        cbDriveList.Properties.Items.Clear()
        For i = 0 To DriveInfo.GetDrives().Count - 1

            cbDriveList.Properties.Items.Add(DriveInfo.GetDrives()(i).Name)

        Next

        Me.Cursor = Cursors.WaitCursor
        Dim j = 1

        ' CMHOME must be set and must not be A: or B:; either failure shows a message and ends the
        ' process.
        gcHomePath = Environ("CMHOME")
        gcComputerName = Environ("computername")
        gcUsername = Environ("username")
        ' Validating for existance of Home path'
        If gcHomePath = "" Then
            XtraMessageBox.Show("ZENSATRO Home Path not Set", "Centralized Client Master")
            End
            Exit Sub
        Else
            If gcHomePath = "A:" Or gcHomePath = "B:" Then
                XtraMessageBox.Show("ZENSATRO Home Path cannot be assign to Floppy Drive", "Centralized Client Master")
                End
                Exit Sub
            End If
        End If


        ' The late-bound Scripting.FileSystemObject resolves the drive of the home path; this part
        ' is outside any Try, so an error here leaves the Load handler.
        Dim fso, f, fc
        fso = CreateObject("Scripting.FileSystemObject")
        f = fso.getdrive(fso.getdrivename(gcHomePath))
        ''*********GETTING DRIVE AND SERVER DETAILS


        gcLocalOutPutFolder = Application.StartupPath + "\cmoutput"

        ' Dir returns an empty string when the folder does not exist, which is the test used for
        ' every folder created in this handler.
        If Dir(gcLocalOutPutFolder, FileAttribute.Directory) = "" Then
            MkDir(gcLocalOutPutFolder)
        End If

        ' These come straight from environment variables; an unset ldoutput variable leaves just
        ' "\ldoutput".
        gcNSDLoutput = Environ("NsdlOutput")
        gcCDSLoutput = Environ("cdslOutput")
        gcLDoutput = Environ("ldoutput") + "\ldoutput"
        Try
            gcReportFolder = ""
            If Len(gcHomePath) = 2 Then
                ' When CMHOME is a bare drive such as "D:", the startup path minus its drive root
                ' is placed under it. For example, "C:\Apps\ZENSATRO" gives "D:\Apps\ZENSATRO\Reports".
                ' Any other home path simply gets "\Reports".
                gcReportFolder = gcHomePath + "\" + Application.StartupPath.Trim.Substring(3, Len(Application.StartupPath) - 3) + "\Reports"
            Else
                gcReportFolder = gcHomePath + "\" + "Reports"
            End If
            ' Any failure building or creating the report folder is shown, and loading continues.
            If Dir(gcReportFolder, FileAttribute.Directory) = "" Then
                MkDir(gcReportFolder)
            End If
        Catch Ex As Exception
            ZensatroShowMessage(Ex.Message, "ZENSATRO: Login", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        End Try


        Dim exeDir1 As String = Application.StartupPath + "\ZENSATRO.EXE"

        Dim localversioninfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(exeDir1)
        Dim glocalver = cversioninfo.FileVersion
        gclocalver = glocalver

        If Len(gcHomePath) = 2 Then
            lcpath = gcHomePath + "\ZENSATRO\ZENSATRO.EXE"
        Else
            lcpath = gcHomePath + "\ZENSATRO\ZENSATRO.EXE"
        End If

        ' The server copy is expected at CMHOME\ZENSATRO\ZENSATRO.EXE. Both branches above build the
        ' same path.
        Dim serverversioninfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(lcpath)
        ' GetVersionInfo raises when the file is missing, and this part has no Try, so a missing
        ' home-path copy stops Load.
        Dim serverver = serverversioninfo.FileVersion
        gcserverver = serverver

        ''' Compare between local version and server version'
        If serverver <> glocalver Then
            XtraMessageBox.Show("Software Updated on Server. ZENSATRO -  Server Version of ZENSATRO.EXE is " & serverver & " Local Version of CCM.EXE is  " & glocalver, "ZENSATRO: Login")
            End
            Exit Sub
        End If

        Dim lcNewDirectory = ""

        Try

            ' Builds the signature folder tree under the startup path and the local output folder,
            ' creating each folder only when missing and each parent before its children.
            lcNewDirectory = Application.StartupPath + "\sign"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If


            lcNewDirectory = gcLocalOutPutFolder + "\sign"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If

            ' Repeats the existence check on the output folder before its subfolders are made.
            lcNewDirectory = gcLocalOutPutFolder

            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(gcLocalOutPutFolder)
            End If

            lcNewDirectory = gcLocalOutPutFolder + "\Sign"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If
            lcNewDirectory = gcLocalOutPutFolder + "\Sign\CDSL"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If
            lcNewDirectory = gcLocalOutPutFolder + "\Sign\NSDL"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If
            lcNewDirectory = gcLocalOutPutFolder + "\Sign\CDSL\BO"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If
            lcNewDirectory = gcLocalOutPutFolder + "\Sign\CDSL\POA"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If
            lcNewDirectory = gcLocalOutPutFolder + "\Sign\NSDL\bo"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If
            lcNewDirectory = gcLocalOutPutFolder + "\Sign\NSDL\poa"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If

            lcNewDirectory = Application.StartupPath + "\Temp"
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If

            ' A fixed folder on drive C is also required; if it cannot be created, the Catch below
            ' reports the error and the rest of this block is skipped.
            lcNewDirectory = ("c:\Temp")
            If Dir(lcNewDirectory, FileAttribute.Directory) = "" Then
                MkDir(lcNewDirectory)
            End If

            ' The login tab is selected first so that CheckCompCodeAndUrl can switch to the
            ' disclaimer tab for listed company codes.
            Me.tabctrlLogin.SelectedTabPage = Me.tbpageLogin
            ' On failure the form is closed with mExit True, so FormClosed exits the application;
            ' DeSerialiseLoggedDetails below still runs in this handler.
            If Not CheckCompCodeAndUrl() Then
                mExit = True
                Me.Close()
            End If

            ' Restores the last saved user and login type after the company-code step, so a saved
            ' login type overrides what that step left on the control.
            DeSerialiseLoggedDetails()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

        Me.Cursor = Cursors.Arrow


    End Sub

    ''' <summary>
    ''' Once a password has been entered, the Connect button switches from image 1, set at load, to
    ''' image 0.
    ''' </summary>
    Private Sub cTxtPassword_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTxtPassword.Validated
        If CStr(Me.cTxtPassword.Text) <> "" Then
            Me.btnConnect.ImageIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Focus returns to the user box when the Exit button is validated.
    ''' </summary>
    Private Sub btnExit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Validated
        Me.ctxtUser.Focus()
    End Sub

    ''' <summary>
    ''' Only switches the tab control to the disclaimer page; the handler below switches back to the
    ''' login page.
    ''' </summary>
    Private Sub lnklblDisclaimer_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.tabctrlLogin.SelectedTabPage = Me.tbpageDisclaimer
    End Sub

    Private Sub lnklblBkToLogin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.tabctrlLogin.SelectedTabPage = Me.tbpageLogin
    End Sub

    ''' <summary>
    ''' Rejecting the disclaimer sets mExit, so the close that follows ends the application.
    ''' </summary>
    Private Sub butReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butReject.Click
        mExit = True
        Me.Close()
    End Sub

    Private Sub butAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAccept.Click
        ' Accept moves to the login tab only when the agreement box is checked; otherwise nothing
        ' happens.
        If Me.chkReadCondition.Checked = True Then

            Me.tabctrlLogin.SelectedTabPage = Me.tbpageLogin
            ctxtUser.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Focus is set on Shown rather than Load because a control can take focus only once the form
    ''' is visible.
    ''' </summary>
    Private Sub frmLogin_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ctxtUser.Focus()
    End Sub
End Class
