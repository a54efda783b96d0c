' Startup and navigation for the main MDI menu form. The Load handler can first run the login
' checks in code. It then requires company details and a live connection, reads the server date
' with a Dual query, and sets which menu items are visible. Last, it restores the user's tile
' layout from a database blob by way of a temporary XML file. senderror copies the local error log
' and, when tblerrors supplies both a recipient and a message, mails it on a background thread.
' Most ItemClick handlers show one child window inside this form and disable the item that opened
' it. Option Compare Text makes every string = and <> here case-insensitive, so "n" matches "N" in
' the connection check.
Option Compare Text

Imports System.IO
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports System.Security.Permissions
Imports WindowsApplication1.Email
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Load runs the whole startup sequence in a fixed order. Any exception raised inside the Try
    ''' goes to CatchOperations, and the form stays open with whatever setup finished before the
    ''' failure.
    ''' </summary>
    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The login form is driven from code with the stored global credentials. If connecting or
        ' validating fails, the handler disposes the login form and returns before any setup
        ' below.
        If Not IsNormalLogin Then
            Dim loginForm = New frmLogin()
            loginForm.OnLoginLoad()
            ' The stored user id and password are copied into the login form's boxes. The same
            ' globals, plus gcFirm, are also passed directly to OnConnect.
            loginForm.ctxtUser.Text = gcUserId
            loginForm.cTxtPassword.Text = gcUserPass
            If Not loginForm.OnConnect(False, gcUserId, gcUserPass, gcFirm) Then
                loginForm.Dispose()
                Exit Sub
            End If
            ' Validation runs only when OnConnect returned True, and the login form is disposed on
            ' every path, success included.
            If Not loginForm.AfterConnectValidate() Then
                loginForm.Dispose()
                Exit Sub
            End If
            loginForm.Dispose()
        End If
        Try
            ' A new idle-time object is created on each Load, replacing whatever
            ' _inactiveTimeRetriever held before.
            _inactiveTimeRetriever = New cIdleTimeStool
            Dim objval As New LDcommonFunctions
            Dim lcdoperation As New LDcommonFunctions
            Dim ncurrentday As String
            Dim ncurrentmonth As String
            Dim ncurrentyear As String
            Dim lcSql As String = ""
            Dim lcSqlErr As String

            'added for adding Apex Logo 01.03.2012
            Dim dtval As New DataTable
            ' KeyPreview lets this form receive key events before the focused control handles
            ' them.
            KeyPreview = True
            'added for adding Apex Logo 01.03.2012

            If gCompanyinfo.Count = 0 Then
                ' With no company details, the message is shown and End terminates the whole
                ' application, not just this form.
                XtraMessageBox.Show("Set Company Details", "ZENSATRO - Login")
                End
            End If

            Cursor = Cursors.Arrow 'bug 207
            ' gCompanyinfo(1) is appended to the designer caption, and the version text is
            ' appended later, so the final caption carries both.
            Me.Text += gCompanyinfo(1)
            ' The logo and motto controls are pushed to the back of the z-order, so menu content
            ' and child windows draw over them.
            PicApexLogo.SendToBack()
            PnlCntrApexlogo.SendToBack()
            lblapexMoto.SendToBack()
            PnlApexMoto.SendToBack()

            'added for adding Apex Logo 01.03.2012
            PnlCntrApexlogo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            ' The picture is borderless, transparent and takes its parent's background, so the
            ' logo blends into its panel.
            PicApexLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            PicApexLogo.BackColor = Color.Transparent
            PicApexLogo.Properties.UseParentBackground = True
            'added for adding Apex Logo 01.03.2012

            staticitm_UserId.Caption = gcUserId  '' Bug-2526
            ' A result of "N" ends the application and any other value continues. The same
            ' lcCheckConnect is tested again in MastInfo_ItemClick, which opens the client master
            ' only when it is "Y".
            lcCheckConnect = checkconnection()
            If lcCheckConnect = "N" Then End
            gExitMainForm = False
            ncurrentday = Today.Day
            ncurrentmonth = Today.Month
            ncurrentyear = Today.Year
            ' The date comes from the database server, not the local clock. Trunc drops the time
            ' part, and To_Char formats the result as two-digit day, two-digit month, four-digit
            ' year.
            lcSql += " Select To_Char(Trunc(Sysdate),'dd/mm/yyyy') As dDate  "
            lcSql += " From Dual "
            lcSqlErr = ""
            dtval = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcSqlErr)
            ' An error string that begins with "99" is treated as success. Any other string has
            ' its text from the fourth character on shown, and Load stops before any menu is set
            ' up.
            If lcSqlErr.Substring(0, 2) <> "99" Then
                Call XtraMessageBox.Show(lcSqlErr.Substring(3), "LD CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The pattern dd/MM/yyyy mirrors the To_Char format and uses a fixed en-US culture.
            ' The first two digits are therefore always read as the day and the next two as the
            ' month, whatever the machine's regional settings.
            gcCurrentdate = DateTime.ParseExact(dtval.Rows(0)(0), "dd/MM/yyyy", New System.Globalization.CultureInfo("en-US"))
            ' The caption gets the Date through implicit conversion to String, so it displays in
            ' the current culture's format rather than the fixed format used for parsing.
            Me.stBarCurDate.Caption = gcCurrentdate
            Me.stBarCurVersion.Caption = gcVersionNumber  '' Bug-7425
            Me.Text &= ",  Version Number " & gcVersionNumber
            SetMenu()

            '' Bug-8179
            If gcDBAUser = "Y" And gLoginType = LoginType.HO Then
                SetMenuDisplay()
            End If
            ShowLogInDetails()

            '' bug-9287
            baritemutilastlogin.Visibility = IIf(gCompanyinfo(16) = "0002", BarItemVisibility.Always, BarItemVisibility.Never)
            mnuexpnsdlmodclpoa.Visibility = BarItemVisibility.Always
            mnuutireport2.Visibility = IIf(gCompanyinfo(16) = "0002", BarItemVisibility.Always, BarItemVisibility.Never)

            ' CDate reads the literal using the current culture's day/month order. Once today is
            ' past that date the import item is hidden, and before that it keeps its designer
            ' visibility.
            If Now.Date > CDate("03/10/2019") Then mnuimputi90fieldsdata.Visibility = BarItemVisibility.Never

            AddRemoveBarMgrHandler(True)
            SplitContainerControl1.Panel1.Hide()
            GetMenuDetails()
            SplitContainerControl1.Collapsed = True
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
            ' Default_StyleChanged is attached only after the menus and panels above are set, so
            ' style changes made earlier in Load do not raise it.
            AddHandler LookAndFeel.StyleChanged, AddressOf Default_StyleChanged
            AssignClickEvent(Me)
            LoadTilesLayout()
            DockPanel1.HideSliding()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The layout row is the one for the current user where creportname is 'Layout'. Its bytes are
    ''' written to TilesLayout.xml in gcLocalOutPutFolder because RestoreLayoutFromXml is given a
    ''' file path here. When the table is Nothing, has no rows or holds a null column, the tiles
    ''' keep their current layout.
    ''' </summary>
    Private Sub LoadTilesLayout()
        Try
            Dim dtTemp As New DataTable
            Dim lcSql As String
            Dim lcSqlerr As String
            lcSql = ""
            lcSqlerr = ""
            lcSql = ""
            ' Single quotes in the user id are doubled, so an id such as ab'c stays inside the SQL
            ' literal. coperator is trimmed on the server and the id on the client, so padded
            ' values still match.
            lcSql += "select creportlayout from tblccmlayout where creportname='Layout' and  trim(coperator)='" & Trim(gcUserId).Replace("'", "''") & "'"
            dtTemp = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcSqlerr)
            If dtTemp IsNot Nothing Then
                If dtTemp.Rows.Count > 0 Then
                    If Not IsDBNull(dtTemp.Rows(0)("CREPORTLAYOUT")) Then
                        ' Only the first matching row is used, and the column is cast straight to
                        ' Byte(), so it must come back as binary data.
                        Dim strTemp() As Byte = CType(dtTemp.Rows(0)("CREPORTLAYOUT"), Byte())
                        Dim strPathTemp As String = gcLocalOutPutFolder & "/TilesLayout.xml"
                        Dim MyStream As FileStream
                        ' FileMode.Create overwrites any TilesLayout.xml already in the folder.
                        MyStream = New FileStream(strPathTemp, FileMode.Create, FileAccess.Write)
                        MyStream.Write(strTemp, 0, strTemp.Length)
                        MyStream.Close()
                        If File.Exists(strPathTemp) Then
                            TileControl1.RestoreLayoutFromXml(strPathTemp)
                            ' The file is deleted only after RestoreLayoutFromXml returns. If that
                            ' call throws, control jumps to CatchOperations and the file remains
                            ' until the next Create overwrites it.
                            File.Delete(strPathTemp)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    '' BUG-3480
    Private Sub senderror()
        ' The recipient and message are read from the first tblerrors row into pcerrorrecepient
        ' and pcerrormsg. If there are no rows, those two fields keep whatever they held before.
        Try
            Dim ncurrentday As String = ""
            Dim ncurrentmonth As String = ""
            Dim lcSql As String = ""
            Dim datatb As DataTable
            'Bug-5330
            Dim lcsqlerr As String = ""

            lcSql = ""
            lcSql += " Select cemailid,cemailtext from tblerrors"
            datatb = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcsqlerr)
            If Not datatb Is Nothing Then
                If datatb.Rows.Count > 0 Then
                    pcerrorrecepient = datatb.Rows(0).Item("cemailid").ToString.Trim
                    pcerrormsg = datatb.Rows(0).Item("cemailtext").ToString.Trim
                End If
            End If

            ' mErrorFile is a shared field and is set before the mail thread starts.
            mErrorFile = gcLocalOutPutFolder & "\ZENSATROErrors.txt"
            ' File.Copy without overwrite throws when ZENSATROErrors.txt already exists. The
            ' exception goes to CatchOperations and no mail is sent.
            File.Copy(gcLocalOutPutFolder & "\ApplnErrorsWithLn.txt", mErrorFile)
            If File.Exists(mErrorFile) Then

                ' Both the recipient and the message must be non-empty. The thread is started and
                ' not waited on, so senderror returns while frmemail may still be running.
                If pcerrorrecepient <> "" And pcerrormsg <> "" Then
                    mThreadEmail = New Thread(AddressOf frmemail)
                    mThreadEmail.Start()
                End If

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    'Note:- Bug-5330
    ' added for BUG-1390 
    ' added for BUG-1394 
    'Bug-2094

    'Note:-Bug-5271

    '' Bug-9263
    '' Bug-9258
    'Note:- Bug-5271
    ''Added for Bug-18501

    '' BUG.8509
    'BUG-8509

    Private Sub mnudocmaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudocmaster.ItemClick
        ' The handlers below follow the same pattern. MainformDisplay runs first, the form is made
        ' an MDI child of this form and shown, and then the item that opened it is disabled so the
        ' menu cannot open it again while disabled.
        MainformDisplay()
        frmCmMaster.MdiParent = Me
        frmCmMaster.Show()
        Me.mnudocmaster.Enabled = False
    End Sub

    Private Sub mnudocproofmaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudocproofmaster.ItemClick
        MainformDisplay()
        frmCmProofMaster.MdiParent = Me
        frmCmProofMaster.Show()
        Me.mnudocproofmaster.Enabled = False
    End Sub

    Private Sub mnuEmployee_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEmployee.ItemClick
        MainformDisplay()
        frmEmployee.MdiParent = Me
        frmEmployee.Show()
        Me.mnuEmployee.Enabled = False
    End Sub

    Private Sub mIntroducer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mIntroducer.ItemClick
        MainformDisplay()
        frmIntroducerInfo.MdiParent = Me
        frmIntroducerInfo.Show()
        mIntroducer.Enabled = False
    End Sub

    Private Sub ProfileInfo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProfileInfo.ItemClick
        MainformDisplay()
        frmProfileSetting.MdiParent = Me
        frmProfileSetting.Show()
        Me.ProfileInfo.Enabled = False
    End Sub

    Private Sub mnureason_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnureason.ItemClick
        MainformDisplay()
        frmRejReasonMaster.MdiParent = Me
        frmRejReasonMaster.Show()
        Me.mnureason.Enabled = False
    End Sub

    Private Sub MastInfo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MastInfo.ItemClick
        '' check LdSchil dll for BUG-5791
        'Bug 5946
        If gCompanyinfo(16) = "0035" Then
            ' When gCompanyinfo(16) is "0035", the client master requires LdSchil.dll in the
            ' application's startup folder. If that file is missing, a message is shown and
            ' nothing opens.
            If Not File.Exists(Application.StartupPath & "\LdSchil.dll") Then
                XtraMessageBox.Show("LdSchil dll Not Found,Please update ", Me.Text)
                Exit Sub
            End If
        End If
        'Bug 5946
        If lcCheckConnect = "Y" Then
            ' The two globals are set before FrmClientMaster_New is shown. The click does nothing
            ' unless lcCheckConnect from Load is "Y".
            pCalledFromQuickSearch = False
            gcClmastOption = "MasterInfo"
            MainformDisplay()
            MastInfo.Enabled = False
            'Bug-6168 disable retransmit button 
            Me.Clientinfoforretransmit.Enabled = False
            FrmClientMaster_New.MdiParent = Me
            FrmClientMaster_New.Show()
        End If
    End Sub

    Private Sub mnCompany_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnCompany.ItemClick
        ' Unlike the other handlers, this one skips MainformDisplay. It disables the parameter,
        ' mandatory and reset-display items along with its own.
        Me.mnucompparameter.Enabled = False
        Me.mnumandatory.Enabled = False
        Me.mnuResetDisplay.Enabled = False
        frmCompany.MdiParent = Me
        frmCompany.Show()
        Me.mnCompany.Enabled = False
    End Sub

    Private Sub mnuuticitymast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuuticitymast.ItemClick
        MainformDisplay()
        frmUtiCityMast.MdiParent = Me
        frmUtiCityMast.Show()
        Me.mnuuticitymast.Enabled = False
    End Sub

    Private Sub mnuutistatemaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutistatemaster.ItemClick
        MainformDisplay()
        frmUtiStateMast.MdiParent = Me
        frmUtiStateMast.Show()
        Me.mnuutistatemaster.Enabled = False
    End Sub

    Private Sub mnuuticountrymaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuuticountrymaster.ItemClick
        MainformDisplay()
        frmUtiCountryMast.MdiParent = Me
        frmUtiCountryMast.Show()
        Me.mnuuticountrymaster.Enabled = False
    End Sub

    Private Sub mnuutioccupation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutioccupation.ItemClick
        MainformDisplay()
        frmUtiOccuMast.MdiParent = Me
        frmUtiOccuMast.Show()
        Me.mnuutioccupation.Enabled = False
    End Sub

    Private Sub mnuidbisourcebank_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbisourcebank.ItemClick
        MainformDisplay()
        frmIdbibankmast.MdiParent = Me
        frmIdbibankmast.Show()
        Me.mnuidbisourcebank.Enabled = False
    End Sub

    Private Sub mnuNorbenoProfile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoProfile.ItemClick
        MainformDisplay()
        frmidbiprofilemast.MdiParent = Me
        frmidbiprofilemast.Show()
        Me.mnuNorbenoProfile.Enabled = False
    End Sub

    Private Sub mnuidbiagentcategory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbiagentcategory.ItemClick
        MainformDisplay()
        frmidbiagentcatagmast.MdiParent = Me
        frmidbiagentcatagmast.Show()
        Me.mnuidbiagentcategory.Enabled = False
    End Sub

    Private Sub mnuNorbenoCity_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoCity.ItemClick
        MainformDisplay()
        frmidbicitymast.MdiParent = Me
        frmidbicitymast.Show()
        Me.mnuNorbenoCity.Enabled = False
    End Sub

    Private Sub mnuNorbenoState_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoState.ItemClick
        MainformDisplay()
        frmNORBENOStateMast.MdiParent = Me
        frmNORBENOStateMast.Show()
        Me.mnuNorbenoState.Enabled = False
    End Sub

    Private Sub mnuidbisourcebranch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbisourcebranch.ItemClick
        MainformDisplay()
        frmidbisourcebrmast.MdiParent = Me
        frmidbisourcebrmast.Show()
        Me.mnuidbisourcebranch.Enabled = False
    End Sub

    Private Sub mnuNorbenoDST_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoDST.ItemClick
        MainformDisplay()
        frmidbidstmast.MdiParent = Me
        frmidbidstmast.Show()
        Me.mnuNorbenoDST.Enabled = False
    End Sub

    Private Sub mnuNorbenoTeamleaderdst_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoTeamleaderdst.ItemClick
        MainformDisplay()
        frmidbiteamleaderdstmast.MdiParent = Me
        frmidbiteamleaderdstmast.Show()
        Me.mnuNorbenoTeamleaderdst.Enabled = False
    End Sub

    Private Sub mnuNorbenoICMSDst_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoICMSDst.ItemClick
        MainformDisplay()
        frmidbiicmsdstmast.MdiParent = Me
        frmidbiicmsdstmast.Show()
        Me.mnuNorbenoICMSDst.Enabled = False
    End Sub

    Private Sub mnuNorbenoRegion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoRegion.ItemClick
        MainformDisplay()
        frmNORBENORegionMast.MdiParent = Me
        frmNORBENORegionMast.Show()
        Me.mnuNorbenoRegion.Enabled = False
    End Sub

    Private Sub mnuidbisourcebankbranch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbisourcebankbranch.ItemClick
        MainformDisplay()
        frmidbisourcebkbrmast.MdiParent = Me
        frmidbisourcebkbrmast.Show()
        Me.mnuidbisourcebankbranch.Enabled = False
    End Sub

    Private Sub mnuNorbenoFranchisee_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoFranchisee.ItemClick
        MainformDisplay()
        frmidbifranchiseemast.MdiParent = Me
        frmidbifranchiseemast.Show()
        Me.mnuNorbenoFranchisee.Enabled = False
    End Sub

    Private Sub mnuNorbenoAgent_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoAgent.ItemClick
        MainformDisplay()
        frmidbiagentmast.MdiParent = Me
        frmidbiagentmast.Show()
        Me.mnuNorbenoAgent.Enabled = False
    End Sub

    Private Sub mnuNorbenoDSA_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoDSA.ItemClick
        MainformDisplay()
        frmidbidsamast.MdiParent = Me
        frmidbidsamast.Show()
        Me.mnuNorbenoDSA.Enabled = False
    End Sub

    Private Sub mnuNorbenoTeamLeaderAgent_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoTeamLeaderAgent.ItemClick
        MainformDisplay()
        frmidbiteamleaderagentmast.MdiParent = Me
        frmidbiteamleaderagentmast.Show()
        Me.mnuNorbenoTeamLeaderAgent.Enabled = False
    End Sub

    Private Sub mnuNorbenoDealer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoDealer.ItemClick
        MainformDisplay()
        frmidbidealermast.MdiParent = Me
        frmidbidealermast.Show()
        Me.mnuNorbenoDealer.Enabled = False
    End Sub


    Private Sub mnucompparameter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucompparameter.ItemClick
        ' This handler mirrors mnCompany_ItemClick. Each of the two disables the other's item, so
        ' the company and parameter screens cannot both be opened from the menu.
        Me.mnCompany.Enabled = False
        Me.mnumandatory.Enabled = False
        Me.mnuResetDisplay.Enabled = False
        frmParameter.MdiParent = Me
        frmParameter.Show()
        Me.mnucompparameter.Enabled = False
    End Sub

    Private Sub mnuagent_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuagent.ItemClick
        MainformDisplay()
        FrmAgentMaster.MdiParent = Me
        FrmAgentMaster.Show()
        Me.mnuagent.Enabled = False
    End Sub

    Private Sub mnuNSDLFamily_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlfamily.ItemClick
        MainformDisplay()
        ' A new FrmCDSLFamilymaster is created on each click and given its depository through
        ' DpDetail, so the same form class serves both NSDL and CDSL.
        Dim Frm As New FrmCDSLFamilymaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnunsdlfamily.Enabled = False
    End Sub

    Private Sub mnuCDSLFamily_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLFamily.ItemClick
        MainformDisplay()
        Dim Frm As New FrmCDSLFamilymaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnuCDSLFamily.Enabled = False
    End Sub

    Private Sub mnuNSDLBranch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlbranch.ItemClick
        MainformDisplay()
        ' As with the family master, a single branch-master form class is created fresh and told
        ' which depository it serves.
        Dim Frm As New FrmCDSLBranchMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnunsdlbranch.Enabled = False
    End Sub

    Private Sub mnuCDSLBranch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLBranch.ItemClick
        MainformDisplay()
        Dim Frm As New FrmCDSLBranchMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnuCDSLBranch.Enabled = False
    End Sub


    Private Sub mnuBank_ItemClick(ByVal sender As System.Object,
                                  ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBank.ItemClick
        ''rights
        Dim lcMenuName As String = "Importmicrdetails"
        Dim lcMenuCaption As String = "MICR-BankDetails"
        ' Checkrole receives the internal menu name and its caption. When it returns False, the
        ' handler exits before MainformDisplay and nothing changes.
        If Not Checkrole(lcMenuName, lcMenuCaption) Then ' gdvrights is false so exit the function
            Exit Sub
        End If
        ''rights
        MainformDisplay()
        frmImpData.MdiParent = Me
        'Bug-3114
        frmImpData.pcImpexpOption = "MICR-BankDetails(UTI)"
        frmImpData.Show()
        Me.mnuBank.Enabled = False
    End Sub
End Class
