' Loads one client's KRA details into the form. A header query fills the client fields, and two
' flag queries decide which tab pages are enabled. Separate queries then fill the first, second
' and third holder controls, and a last query fills extra holder tabs whose controls are found by
' name while the code runs. Every query text comes from getKRADetails with a selector number and
' the client number, and runs through OraDbConnect.GetDbRecords. The holder results pass through
' dt1, which is declared outside this method and is overwritten stage by stage. Option Compare
' Text makes every string = and <> here ignore case, so "n", "y" and "select" match the upper-case
' literals.
Option Compare Text

Imports System.Text.RegularExpressions
Imports CCMService.BO
Imports CCMService.Service
Imports DevExpress.DataAccess
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports Renci.SshNet.Sftp
Imports Renci.SshNet.Sftp.Responses
Imports Chilkat
Imports System.Data.OleDb
Imports HundredMiles
Imports WindowsApplication1.clsEnum
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils.Design
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Filtering
Imports DevExpress.XtraRichEdit.Model
Imports System.Reflection

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs two independent Try blocks in order. If the first block throws, its Catch shows a
    ''' message and the controls already filled keep their new values. Controls not yet reached keep
    ''' whatever a previous call left in them. The second block still runs afterwards because that
    ''' Catch neither rethrows nor returns. Nothing is cleared up front: holder controls are reset
    ''' only through the Clear routines, and only when a holder query comes back with zero rows.
    ''' </summary>
    Public Sub ShowKRADetails(ByVal mNewCommonClNo As String)
        Dim str As String = ""
        Dim errstr As String = ""
        Try

            ' The first tab is selected before anything loads, so the form opens on it no matter
            ' which tab was active for the previous client. The enabling logic below only touches
            ' pages 2, 3 and 7, so this page stays usable.
            XtraTabControl1.SelectedTabPage = XtraTabPage1
            Dim dt As New DataTable


            ' Across every call in this method, only the company code, the selector number, the
            ' client number and the database mode vary. Every other getKRADetails argument is an
            ' empty string. The returned string is used as query text for GetDbRecords.
            str = getKRADetails(GlobalCompanyCode, 14, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)
            ' The header result goes into the local dt, which is separate from the dt1 used by the
            ' holder stages. Only row 0 is ever read from it.
            dt = OraDbConnect.GetDbRecords(str, GlobalUserId, GlobalPassword, GlobalServers(0), errstr, GlobalDbMode)

            ' With zero rows, the client code, name, account type, Ldid and the three status boxes
            ' all keep their previous values, because there is no else branch to blank them.
            If dt.Rows.Count > 0 Then

                cTxtClientCode.Text = dt.Rows(0)("CL_CD").ToString()
                cTxtClientName.Text = dt.Rows(0)("CL_NAME1").ToString()

                LeAcType.Text = dt.Rows(0)("ACTYPE").ToString()

                ' Ldid is declared outside this method, so the value read here outlives this call
                ' and is available to the rest of the form.
                Ldid = dt.Rows(0)("Ldid").ToString()

                ' The three status texts are trimmed before display, so trailing padding from
                ' fixed-width columns does not reach the text boxes.
                cTxtLdStatus.Text = Trim(dt.Rows(0)("Lddt_status").ToString())
                cTxtCdslStatus.Text = Trim(dt.Rows(0)("dppd_status").ToString())
                cTxtNsdlStatus.Text = Trim(dt.Rows(0)("nsdl_status").ToString())

            End If


            Dim mGlobalTableName As String
            Dim mGlobalTableValue As String
            ' The condition is constant, so this block always runs. It only scopes mclkyc and the
            ' two flag strings to the tab-enabling logic.
            If True Then
                ' mclkyc is used only for GetRecord. GetRecord takes a query text built by
                ' getKRADetails, and its string result is compared against "N" to switch tab
                ' pages.
                Dim mclkyc As New clsValidate

                mGlobalTableName = ""

                mGlobalTableValue = ""

                ' This first flag query controls tab pages 2, 3 and 7 together.
                mGlobalTableName = getKRADetails(GlobalCompanyCode, 15, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)
                mGlobalTableValue = mclkyc.GetRecord(mGlobalTableName, GlobalDbMode)

                ' Only "N" (or "n", because comparisons ignore case) disables the three pages. Any
                ' other result, including an empty string, enables them. Worked example: a result
                ' of "N" turns pages 2, 3 and 7 off, while "Y" or "" turns them all on.
                If mGlobalTableValue = "N" Then

                    XtraTabPage2.PageEnabled = False
                    XtraTabPage3.PageEnabled = False
                    XtraTabPage7.PageEnabled = False
                Else
                    XtraTabPage2.PageEnabled = True
                    XtraTabPage3.PageEnabled = True
                    XtraTabPage7.PageEnabled = True
                End If

                ' The second flag query runs only when page 2 survived the first flag, so page 3
                ' needs both flags to pass. Worked example: first "Y" and second "N" leaves pages
                ' 2 and 7 on and page 3 off. First "N" skips the second query entirely and keeps
                ' page 3 off.
                If XtraTabPage2.PageEnabled = True Then
                    mGlobalTableName = getKRADetails(GlobalCompanyCode, 16, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)
                    mGlobalTableValue = mclkyc.GetRecord(mGlobalTableName, GlobalDbMode)

                    If mGlobalTableValue = "N" Then

                        XtraTabPage3.PageEnabled = False

                    Else
                        XtraTabPage3.PageEnabled = True
                    End If
                Else
                    XtraTabPage3.PageEnabled = False
                End If

            End If

            'For 1st Holder
            str = getKRADetails(GlobalCompanyCode, 17, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)
            ' The first-holder query result replaces dt1. Both the Nothing check and the row-count
            ' check below guard what happens next.
            dt1 = OraDbConnect.GetDbRecords(str, GlobalSchema, GlobalUserId, GlobalServers(0), errstr, GlobalDbMode)


            ' If GetDbRecords returns Nothing, neither the fill branch nor Clear010_1 runs, so the
            ' first-holder controls keep the previous client's values. Only an empty but
            ' non-Nothing table triggers the clear.
            If Not dt1 Is Nothing Then
                If dt1.Rows.Count > 0 Then

                    ' IIf is an ordinary function, so both branches are evaluated before it picks
                    ' one, and the column is read twice. An empty or all-space value becomes the
                    ' text "SELECT" in the box. Worked example: "  " trims to "", so the box shows
                    ' "SELECT", while " ABC " shows "ABC".
                    ctxtfhkraentity.Text = IIf(dt1.Rows(0)("FHKRAENTITY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAENTITY").ToString().Trim())
                    ctxtfhkraadharno.Text = IIf(dt1.Rows(0)("FHKRAADHARNO").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAADHARNO").ToString().Trim())
                    ntxtfhkranetworth.Text = IIf(dt1.Rows(0)("FHKRANETWORTH").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRANETWORTH").ToString().Trim())
                    ' The POS code falls back on a different test from its neighbours. Only a
                    ' database null is replaced, and it is replaced with GlobalPOS rather than
                    ' "SELECT". Worked example: DBNull shows GlobalPOS, while a non-null empty
                    ' string shows "" and does not fall back.
                    ctxtfhkraposcode.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRAPOSCODE")), GlobalPOS, dt1.Rows(0)("FHKRAPOSCODE").ToString().Trim())

                    ctxtfhkracomstatuscommotherdet.Text = IIf(dt1.Rows(0)("FHKRACOMSTATUSCOMMOTHERDET").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRACOMSTATUSCOMMOTHERDET").ToString().Trim())
                    ctxtfhkracorrrefid.Text = IIf(dt1.Rows(0)("FHKRACORRREFID").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRACORRREFID").ToString().Trim())
                    ctxtfhkraincorpootherinfo.Text = IIf(dt1.Rows(0)("FHKRAINCORPOOTHERINFO").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAINCORPOOTHERINFO").ToString().Trim())
                    ctxtfhkraincorpoplace.Text = IIf(dt1.Rows(0)("FHKRAINCORPOPLACE").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAINCORPOPLACE").ToString().Trim())
                    ctxtfhkraPFRrefid.Text = IIf(dt1.Rows(0)("FHKRAPFRREFID").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPFRREFID").ToString().Trim())
                    ctxtfhkraregno.Text = IIf(dt1.Rows(0)("FHKRAREGNO").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAREGNO").ToString().Trim())
                    ctxtfhkraoccupationother.Text = IIf(dt1.Rows(0)("FHKRAOCCUPATIONOTHER").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAOCCUPATIONOTHER").ToString().Trim())
                    ctxtfhkraIPVPersonname.Text = IIf(dt1.Rows(0)("fhkraIPVPersonname").ToString().Trim() = "", "SELECT", dt1.Rows(0)("fhkraIPVPersonname").ToString().Trim())
                    ctxtfhkraIPVDesignation.Text = IIf(dt1.Rows(0)("fhkraIPVDesignation").ToString().Trim() = "", "SELECT", dt1.Rows(0)("fhkraIPVDesignation").ToString().Trim())
                    ctxtfhkraIPVOrgname.Text = IIf(dt1.Rows(0)("fhkraIPVOrgname").ToString().Trim() = "", "SELECT", dt1.Rows(0)("fhkraIPVOrgname").ToString().Trim())
                    ctxtfhkracorrstateother.Text = IIf(dt1.Rows(0)("FHKRACORRSTATEOTHER").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRACORRSTATEOTHER").ToString().Trim())
                    ctxtfhkrapfrstateother.Text = IIf(dt1.Rows(0)("FHKRAPFRSTATEOTHER").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPFRSTATEOTHER").ToString().Trim())

                    ' Only Text is assigned for annual income, company status and correspondence
                    ' country, so their EditValue is left as it was. The lookups further down
                    ' assign EditValue first and then Text.
                    lefhkraAnnualIncome.Text = IIf(dt1.Rows(0)("FHKRAANNUALINCOME").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAANNUALINCOME").ToString().Trim())


                    lefhkracompanystatus.Text = IIf(dt1.Rows(0)("FHKRACOMPANYSTATUS").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRACOMPANYSTATUS").ToString().Trim())

                    lefhkracorraddresscountry.Text = IIf(dt1.Rows(0)("FHKRACORRADDRESSCOUNTRY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRACORRADDRESSCOUNTRY").ToString().Trim())
                    ' Correspondence address proof gets no "SELECT" substitution, so an empty
                    ' column leaves both EditValue and Text empty.
                    lefhkracorraddressproof.EditValue = dt1.Rows(0)("FHKRACORRADDRESSPROOF").ToString().Trim()
                    lefhkracorraddressproof.Text = dt1.Rows(0)("FHKRACORRADDRESSPROOF").ToString().Trim()
                    ' When the state column is empty, the editor is not touched at all and keeps
                    ' whatever it already held. The IIf inside the else branch therefore only ever
                    ' sees a non-empty value.
                    If dt1.Rows(0)("FHKRACORRADDRESSSTATE").ToString().Trim() = "" Then
                    Else
                        lefhkracorraddressstate.EditValue = IIf(dt1.Rows(0)("FHKRACORRADDRESSSTATE").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRACORRADDRESSSTATE").ToString().Trim())
                        lefhkracorraddressstate.Text = IIf(dt1.Rows(0)("FHKRACORRADDRESSSTATE").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRACORRADDRESSSTATE").ToString().Trim())
                    End If

                    ' For these lookups, the "SELECT" placeholder goes into EditValue as well as
                    ' Text. An empty column therefore leaves the editor holding the literal key
                    ' "SELECT".
                    lefhkraipvflag.EditValue = IIf(dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim())
                    lefhkraipvflag.Text = IIf(dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim())
                    lefhkradocsubmproof.EditValue = IIf(dt1.Rows(0)("FHKRADOCSUBMPROOF").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRADOCSUBMPROOF").ToString().Trim())
                    lefhkradocsubmproof.Text = IIf(dt1.Rows(0)("FHKRADOCSUBMPROOF").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRADOCSUBMPROOF").ToString().Trim())

                    lefhkraMaritalstatus.EditValue = IIf(dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim())
                    lefhkraMaritalstatus.Text = IIf(dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim())
                    lefhkranationality.EditValue = IIf(dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim())
                    lefhkranationality.Text = IIf(dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim())

                    lefhkraoccupation.EditValue = IIf(dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim())
                    lefhkraoccupation.Text = IIf(dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim())
                    lefhkrapancategory.EditValue = IIf(dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim())
                    lefhkrapancategory.Text = IIf(dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim())
                    lefhkrapanID.EditValue = IIf(dt1.Rows(0)("FHKRAPANID").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANID").ToString().Trim())
                    lefhkrapanID.Text = IIf(dt1.Rows(0)("FHKRAPANID").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANID").ToString().Trim())
                    ' DataRow column lookup by name ignores case when there is no exact match. As
                    ' a result, "fhkrapfraddproof" and "FHKRAPFRADDPROOF" read the same column
                    ' here.
                    lefhkraPFRAddproof.EditValue = dt1.Rows(0)("fhkrapfraddproof").ToString().Trim()
                    lefhkraPFRAddproof.Text = dt1.Rows(0)("FHKRAPFRADDPROOF").ToString().Trim()

                    lefhkrapfrcountry.EditValue = IIf(dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim())
                    lefhkrapfrcountry.Text = IIf(dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim())
                    ' Other nationality gets only Text with the "SELECT" placeholder. Its
                    ' EditValue is not assigned, unlike the nationality lookup just above.
                    lefhkraothernationality.Text = IIf(dt1.Rows(0)("FHKRAOTHERNATIONALITY").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAOTHERNATIONALITY").ToString().Trim())

                    lefhkrapfrstate.EditValue = IIf(dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim())
                    lefhkrapfrstate.Text = IIf(dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim())

                    lefhkrapoliticalconn.EditValue = IIf(dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim())
                    lefhkrapoliticalconn.Text = IIf(dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim())
                    lefhkraresproof.EditValue = IIf(dt1.Rows(0)("FHKRARESPROOF").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRARESPROOF").ToString().Trim())
                    lefhkraresproof.Text = IIf(dt1.Rows(0)("FHKRARESPROOF").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRARESPROOF").ToString().Trim())

                    lefhkraresstatus.EditValue = IIf(dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim())
                    lefhkraresstatus.Text = IIf(dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim())
                    lefhkrapancopyattached.EditValue = IIf(dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim())
                    lefhkrapancopyattached.Text = IIf(dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim())

                    lefhkrapanexempted.EditValue = IIf(dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim())
                    lefhkrapanexempted.Text = IIf(dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim())
                    leKraAddnlUpdateType.EditValue = IIf(dt1.Rows(0)("FHKRAADDNLUPDATETYPE").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAADDNLUPDATETYPE").ToString().Trim())
                    leKraAddnlUpdateType.Text = IIf(dt1.Rows(0)("FHKRAADDNLUPDATETYPE").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAADDNLUPDATETYPE").ToString().Trim())
                    ' Place of birth is passed to CheckQuote(Of String) as the raw column object,
                    ' DBNull included, instead of going through ToString().Trim() like the fields
                    ' around it.
                    ctxtkra1PlaceofBirth.Text = CheckQuote(Of String)(dt1.Rows(0)("FHKRAPLACEOFBIRTH"))
                    ' When the column is empty, IIf yields Nothing, and converting Nothing to a
                    ' Date gives the default Date (year 1, midnight). Otherwise the trimmed text
                    ' is converted to a Date at assignment using the current culture. Text that
                    ' will not parse throws, and the outer Catch ends the load.
                    ddpfhkraappldt.DateTime = IIf(dt1.Rows(0)("FHKRAAPPLDT").ToString().Trim() = "", Nothing, dt1.Rows(0)("FHKRAAPPLDT").ToString().Trim())
                    ddpfhkraipvdate.DateTime = IIf(dt1.Rows(0)("FHKRAIPVDATE").ToString().Trim() = "", Nothing, dt1.Rows(0)("FHKRAIPVDATE").ToString().Trim())



                    ' A database null clears the editor through Text. Otherwise the boxed column
                    ' value is converted to DateTime at assignment. The same null-or-date pattern
                    ' repeats for the other proof and commencement dates below.
                    If IsDBNull(dt1.Rows(0)("FHKRACORRPROOFDT")) Then
                        ddpfhkracorrproofdt.Text = ""
                    Else
                        ddpfhkracorrproofdt.DateTime = dt1.Rows(0)("FHKRACORRPROOFDT")
                    End If


                    If IsDBNull(dt1.Rows(0)("FHKRAPFRPROOFDT")) Then
                        ddpfhkrapfrproofdt.Text = ""
                    Else
                        ddpfhkrapfrproofdt.DateTime = dt1.Rows(0)("FHKRAPFRPROOFDT")
                    End If


                    If IsDBNull(dt1.Rows(0)("FHKRACOMMENCEMENTDATE")) Then
                        ddpfhkracommencementdate.Text = ""
                    Else
                        ddpfhkracommencementdate.DateTime = dt1.Rows(0)("FHKRACOMMENCEMENTDATE")
                    End If


                    ' Both the literal "01-JAN-1800" (compared without case) and an empty value
                    ' clear the editor. That literal is the value the second- and third-holder
                    ' loaders write for a missing date. Or evaluates both sides, so the column is
                    ' read twice. Worked example: "01-jan-1800" clears the editor, while any other
                    ' date text is assigned as a DateTime.
                    If dt1.Rows(0)("FHKRANETWORTHDT").ToString().Trim() = "01-JAN-1800" Or dt1.Rows(0)("FHKRANETWORTHDT").ToString().Trim() = "" Then
                        ddpfhkranetworthdt.Text = ""
                    Else
                        ddpfhkranetworthdt.DateTime = dt1.Rows(0)("FHKRANETWORTHDT")
                    End If

                    ' The application number follows the same empty-to-"SELECT" placeholder rule
                    ' as the text fields above.
                    ctxtfhkraapplno.Text = IIf(dt1.Rows(0)("FHKRAAPPLNO").ToString().Trim() = "", "SELECT", dt1.Rows(0)("FHKRAAPPLNO").ToString().Trim())

                    ' For these lookups the query returns a pair of columns. The key column is
                    ' named like the control (for example, leAcHolderType), and the display column
                    ' has the same name without the prefix (AcHolderType). EditValue takes the key
                    ' and Text takes the display. A few pairs, such as the father/spouse prefix,
                    ' read the same column for both.
                    lekraAcHolderTypeFlag.EditValue = dt1.Rows(0)("lekraAcHolderTypeFlag").ToString().Trim()
                    lekraAcHolderTypeFlag.Text = dt1.Rows(0)("AcHolderTypeFlag").ToString().Trim()

                    leAcHolderType.EditValue = dt1.Rows(0)("leAcHolderType").ToString().Trim()
                    leAcHolderType.Text = dt1.Rows(0)("AcHolderType").ToString().Trim()

                    leAcTypeCentralKyc.EditValue = dt1.Rows(0)("leAcTypeCentralKyc").ToString().Trim()
                    leAcTypeCentralKyc.Text = dt1.Rows(0)("AcTypeCentralKyc").ToString().Trim()

                    leFatherSpouseFlag.EditValue = dt1.Rows(0)("leFatherSpouseFlag").ToString().Trim()
                    leFatherSpouseFlag.Text = dt1.Rows(0)("FatherSpouseFlag").ToString().Trim()

                    leFatherSpousePrefix.EditValue = dt1.Rows(0)("leFatherSpousePrefix").ToString().Trim()
                    leFatherSpousePrefix.Text = dt1.Rows(0)("leFatherSpousePrefix").ToString().Trim()

                    leCountryofIncorporation.EditValue = dt1.Rows(0)("leCountryofIncorporation").ToString().Trim()
                    leCountryofIncorporation.Text = dt1.Rows(0)("CountryofIncorporation").ToString().Trim()

                    leCountryofResidence.EditValue = dt1.Rows(0)("leCountryofResidence").ToString().Trim()
                    leCountryofResidence.Text = dt1.Rows(0)("CountryofResidence").ToString().Trim()

                    leIdentificationType.EditValue = dt1.Rows(0)("leIdentificationType").ToString().Trim()
                    leIdentificationType.Text = dt1.Rows(0)("IdentificationType").ToString().Trim()

                    ' The tax id, IPV branch and employee code are plain text boxes, copied
                    ' trimmed with no placeholder, so an empty column shows empty.
                    ctxtTaxIdNumber.Text = dt1.Rows(0)("TaxIdNumber").ToString().Trim()

                    leTINIssuingCountry.EditValue = dt1.Rows(0)("leTINIssuingCountry").ToString().Trim()
                    leTINIssuingCountry.Text = dt1.Rows(0)("TINIssuingCountry").ToString().Trim()

                    lePermanentAddressType.EditValue = dt1.Rows(0)("lePermanentAddressType").ToString().Trim()
                    lePermanentAddressType.Text = dt1.Rows(0)("PermanentAddressType").ToString().Trim()
                    leCorrAddressType.EditValue = dt1.Rows(0)("leCorrAddressType").ToString().Trim()
                    leCorrAddressType.Text = dt1.Rows(0)("CorrAddressType").ToString().Trim()

                    leRiskCategory.EditValue = dt1.Rows(0)("leRiskCategory").ToString().Trim()
                    leRiskCategory.Text = dt1.Rows(0)("RiskCategory").ToString().Trim()

                    ctxtIPVBranch.Text = dt1.Rows(0)("IPVBranch").ToString().Trim()
                    ctxtIPVEMPCode.Text = dt1.Rows(0)("IPVEMPCode").ToString().Trim()

                    ' The declaration date uses the null-or-date pattern: DBNull clears the
                    ' editor, and any other value must convert to DateTime.
                    If IsDBNull(dt1.Rows(0)("kycDeclarationDate")) Then
                        ddpkycDeclarationDate.Text = ""
                    Else
                        ddpkycDeclarationDate.DateTime = dt1.Rows(0)("kycDeclarationDate")
                    End If

                    ctxtDeclarationplace.Text = dt1.Rows(0)("Declarationplace").ToString().Trim()

                    ' The first holder reads Genmothermaidenname and Genfathername. The second and
                    ' third holders and the extra tabs read a Genmothername column instead. Each
                    ' query must expose the name its reader uses, because a missing column makes
                    ' the DataRow indexer throw.
                    ctxtGenmothermaidenname.Text = dt1.Rows(0)("Genmothermaidenname").ToString().Trim()
                    ctxtGenfathername.Text = dt1.Rows(0)("Genfathername").ToString().Trim()

                    ' The CKYC number, CKYC id proof and EID are copied as-is after trimming. For
                    ' the id proof lookup, EditValue and Text both receive the same column.
                    ctxtckycno1.Text = dt1.Rows(0)("FHKRACKYCNO").ToString().Trim()
                    lefhckycidproof.EditValue = dt1.Rows(0)("lckycidproof").ToString().Trim()
                    lefhckycidproof.Text = dt1.Rows(0)("lckycidproof").ToString().Trim()
                    ctxtfhkraEID.Text = dt1.Rows(0)("fhkraEID").ToString().Trim()

                    lefhkragender.EditValue = dt1.Rows(0)("lefhkragender").ToString().Trim()
                    lefhkragender.Text = dt1.Rows(0)("lefhkragender").ToString().Trim()
                    lefhkraAppType.EditValue = dt1.Rows(0)("lefhkraAppType").ToString().Trim()
                    lefhkraAppType.Text = dt1.Rows(0)("lefhkraAppType").ToString().Trim()

                    ' All the name-as-PAN parts come from columns with an fh prefix. The second
                    ' and third holders and the extra tabs reuse these same column names in their
                    ' own results.
                    ctxtldnameasperPAN.Text = dt1.Rows(0)("dtsnameasPan").ToString().Trim()
                    ctxtfhfnameaspan.Text = dt1.Rows(0)("fhfnameaspan").ToString().Trim()
                    ctxtfhmnameaspan.Text = dt1.Rows(0)("fhmnameaspan").ToString().Trim()
                    ctxtfhlnameaspan.Text = dt1.Rows(0)("fhlnameaspan").ToString().Trim()
                    ctxtfhRelId.Text = dt1.Rows(0)("txtfhRelId").ToString().Trim()
                    ctxtfhkravid.Text = dt1.Rows(0)("fhkravid").ToString().Trim()

                    ' The income date is set through Text rather than DateTime. A null becomes an
                    ' empty string. Any other value is converted to its string form and then
                    ' parsed by the editor.
                    ddpfhkraincomedate.Text = IIf(IsDBNull(dt1.Rows(0)("fhkraincomedate")), "", dt1.Rows(0)("fhkraincomedate"))

                    ' ackstatus is shown as plain text in the first holder's status box.
                    ctxt1StHolderKrastatus.Text = dt1.Rows(0)("ackstatus").ToString().Trim()
                    ' Only "Y" (any case, after trimming) checks the box. Anything else, including
                    ' an empty value or a null (which ToString turns into ""), leaves it
                    ' unchecked.
                    If dt1.Rows(0)("SameAdd").ToString().Trim() = "Y" Then
                        chkfhkracustomer.Checked = True
                    Else
                        chkfhkracustomer.Checked = False
                    End If

                    If dt1.Rows(0)("lRevalidate").ToString().Trim() = "Y" Then
                        chkfhkracustomer.Checked = True
                    Else
                        chkfhkracustomer.Checked = False
                    End If
                Else
                    ' A query that succeeded with zero rows sends the first holder to Clear010_1
                    ' instead of filling it. This is the only path that resets these controls.
                    Clear010_1()
                End If
            End If


            '    For 2nd Holder


            str = getKRADetails(GlobalCompanyCode, 18, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)
            ' The second-holder result replaces dt1 and is read with the same fh-prefixed column
            ' names as the first holder, but into the controls with an sh prefix.
            dt1 = OraDbConnect.GetDbRecords(str, GlobalSchema, GlobalUserId, GlobalServers(0), errstr, GlobalDbMode)

            If Not dt1 Is Nothing Then
                If dt1.Rows.Count > 0 Then
                    ' Unlike the first holder, the second holder's text fields get no "SELECT"
                    ' placeholder, so an empty column shows as empty.
                    ctxtshkraadharno.Text = dt1.Rows(0)("FHKRAADHARNO").ToString().Trim()


                    ntxtshkranetworth.Text = dt1.Rows(0)("FHKRANETWORTH").ToString().Trim()

                    ctxtshkracorrrefid.Text = dt1.Rows(0)("FHKRACORRREFID").ToString().Trim()

                    ctxtshkrapfrrefid.Text = dt1.Rows(0)("FHKRAPFRREFID").ToString().Trim()

                    ctxtshkraregno.Text = dt1.Rows(0)("FHKRAREGNO").ToString().Trim()
                    ctxtshkraotheroccup.Text = dt1.Rows(0)("FHKRAOCCUPATIONOTHER").ToString().Trim()

                    ctxtshkrafathername.Text = dt1.Rows(0)("FHKRAFATHERNAME").ToString().Trim()
                    ' The phone-style fields run the placeholder the other way: a stored "SELECT"
                    ' (any case) is shown as an empty box, and any other value is shown trimmed.
                    ' Worked example: "SELECT" shows as "", and "022" shows as "022".
                    ctxtshkraisdno.Text = IIf(dt1.Rows(0)("FHKRAISDNO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAISDNO").ToString().Trim())
                    ctxtshkrastdno.Text = IIf(dt1.Rows(0)("FHKRASTDNO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRASTDNO").ToString().Trim())
                    ctxtshkraresno.Text = IIf(dt1.Rows(0)("FHKRARESNO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRARESNO").ToString().Trim())
                    ctxtshkramobile.Text = IIf(dt1.Rows(0)("FHKRAMOBILE").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAMOBILE").ToString().Trim())
                    ctxtshkraofficeno.Text = IIf(dt1.Rows(0)("FHKRAOFFICENO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAOFFICENO").ToString().Trim())
                    ctxtshkrafax.Text = IIf(dt1.Rows(0)("FHKRAFAX").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAFAX").ToString().Trim())

                    ctxtshkraIPVPersonname.Text = dt1.Rows(0)("fhkraIPVPersonname").ToString().Trim()
                    ctxtshkraIPVDesignation.Text = dt1.Rows(0)("fhkraIPVDesignation").ToString().Trim()
                    ctxtshkraIPVOrgname.Text = dt1.Rows(0)("fhkraIPVOrgname").ToString().Trim()

                    ctxtshkracorrstateother.Text = dt1.Rows(0)("FHKRACORRSTATEOTHER").ToString().Trim()
                    ctxtshkrapfrstateother.Text = dt1.Rows(0)("FHKRAPFRSTATEOTHER").ToString().Trim()
                    ' Every second-holder lookup gets the same trimmed string in both EditValue
                    ' and Text, with no placeholder. An empty column therefore leaves both empty.
                    leshkraannualincome.EditValue = dt1.Rows(0)("FHKRAANNUALINCOME").ToString().Trim()
                    leshkraannualincome.Text = dt1.Rows(0)("FHKRAANNUALINCOME").ToString().Trim()

                    leshkracorrcountry.EditValue = dt1.Rows(0)("FHKRACORRCOUNTRY").ToString().Trim()
                    leshkracorrcountry.Text = dt1.Rows(0)("FHKRACORRCOUNTRY").ToString().Trim()

                    ' The second holder reads FHKRACORRADDPROOF, FHKRACORRSTATE, FHKRACORRCOUNTRY
                    ' and FHKRADOCSUBPROOF. The first holder reads FHKRACORRADDRESSPROOF,
                    ' FHKRACORRADDRESSSTATE and FHKRADOCSUBMPROOF. Each result table must carry
                    ' the names its reader uses, or the DataRow indexer throws.
                    leshkracorraddproof.EditValue = dt1.Rows(0)("FHKRACORRADDPROOF").ToString().Trim()
                    leshkracorraddproof.Text = dt1.Rows(0)("FHKRACORRADDPROOF").ToString().Trim()

                    leshkracorrstate.EditValue = dt1.Rows(0)("FHKRACORRSTATE").ToString().Trim()
                    leshkracorrstate.Text = dt1.Rows(0)("FHKRACORRSTATE").ToString().Trim()
                    leshkraipvflag.EditValue = dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim()
                    leshkraipvflag.Text = dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim()

                    leshkradocsubproof.EditValue = dt1.Rows(0)("FHKRADOCSUBPROOF").ToString().Trim()
                    leshkradocsubproof.Text = dt1.Rows(0)("FHKRADOCSUBPROOF").ToString().Trim()
                    leshkramaritalstatus.EditValue = dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim()
                    leshkramaritalstatus.Text = dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim()
                    leshkranationality.EditValue = dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim()
                    leshkranationality.Text = dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim()
                    leshkraoccupation.EditValue = dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim()
                    leshkraoccupation.Text = dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim()
                    leshkrapanexmpcatg.EditValue = dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim()
                    leshkrapanexmpcatg.Text = dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim()
                    leshkrapanid.EditValue = dt1.Rows(0)("FHKRAPANID").ToString().Trim()
                    leshkrapanid.Text = dt1.Rows(0)("FHKRAPANID").ToString().Trim()
                    leshkrapfraddproof.EditValue = dt1.Rows(0)("FHKRAPFRADDPROOF").ToString().Trim()
                    leshkrapfraddproof.Text = dt1.Rows(0)("FHKRAPFRADDPROOF").ToString().Trim()
                    leshkrapfrcountry.EditValue = dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim()
                    leshkrapfrcountry.Text = dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim()
                    leshkrapfrstate.EditValue = dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim()
                    leshkrapfrstate.Text = dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim()
                    leshkrapoliticalconn.EditValue = dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim()
                    leshkrapoliticalconn.Text = dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim()
                    leshkraresproof.EditValue = dt1.Rows(0)("FHKRARESPROOF").ToString().Trim()
                    leshkraresproof.Text = dt1.Rows(0)("FHKRARESPROOF").ToString().Trim()
                    leshkraresstatus.EditValue = dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim()
                    leshkraresstatus.Text = dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim()
                    leshkrapanattached.EditValue = dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim()
                    leshkrapanattached.Text = dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim()
                    leshkrapanexemp.EditValue = dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim()
                    leshkrapanexemp.Text = dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim()
                    leshkragender.EditValue = dt1.Rows(0)("FHKRAGENDER").ToString().Trim()
                    leshkragender.Text = dt1.Rows(0)("FHKRAGENDER").ToString().Trim()
                    leshkraothernationality.EditValue = dt1.Rows(0)("FHKRAOTHERNATIONALITY").ToString().Trim()
                    leshkraothernationality.Text = dt1.Rows(0)("FHKRAOTHERNATIONALITY").ToString().Trim()
                    ' A null date is written as the text "01-JAN-1800", which the editor then
                    ' parses. This is the same marker the first holder's net-worth date check
                    ' treats as empty. A non-null value is turned into text and parsed the same
                    ' way.
                    ddpshkraipvdate.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRAIPVDATE")), "01-JAN-1800", dt1.Rows(0)("FHKRAIPVDATE"))
                    ddpshkranetworthdt.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRANETWORTHDT")), "01-JAN-1800", dt1.Rows(0)("FHKRANETWORTHDT"))
                    ddpshkracorraddproofdt.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRACORRADDPROOFDT")), "01-JAN-1800", dt1.Rows(0)("FHKRACORRADDPROOFDT"))
                    ddpshkrapfraddproofdt.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRAPFRADDPROOFDT")), "01-JAN-1800", dt1.Rows(0)("FHKRAPFRADDPROOFDT"))


                    ctxtkra2PlaceofBirth.Text = CheckQuote(Of String)(dt1.Rows(0)("FHKRAPLACEOFBIRTH"))

                    ' The key columns for the second holder carry an lesh prefix (for example,
                    ' leshkraAcHolderTypeFlag). The display columns keep the same unprefixed names
                    ' as the first holder.
                    leshkraAcHolderTypeFlag.EditValue = dt1.Rows(0)("leshkraAcHolderTypeFlag").ToString().Trim()
                    leshkraAcHolderTypeFlag.Text = dt1.Rows(0)("AcHolderTypeFlag").ToString().Trim()

                    leshAcHolderType.EditValue = dt1.Rows(0)("leshAcHolderType").ToString().Trim()
                    leshAcHolderType.Text = dt1.Rows(0)("AcHolderType").ToString().Trim()

                    leshAcTypeCentralKyc.EditValue = dt1.Rows(0)("leshAcTypeCentralKyc").ToString().Trim()
                    leshAcTypeCentralKyc.Text = dt1.Rows(0)("AcTypeCentralKyc").ToString().Trim()

                    leshFatherSpouseFlag.EditValue = dt1.Rows(0)("leshFatherSpouseFlag").ToString().Trim()
                    leshFatherSpouseFlag.Text = dt1.Rows(0)("FatherSpouseFlag").ToString().Trim()

                    leshFatherSpousePrefix.EditValue = dt1.Rows(0)("leshFatherSpousePrefix").ToString().Trim()
                    leshFatherSpousePrefix.Text = dt1.Rows(0)("leshFatherSpousePrefix").ToString().Trim()

                    leshCountryofIncorporation.EditValue = dt1.Rows(0)("leshCountryofIncorporation").ToString().Trim()
                    leshCountryofIncorporation.Text = dt1.Rows(0)("CountryofIncorporation").ToString().Trim()

                    leshCountryofResidence.EditValue = dt1.Rows(0)("leshCountryofResidence").ToString().Trim()
                    leshCountryofResidence.Text = dt1.Rows(0)("CountryofResidence").ToString().Trim()

                    leshIdentificationType.EditValue = dt1.Rows(0)("leshIdentificationType").ToString().Trim()
                    leshIdentificationType.Text = dt1.Rows(0)("IdentificationType").ToString().Trim()

                    ctxtshTaxIdNumber.Text = dt1.Rows(0)("TaxIdNumber").ToString().Trim()

                    leshTINIssuingCountry.EditValue = dt1.Rows(0)("leshTINIssuingCountry").ToString().Trim()
                    leshTINIssuingCountry.Text = dt1.Rows(0)("TINIssuingCountry").ToString().Trim()

                    leshPermanentAddressType.EditValue = dt1.Rows(0)("leshPermanentAddressType").ToString().Trim()
                    leshPermanentAddressType.Text = dt1.Rows(0)("PermanentAddressType").ToString().Trim()

                    leshCorrAddressType.EditValue = dt1.Rows(0)("leshCorrAddressType").ToString().Trim()
                    leshCorrAddressType.Text = dt1.Rows(0)("CorrAddressType").ToString().Trim()

                    leshRiskCategory.EditValue = dt1.Rows(0)("leshRiskCategory").ToString().Trim()
                    leshRiskCategory.Text = dt1.Rows(0)("RiskCategory").ToString().Trim()
                    ctxtshIPVBranch.Text = dt1.Rows(0)("IPVBranch").ToString().Trim()
                    ctxtshIPVEMPCode.Text = dt1.Rows(0)("IPVEMPCode").ToString().Trim()
                    ' A null declaration date clears the editor through Text. A non-null value is
                    ' assigned as a DateTime.
                    If IsDBNull(dt1.Rows(0)("kycDeclarationDate")) Then
                        ddpshkycDeclarationDate.Text = ""
                    Else
                        ddpshkycDeclarationDate.DateTime = dt1.Rows(0)("kycDeclarationDate")
                    End If

                    ctxtshDeclarationplace.Text = dt1.Rows(0)("Declarationplace").ToString().Trim()

                    ctxtshGenmothername.Text = dt1.Rows(0)("Genmothername").ToString().Trim()
                    ' The CKYC number for this holder goes into ctxtckycno2. The first and third
                    ' holders use ctxtckycno1 and ctxtckycno3 for the same column.
                    ctxtckycno2.Text = dt1.Rows(0)("FHKRACKYCNO").ToString().Trim()

                    leshckycidproof.EditValue = dt1.Rows(0)("lckycidproof").ToString().Trim()
                    leshckycidproof.Text = dt1.Rows(0)("lckycidproof").ToString().Trim()
                    ctxtShkraEID.Text = dt1.Rows(0)("fhkraEID").ToString().Trim()
                    ctxtldshnameasperPAN.Text = dt1.Rows(0)("dtsnameasPan").ToString().Trim()

                    ctxtshfnameaspan.Text = dt1.Rows(0)("fhfnameaspan").ToString().Trim()
                    ctxtshmnameaspan.Text = dt1.Rows(0)("fhmnameaspan").ToString().Trim()
                    ctxtshlnameaspan.Text = dt1.Rows(0)("fhlnameaspan").ToString().Trim()

                    ctxtShRelId.Text = dt1.Rows(0)("txtfhRelId").ToString().Trim()
                    ctxtshkravid.Text = dt1.Rows(0)("fhkravid").ToString().Trim()
                    ddpshkraincomedate.Text = IIf(IsDBNull(dt1.Rows(0)("fhkraincomedate")), "", dt1.Rows(0)("fhkraincomedate"))

                    ctxt2ndHolderKrastatus.Text = dt1.Rows(0)("ackstatus").ToString().Trim()
                    ' SameAdd drives chkkrshacustomer and lRevalidate drives chkshkramodified.
                    ' Only a trimmed "Y" (any case) checks either box.
                    If dt1.Rows(0)("SameAdd").ToString().Trim() = "Y" Then
                        chkkrshacustomer.Checked = True
                    Else
                        chkkrshacustomer.Checked = False
                    End If

                    If dt1.Rows(0)("lRevalidate").ToString().Trim() = "Y" Then
                        chkshkramodified.Checked = True
                    Else
                        chkshkramodified.Checked = False
                    End If

                Else
                    ' Zero rows for the second holder calls Clear050_1. A Nothing result leaves
                    ' the second-holder controls unchanged.
                    Clear050_1()
                End If
            End If

            '3rdholder
            dt1 = Nothing
            ' dt1 is set to Nothing just before this call, so if GetDbRecords throws, dt1 no
            ' longer holds second-holder rows when the Catch runs. The third-holder result is read
            ' into controls with a th prefix.
            str = getKRADetails(GlobalCompanyCode, 19, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)
            dt1 = OraDbConnect.GetDbRecords(str, GlobalSchema, GlobalUserId, GlobalServers(0), errstr, GlobalDbMode)
            If Not dt1 Is Nothing Then
                If dt1.Rows.Count > 0 Then

                    ' The third holder mirrors the second-holder mapping column for column. Only
                    ' the control names differ, for example ctxtthkraresidence and ctxtthkrafaxno.
                    ctxtthkraadharno.Text = dt1.Rows(0)("FHKRAADHARNO").ToString().Trim()


                    ntxtthkranetworth.Text = dt1.Rows(0)("FHKRANETWORTH").ToString().Trim()

                    ctxtthkracorrrefid.Text = dt1.Rows(0)("FHKRACORRREFID").ToString().Trim()

                    ctxtthkrapfrrefid.Text = dt1.Rows(0)("FHKRAPFRREFID").ToString().Trim()

                    ctxtthkraregno.Text = dt1.Rows(0)("FHKRAREGNO").ToString().Trim()
                    ctxtthkraotheroccupation.Text = dt1.Rows(0)("FHKRAOCCUPATIONOTHER").ToString().Trim()

                    ctxtthkrafathername.Text = dt1.Rows(0)("FHKRAFATHERNAME").ToString().Trim()
                    ' As with the second holder, a stored "SELECT" (any case) becomes an empty box
                    ' for the ISD, STD, residence, mobile, office and fax numbers.
                    ctxtthkraisdno.Text = IIf(dt1.Rows(0)("FHKRAISDNO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAISDNO").ToString().Trim())
                    ctxtthkrastdno.Text = IIf(dt1.Rows(0)("FHKRASTDNO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRASTDNO").ToString().Trim())
                    ctxtthkraresidence.Text = IIf(dt1.Rows(0)("FHKRARESNO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRARESNO").ToString().Trim())
                    ctxtthkramobile.Text = IIf(dt1.Rows(0)("FHKRAMOBILE").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAMOBILE").ToString().Trim())
                    ctxtthkraofficeno.Text = IIf(dt1.Rows(0)("FHKRAOFFICENO").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAOFFICENO").ToString().Trim())
                    ctxtthkrafaxno.Text = IIf(dt1.Rows(0)("FHKRAFAX").ToString().Trim() = "SELECT", "", dt1.Rows(0)("FHKRAFAX").ToString().Trim())

                    ctxtthkraIPVPersonname.Text = dt1.Rows(0)("fhkraIPVPersonname").ToString().Trim()
                    ctxtthkraIPVDesignation.Text = dt1.Rows(0)("fhkraIPVDesignation").ToString().Trim()
                    ctxtthkraIPVOrgname.Text = dt1.Rows(0)("fhkraIPVOrgname").ToString().Trim()

                    ctxtthkracorrstateother.Text = dt1.Rows(0)("FHKRACORRSTATEOTHER").ToString().Trim()
                    ctxtthkrapfrstateother.Text = dt1.Rows(0)("FHKRAPFRSTATEOTHER").ToString().Trim()

                    ' The third-holder lookups take the trimmed string in both EditValue and Text,
                    ' so a lookup whose list lacks that key still shows the raw text.
                    lethkraannualincome.EditValue = dt1.Rows(0)("FHKRAANNUALINCOME").ToString().Trim()
                    lethkraannualincome.Text = dt1.Rows(0)("FHKRAANNUALINCOME").ToString().Trim()
                    lethkracorrcountry.EditValue = dt1.Rows(0)("FHKRACORRCOUNTRY").ToString().Trim()
                    lethkracorrcountry.Text = dt1.Rows(0)("FHKRACORRCOUNTRY").ToString().Trim()
                    lethkracorraddproof.EditValue = dt1.Rows(0)("FHKRACORRADDPROOF").ToString().Trim()
                    lethkracorraddproof.Text = dt1.Rows(0)("FHKRACORRADDPROOF").ToString().Trim()
                    lethkracorrstate.EditValue = dt1.Rows(0)("FHKRACORRSTATE").ToString().Trim()
                    lethkracorrstate.Text = dt1.Rows(0)("FHKRACORRSTATE").ToString().Trim()
                    lethkraipvflag.EditValue = dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim()
                    lethkraipvflag.Text = dt1.Rows(0)("FHKRAIPVFLAG").ToString().Trim()
                    lethkradocsubproof.EditValue = dt1.Rows(0)("FHKRADOCSUBPROOF").ToString().Trim()
                    lethkradocsubproof.Text = dt1.Rows(0)("FHKRADOCSUBPROOF").ToString().Trim()
                    lethkramaritalstatus.EditValue = dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim()
                    lethkramaritalstatus.Text = dt1.Rows(0)("FHKRAMARITALSTATUS").ToString().Trim()
                    lethkranationality.EditValue = dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim()
                    lethkranationality.Text = dt1.Rows(0)("FHKRANATIONALITY").ToString().Trim()
                    lethkraoccupation.EditValue = dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim()
                    lethkraoccupation.Text = dt1.Rows(0)("FHKRAOCCUPATION").ToString().Trim()
                    lethkrapanexmpcateg.EditValue = dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim()
                    lethkrapanexmpcateg.Text = dt1.Rows(0)("FHKRAPANCATEGORY").ToString().Trim()
                    lethkrapanid.EditValue = dt1.Rows(0)("FHKRAPANID").ToString().Trim()
                    lethkrapanid.Text = dt1.Rows(0)("FHKRAPANID").ToString().Trim()
                    lethkrapfraddproof.EditValue = dt1.Rows(0)("FHKRAPFRADDPROOF").ToString().Trim()
                    lethkrapfraddproof.Text = dt1.Rows(0)("FHKRAPFRADDPROOF").ToString().Trim()
                    lethkrapfrcountry.EditValue = dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim()
                    lethkrapfrcountry.Text = dt1.Rows(0)("FHKRAPFRCOUNTRY").ToString().Trim()
                    lethkrapfrstate.EditValue = dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim()
                    lethkrapfrstate.Text = dt1.Rows(0)("FHKRAPFRSTATE").ToString().Trim()
                    lethkrapoliticalconn.EditValue = dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim()
                    lethkrapoliticalconn.Text = dt1.Rows(0)("FHKRAPOLITICALCONN").ToString().Trim()
                    lethkraresproof.EditValue = dt1.Rows(0)("FHKRARESPROOF").ToString().Trim()
                    lethkraresproof.Text = dt1.Rows(0)("FHKRARESPROOF").ToString().Trim()
                    lethkraresstatus.EditValue = dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim()
                    lethkraresstatus.Text = dt1.Rows(0)("FHKRARESSTATUS").ToString().Trim()
                    lethkrapancopyattached.EditValue = dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim()
                    lethkrapancopyattached.Text = dt1.Rows(0)("FHKRAPANCOPYATTACHED").ToString().Trim()
                    lethkrapanexempted.EditValue = dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim()
                    lethkrapanexempted.Text = dt1.Rows(0)("FHKRAPANEXEMPTED").ToString().Trim()
                    lethkragender.EditValue = dt1.Rows(0)("FHKRAGENDER").ToString().Trim()
                    lethkragender.Text = dt1.Rows(0)("FHKRAGENDER").ToString().Trim()
                    ' Only EditValue is assigned for the third holder's other-nationality lookup.
                    ' The second holder's counterpart sets both EditValue and Text.
                    lethkraothernationality.EditValue = dt1.Rows(0)("FHKRAOTHERNATIONALITY").ToString().Trim()


                    ' Missing third-holder dates become the "01-JAN-1800" text marker through the
                    ' same IIf pattern as the second holder.
                    ddpthkraipvdt.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRAIPVDATE")), "01-JAN-1800", dt1.Rows(0)("FHKRAIPVDATE"))

                    ddpthkranetworthdt.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRANETWORTHDT")), "01-JAN-1800", dt1.Rows(0)("FHKRANETWORTHDT"))
                    ddpthkracorraddproofdt.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRACORRADDPROOFDT")), "01-JAN-1800", dt1.Rows(0)("FHKRACORRADDPROOFDT"))
                    ddpthkrapfraddproofdt.Text = IIf(IsDBNull(dt1.Rows(0)("FHKRAPFRADDPROOFDT")), "01-JAN-1800", dt1.Rows(0)("FHKRAPFRADDPROOFDT"))

                    ctxtkra3PlaceofBirth.Text = CheckQuote(Of String)(dt1.Rows(0)("FHKRAPLACEOFBIRTH"))

                    ' The third holder's key columns use an leth prefix, paired with the shared
                    ' unprefixed display columns.
                    lethkraAcHolderTypeFlag.EditValue = dt1.Rows(0)("lethkraAcHolderTypeFlag").ToString().Trim()
                    lethkraAcHolderTypeFlag.Text = dt1.Rows(0)("AcHolderTypeFlag").ToString().Trim()


                    lethAcHolderType.EditValue = dt1.Rows(0)("lethAcHolderType").ToString().Trim()
                    lethAcHolderType.Text = dt1.Rows(0)("AcHolderType").ToString().Trim()

                    lethAcTypeCentralKyc.EditValue = dt1.Rows(0)("lethAcTypeCentralKyc").ToString().Trim()
                    lethAcTypeCentralKyc.Text = dt1.Rows(0)("AcTypeCentralKyc").ToString().Trim()

                    lethFatherSpouseFlag.EditValue = dt1.Rows(0)("lethFatherSpouseFlag").ToString().Trim()
                    lethFatherSpouseFlag.Text = dt1.Rows(0)("FatherSpouseFlag").ToString().Trim()

                    lethFatherSpousePrefix.EditValue = dt1.Rows(0)("lethFatherSpousePrefix").ToString().Trim()
                    lethFatherSpousePrefix.Text = dt1.Rows(0)("lethFatherSpousePrefix").ToString().Trim()

                    lethCountryofIncorporation.EditValue = dt1.Rows(0)("lethCountryofIncorporation").ToString().Trim()
                    lethCountryofIncorporation.Text = dt1.Rows(0)("CountryofIncorporation").ToString().Trim()

                    lethCountryofResidence.EditValue = dt1.Rows(0)("lethCountryofResidence").ToString().Trim()
                    lethCountryofResidence.Text = dt1.Rows(0)("CountryofResidence").ToString().Trim()

                    lethIdentificationType.EditValue = dt1.Rows(0)("lethIdentificationType").ToString().Trim()
                    lethIdentificationType.Text = dt1.Rows(0)("IdentificationType").ToString().Trim()

                    ctxtthTaxIdNumber.Text = dt1.Rows(0)("TaxIdNumber").ToString().Trim()

                    lethTINIssuingCountry.EditValue = dt1.Rows(0)("lethTINIssuingCountry").ToString().Trim()
                    lethTINIssuingCountry.Text = dt1.Rows(0)("TINIssuingCountry").ToString().Trim()

                    lethPermanentAddressType.EditValue = dt1.Rows(0)("lethPermanentAddressType").ToString().Trim()
                    lethPermanentAddressType.Text = dt1.Rows(0)("PermanentAddressType").ToString().Trim()

                    lethCorrAddressType.EditValue = dt1.Rows(0)("lethCorrAddressType").ToString().Trim()
                    lethCorrAddressType.Text = dt1.Rows(0)("CorrAddressType").ToString().Trim()

                    lethRiskCategory.EditValue = dt1.Rows(0)("lethRiskCategory").ToString().Trim()
                    lethRiskCategory.Text = dt1.Rows(0)("RiskCategory").ToString().Trim()

                    ctxtthIPVBranch.Text = dt1.Rows(0)("IPVBranch").ToString().Trim()
                    ctxtthIPVEMPCode.Text = dt1.Rows(0)("IPVEMPCode").ToString().Trim()
                    ' The third-holder declaration date follows the null-clears,
                    ' otherwise-DateTime rule.
                    If IsDBNull(dt1.Rows(0)("kycDeclarationDate")) Then
                        ddpthkycDeclarationDate.Text = ""
                    Else
                        ddpthkycDeclarationDate.DateTime = dt1.Rows(0)("kycDeclarationDate")
                    End If

                    ctxtthDeclarationplace.Text = dt1.Rows(0)("Declarationplace").ToString().Trim()

                    ctxtthGenmothername.Text = dt1.Rows(0)("Genmothername").ToString().Trim()
                    ctxtckycno3.Text = dt1.Rows(0)("FHKRACKYCNO").ToString().Trim()

                    lethckycidproof.EditValue = dt1.Rows(0)("lckycidproof").ToString().Trim()
                    lethckycidproof.Text = dt1.Rows(0)("lckycidproof").ToString().Trim()
                    ctxtthkraEID.Text = dt1.Rows(0)("fhkraEID").ToString().Trim()

                    ctxtldthnameasperPAN.Text = dt1.Rows(0)("dtsnameasPan").ToString().Trim()

                    ctxtthfnameaspan.Text = dt1.Rows(0)("fhfnameaspan").ToString().Trim()
                    ctxtthmnameaspan.Text = dt1.Rows(0)("fhmnameaspan").ToString().Trim()
                    ctxtthlnameaspan.Text = dt1.Rows(0)("fhlnameaspan").ToString().Trim()

                    ctxtThRelId.Text = dt1.Rows(0)("txtfhRelId").ToString().Trim()
                    ctxtthkravid.Text = dt1.Rows(0)("fhkravid").ToString().Trim()
                    ddpthkraincomedate.Text = IIf(IsDBNull(dt1.Rows(0)("fhkraincomedate")), "", dt1.Rows(0)("fhkraincomedate"))

                    ' The third holder's status box and its two check boxes follow the same
                    ' "Y"-only rule as the other holders.
                    ctxt3rdHolderKrastatus.Text = dt1.Rows(0)("ackstatus").ToString().Trim()
                    If dt1.Rows(0)("SameAdd").ToString().Trim() = "Y" Then
                        chkthkracustomer.Checked = True
                    Else
                        chkthkracustomer.Checked = False
                    End If

                    If dt1.Rows(0)("lRevalidate").ToString().Trim() = "Y" Then
                        chkthkramodified.Checked = True
                    Else
                        chkthkramodified.Checked = False
                    End If

                Else
                    ' Zero rows for the third holder calls Clear060_1 instead of filling.
                    Clear060_1()
                End If
                ' Show051_1 runs whenever the third-holder result is not Nothing, whether its rows
                ' were just filled or cleared. It receives the same client number. A Nothing
                ' result skips it.
                Show051_1(mNewCommonClNo)
            End If

            '    Holder 3 End

            dt1 = Nothing
            ' dt1 is reset before this query. Its result may hold several rows, each naming its
            ' target tab in HOLDERTAB, and rows are matched to tabs below instead of being read
            ' from row 0.
            str = getKRADetails(GlobalCompanyCode, 25, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)

            dt1 = OraDbConnect.GetDbRecords(str, GlobalSchema, GlobalUserId, GlobalServers(0), errstr, GlobalDbMode)

            ' With zero rows, no extra tab is touched and all their controls keep their previous
            ' values.
            If dt1.Rows.Count > 0 Then

                ' Every tab page of XtraTabControl2 is visited, and all of its controls are looked
                ' up even when no row names that tab.
                For Each tpage As DevExpress.XtraTab.XtraTabPage In XtraTabControl2.TabPages
                    ' The tab caption is turned into a control-name suffix by replacing each "___"
                    ' with "&". Worked example: a caption "A___B" gives the suffix "A&B", so the
                    ' first lookup searches for "lekracorraddproofA&B".
                    Dim mSearchText As String = tpage.Text.Replace("___", "&")

                    ' Controls.Find with True also searches nested containers. FirstOrDefault
                    ' takes the first hit, or Nothing if there is none, and TryCast yields Nothing
                    ' if the control is of another type. Each tab must therefore hold every
                    ' suffixed control of the right type: a Nothing here throws on the first write
                    ' in the row loop, and the outer Catch then skips all remaining tabs.
                    Dim leHldCorrAddProof As LookUpEdit = TryCast(tpage.Controls.Find($"lekracorraddproof{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldCorrRefId As TextEdit = TryCast(tpage.Controls.Find($"ctxtkracorrrefid{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim ddpHldCorrProofDt As DateEdit = TryCast(tpage.Controls.Find($"ddpkracorrproofdt{mSearchText}", True).FirstOrDefault(), DateEdit)
                    Dim leHldCorrState As LookUpEdit = TryCast(tpage.Controls.Find($"lekracorrstate{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldCorrStateOther As TextEdit = TryCast(tpage.Controls.Find($"ctxtkracorrstateother{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldCorrCountry As LookUpEdit = TryCast(tpage.Controls.Find($"lekracorrcountry{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldAddnlUpdateType As LookUpEdit = TryCast(tpage.Controls.Find($"lekraaddnlupdatetype{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim chkHldCustomer As CheckEdit = TryCast(tpage.Controls.Find($"chkkracustomer{mSearchText}", True).FirstOrDefault(), CheckEdit)
                    Dim chkHldModified As CheckEdit = TryCast(tpage.Controls.Find($"chkkramodified{mSearchText}", True).FirstOrDefault(), CheckEdit)
                    Dim leHldPfrAddProof As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapfraddproof{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldPfrRefId As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrapfrrefid{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim ddpHldPfrProofDt As DateEdit = TryCast(tpage.Controls.Find($"ddpkrapfrproofdt{mSearchText}", True).FirstOrDefault(), DateEdit)
                    Dim leHldPfrState As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapfrstate{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldPfrStateOther As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrapfrstateother{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldPfrCountry As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapfrcountry{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldEID As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraeid{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim chkHldOther As CheckEdit = TryCast(tpage.Controls.Find($"chkkraother{mSearchText}", True).FirstOrDefault(), CheckEdit)
                    Dim txtHldAadharNo As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraadharno{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldVid As TextEdit = TryCast(tpage.Controls.Find($"ctxtkravid{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldOtherNationality As LookUpEdit = TryCast(tpage.Controls.Find($"lekraothernationality{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldNationality As LookUpEdit = TryCast(tpage.Controls.Find($"lekranationality{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldOther As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraother{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldRelId As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrarelid{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldPlaceofBirth As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraplaceofbirth{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldGender As LookUpEdit = TryCast(tpage.Controls.Find($"lekragender{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldMaritalStatus As LookUpEdit = TryCast(tpage.Controls.Find($"lekramaritalstatus{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldDocSubProof As LookUpEdit = TryCast(tpage.Controls.Find($"lekradocsubproof{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldPoliticalConn As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapoliticalconn{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim ddpHldIncomeDate As DateEdit = TryCast(tpage.Controls.Find($"ddpkraincomedate{mSearchText}", True).FirstOrDefault(), DateEdit)
                    Dim txtHldRegNo As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraregno{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldAnnualIncome As LookUpEdit = TryCast(tpage.Controls.Find($"lekraannualincome{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldOtherOccupation As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraotheroccupation{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldOccupation As LookUpEdit = TryCast(tpage.Controls.Find($"lekraoccupation{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldFax As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrafax{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldResNo As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraresno{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldMobile As TextEdit = TryCast(tpage.Controls.Find($"ctxtkramobile{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldOfficeNo As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraofficeno{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldStdNo As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrastdno{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldIsdNo As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraisdno{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldResProof As LookUpEdit = TryCast(tpage.Controls.Find($"lekraresproof{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldResStatus As LookUpEdit = TryCast(tpage.Controls.Find($"lekraresstatus{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim ddpHldNetworthDt As DateEdit = TryCast(tpage.Controls.Find($"ddpkranetworthdt{mSearchText}", True).FirstOrDefault(), DateEdit)
                    ' The name prefixes map to editor types as follows: lekra for LookUpEdit,
                    ' ctxtkra and ntxtkra for TextEdit, ddpkra for DateEdit, and chkkra for
                    ' CheckEdit. A control renamed against this pattern will not be found.
                    Dim txtHldNetworth As TextEdit = TryCast(tpage.Controls.Find($"ntxtkranetworth{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldNameAsPan As TextEdit = TryCast(tpage.Controls.Find($"ctxtkranameasperpan{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldLNameAsPan As TextEdit = TryCast(tpage.Controls.Find($"ctxtkralnameaspan{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldMNameAsPan As TextEdit = TryCast(tpage.Controls.Find($"ctxtkramnameaspan{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldFNameAsPan As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrafnameaspan{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldIPVOrgname As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraipvorgname{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldIPVDesignation As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraipvdesignation{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldIPVPersonname As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraipvpersonname{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim ddpHldIpvDate As DateEdit = TryCast(tpage.Controls.Find($"ddpkraipvdate{mSearchText}", True).FirstOrDefault(), DateEdit)
                    Dim leHldIpvFlag As LookUpEdit = TryCast(tpage.Controls.Find($"lekraipvflag{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldPanId As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapanid{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldPanCategory As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapancategory{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldOther As LookUpEdit = TryCast(tpage.Controls.Find($"lekraother{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldPanCopyAttached As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapancopyattached{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldAcHolderTypeFlag As LookUpEdit = TryCast(tpage.Controls.Find($"lekraacholdertypeflag{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldAcHolderType As LookUpEdit = TryCast(tpage.Controls.Find($"lekraacholdertype{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldAcTypeCentralKyc As LookUpEdit = TryCast(tpage.Controls.Find($"lekraactypecentralkyc{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldCkycNo As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrackycno{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldCountryofIncorporation As LookUpEdit = TryCast(tpage.Controls.Find($"lekracountryofincorporation{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldCountryofResidence As LookUpEdit = TryCast(tpage.Controls.Find($"lekracountryofresidence{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldCorrAddressType As LookUpEdit = TryCast(tpage.Controls.Find($"lekracorraddresstype{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldPermanentAddressType As LookUpEdit = TryCast(tpage.Controls.Find($"lekrapermanentaddresstype{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldIdentificationType As LookUpEdit = TryCast(tpage.Controls.Find($"lekraidentificationtype{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldTaxIdNumber As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrataxidnumber{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldTINIssuingCountry As LookUpEdit = TryCast(tpage.Controls.Find($"lekratinissuingcountry{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldRiskCategory As LookUpEdit = TryCast(tpage.Controls.Find($"lekrariskcategory{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldIPVBranch As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraipvbranch{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldIPVEMPCode As TextEdit = TryCast(tpage.Controls.Find($"ctxtkraipvempcode{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim ddpHldKycDeclarationDate As DateEdit = TryCast(tpage.Controls.Find($"ddpkrakycdeclarationdate{mSearchText}", True).FirstOrDefault(), DateEdit)
                    Dim txtHldDeclarationplace As TextEdit = TryCast(tpage.Controls.Find($"ctxtkradeclarationplace{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim txtHldGenmothername As TextEdit = TryCast(tpage.Controls.Find($"ctxtkragenmothername{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldFatherSpouseFlag As LookUpEdit = TryCast(tpage.Controls.Find($"lekrafatherspouseflag{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim leHldFatherSpousePrefix As LookUpEdit = TryCast(tpage.Controls.Find($"lekrafatherspouseprefix{mSearchText}", True).FirstOrDefault(), LookUpEdit)
                    Dim txtHldFatherName As TextEdit = TryCast(tpage.Controls.Find($"ctxtkrafathername{mSearchText}", True).FirstOrDefault(), TextEdit)
                    Dim leHldCkycIdProof As LookUpEdit = TryCast(tpage.Controls.Find($"lekrackycidproof{mSearchText}", True).FirstOrDefault(), LookUpEdit)

                    ' Each row's HOLDERTAB is compared with the caption as shown, before the
                    ' "___" replacement. Under Option Compare Text the comparison ignores case.
                    ' Only the rows that name this tab are written into its controls.
                    For iRow As Integer = 0 To dt1.Rows.Count - 1
                        If tpage.Text = dt1.Rows(iRow)("HOLDERTAB") Then
                            mSearchText = dt1.Rows(iRow)("HOLDERTAB").ToString().Trim()
                            ' All rows are scanned for every tab, so when two rows name the same
                            ' tab, the later row's values overwrite the earlier one's.
                            txtHldAadharNo.Text = dt1.Rows(iRow)("FHKRAADHARNO").ToString().Trim()
                            txtHldNetworth.Text = dt1.Rows(iRow)("FHKRANETWORTH").ToString().Trim()
                            txtHldCorrRefId.Text = dt1.Rows(iRow)("FHKRACORRREFID").ToString().Trim()
                            txtHldPfrRefId.Text = dt1.Rows(iRow)("FHKRAPFRREFID").ToString().Trim()
                            txtHldRegNo.Text = dt1.Rows(iRow)("FHKRAREGNO").ToString().Trim()
                            txtHldOtherOccupation.Text = dt1.Rows(iRow)("FHKRAOCCUPATIONOTHER").ToString().Trim()
                            txtHldFatherName.Text = dt1.Rows(iRow)("FHKRAFATHERNAME").ToString().Trim()
                            ' The extra tabs use the same "SELECT"-to-empty rule for the
                            ' phone-style fields as the second and third holders.
                            txtHldIsdNo.Text = IIf(dt1.Rows(iRow)("FHKRAISDNO").ToString().Trim() = "SELECT", "", dt1.Rows(iRow)("FHKRAISDNO").ToString().Trim())
                            txtHldStdNo.Text = IIf(dt1.Rows(iRow)("FHKRASTDNO").ToString().Trim() = "SELECT", "", dt1.Rows(iRow)("FHKRASTDNO").ToString().Trim())
                            txtHldResNo.Text = IIf(dt1.Rows(iRow)("FHKRARESNO").ToString().Trim() = "SELECT", "", dt1.Rows(iRow)("FHKRARESNO").ToString().Trim())
                            txtHldMobile.Text = IIf(dt1.Rows(iRow)("FHKRAMOBILE").ToString().Trim() = "SELECT", "", dt1.Rows(iRow)("FHKRAMOBILE").ToString().Trim())
                            txtHldOfficeNo.Text = IIf(dt1.Rows(iRow)("FHKRAOFFICENO").ToString().Trim() = "SELECT", "", dt1.Rows(iRow)("FHKRAOFFICENO").ToString().Trim())
                            txtHldFax.Text = IIf(dt1.Rows(iRow)("FHKRAFAX").ToString().Trim() = "SELECT", "", dt1.Rows(iRow)("FHKRAFAX").ToString().Trim())
                            txtHldIPVPersonname.Text = dt1.Rows(iRow)("fhkraIPVPersonname").ToString().Trim()
                            txtHldIPVDesignation.Text = dt1.Rows(iRow)("fhkraIPVDesignation").ToString().Trim()
                            txtHldIPVOrgname.Text = dt1.Rows(iRow)("fhkraIPVOrgname").ToString().Trim()
                            txtHldCorrStateOther.Text = dt1.Rows(iRow)("FHKRACORRSTATEOTHER").ToString().Trim()
                            txtHldPfrStateOther.Text = dt1.Rows(iRow)("FHKRAPFRSTATEOTHER").ToString().Trim()
                            ' The additional update type is filled here and for the first holder,
                            ' but not for the second or third holder.
                            leHldAddnlUpdateType.EditValue = dt1.Rows(iRow)("FHKRAADDNLUPDATETYPE").ToString().Trim()
                            leHldAddnlUpdateType.Text = dt1.Rows(iRow)("FHKRAADDNLUPDATETYPE").ToString().Trim()
                            leHldAnnualIncome.EditValue = dt1.Rows(iRow)("FHKRAANNUALINCOME").ToString().Trim()
                            leHldAnnualIncome.Text = dt1.Rows(iRow)("FHKRAANNUALINCOME").ToString().Trim()
                            leHldCorrCountry.EditValue = dt1.Rows(iRow)("FHKRACORRCOUNTRY").ToString().Trim()
                            leHldCorrCountry.Text = dt1.Rows(iRow)("FHKRACORRCOUNTRY").ToString().Trim()
                            ' Extra-tab rows use the first holder's longer column names
                            ' (FHKRACORRADDRESSPROOF, FHKRACORRADDRESSSTATE, FHKRADOCSUBMPROOF),
                            ' together with FHKRACORRCOUNTRY, so this query must expose all of
                            ' them.
                            leHldCorrAddProof.EditValue = dt1.Rows(iRow)("FHKRACORRADDRESSPROOF").ToString().Trim()
                            leHldCorrAddProof.Text = dt1.Rows(iRow)("FHKRACORRADDRESSPROOF").ToString().Trim()
                            leHldCorrState.EditValue = dt1.Rows(iRow)("FHKRACORRADDRESSSTATE").ToString().Trim()
                            leHldCorrState.Text = dt1.Rows(iRow)("FHKRACORRADDRESSSTATE").ToString().Trim()
                            ' EditValue receives the raw column object here, so a database null
                            ' reaches the lookup as DBNull rather than as an empty string. Text
                            ' still gets the trimmed string.
                            leHldIpvFlag.EditValue = dt1.Rows(iRow)("FHKRAIPVFLAG")
                            leHldIpvFlag.Text = dt1.Rows(iRow)("FHKRAIPVFLAG").ToString().Trim()
                            leHldDocSubProof.EditValue = dt1.Rows(iRow)("FHKRADOCSUBMPROOF").ToString().Trim()
                            leHldDocSubProof.Text = dt1.Rows(iRow)("FHKRADOCSUBMPROOF").ToString().Trim()
                            leHldMaritalStatus.EditValue = dt1.Rows(iRow)("FHKRAMARITALSTATUS").ToString().Trim()
                            leHldMaritalStatus.Text = dt1.Rows(iRow)("FHKRAMARITALSTATUS").ToString().Trim()
                            leHldNationality.EditValue = dt1.Rows(iRow)("FHKRANATIONALITY").ToString().Trim()
                            leHldNationality.Text = dt1.Rows(iRow)("FHKRANATIONALITY").ToString().Trim()
                            leHldOccupation.EditValue = dt1.Rows(iRow)("FHKRAOCCUPATION").ToString().Trim()
                            leHldOccupation.Text = dt1.Rows(iRow)("FHKRAOCCUPATION").ToString().Trim()
                            leHldPanCategory.EditValue = dt1.Rows(iRow)("FHKRAPANCATEGORY").ToString().Trim()
                            leHldPanCategory.Text = dt1.Rows(iRow)("FHKRAPANCATEGORY").ToString().Trim()
                            leHldPanId.EditValue = dt1.Rows(iRow)("FHKRAPANID").ToString().Trim()
                            leHldPanId.Text = dt1.Rows(iRow)("FHKRAPANID").ToString().Trim()
                            ' As in the first holder, the lower-case column name resolves to the
                            ' same column as the upper-case one read on the next line.
                            leHldPfrAddProof.EditValue = dt1.Rows(iRow)("fhkrapfraddproof").ToString().Trim()
                            leHldPfrAddProof.Text = dt1.Rows(iRow)("FHKRAPFRADDPROOF").ToString().Trim()
                            leHldPfrCountry.EditValue = dt1.Rows(iRow)("FHKRAPFRCOUNTRY").ToString().Trim()
                            leHldPfrCountry.Text = dt1.Rows(iRow)("FHKRAPFRCOUNTRY").ToString().Trim()
                            leHldPfrState.EditValue = dt1.Rows(iRow)("FHKRAPFRSTATE").ToString().Trim()
                            leHldPfrState.Text = dt1.Rows(iRow)("FHKRAPFRSTATE").ToString().Trim()
                            leHldPoliticalConn.EditValue = dt1.Rows(iRow)("FHKRAPOLITICALCONN").ToString().Trim()
                            leHldPoliticalConn.Text = dt1.Rows(iRow)("FHKRAPOLITICALCONN").ToString().Trim()
                            leHldResProof.EditValue = dt1.Rows(iRow)("FHKRARESPROOF").ToString().Trim()
                            leHldResProof.Text = dt1.Rows(iRow)("FHKRARESPROOF").ToString().Trim()
                            leHldResStatus.EditValue = dt1.Rows(iRow)("FHKRARESSTATUS").ToString().Trim()
                            leHldResStatus.Text = dt1.Rows(iRow)("FHKRARESSTATUS").ToString().Trim()
                            leHldPanCopyAttached.EditValue = dt1.Rows(iRow)("FHKRAPANCOPYATTACHED").ToString().Trim()
                            leHldPanCopyAttached.Text = dt1.Rows(iRow)("FHKRAPANCOPYATTACHED").ToString().Trim()
                            leHldPanCategory.EditValue = dt1.Rows(iRow)("FHKRAPANEXEMPTED").ToString().Trim()
                            leHldPanCategory.Text = dt1.Rows(iRow)("FHKRAPANEXEMPTED").ToString().Trim()
                            leHldGender.EditValue = dt1.Rows(iRow)("lefhkragender").ToString().Trim()
                            leHldGender.Text = dt1.Rows(iRow)("lefhkragender").ToString().Trim()
                            leHldOtherNationality.EditValue = dt1.Rows(iRow)("FHKRAOTHERNATIONALITY").ToString().Trim()
                            leHldOtherNationality.Text = dt1.Rows(iRow)("FHKRAOTHERNATIONALITY").ToString().Trim()
                            ' Null dates become the "01-JAN-1800" marker text. The correspondence
                            ' and permanent proof dates here read FHKRACORRPROOFDT and
                            ' FHKRAPFRPROOFDT, the first holder's column names.
                            ddpHldIpvDate.Text = IIf(IsDBNull(dt1.Rows(iRow)("FHKRAIPVDATE")), "01-JAN-1800", dt1.Rows(iRow)("FHKRAIPVDATE"))
                            ddpHldNetworthDt.Text = IIf(IsDBNull(dt1.Rows(iRow)("FHKRANETWORTHDT")), "01-JAN-1800", dt1.Rows(iRow)("FHKRANETWORTHDT"))
                            ddpHldCorrProofDt.Text = IIf(IsDBNull(dt1.Rows(iRow)("FHKRACORRPROOFDT")), "01-JAN-1800", dt1.Rows(iRow)("FHKRACORRPROOFDT"))
                            ddpHldPfrProofDt.Text = IIf(IsDBNull(dt1.Rows(iRow)("FHKRAPFRPROOFDT")), "01-JAN-1800", dt1.Rows(iRow)("FHKRAPFRPROOFDT"))
                            txtHldPlaceofBirth.Text = CheckQuote(Of String)(dt1.Rows(iRow)("FHKRAPLACEOFBIRTH"))
                            ' The key columns for the extra tabs use the first holder's names
                            ' (lekraAcHolderTypeFlag, leAcHolderType and so on), not tab-specific
                            ' names, so one column set serves every tab.
                            leHldAcHolderTypeFlag.EditValue = dt1.Rows(iRow)("lekraAcHolderTypeFlag").ToString().Trim()
                            leHldAcHolderTypeFlag.Text = dt1.Rows(iRow)("AcHolderTypeFlag").ToString().Trim()
                            leHldAcHolderType.EditValue = dt1.Rows(iRow)("leAcHolderType").ToString().Trim()
                            leHldAcHolderType.Text = dt1.Rows(iRow)("AcHolderType").ToString().Trim()
                            leHldAcTypeCentralKyc.EditValue = dt1.Rows(iRow)("leAcTypeCentralKyc").ToString().Trim()
                            leHldAcTypeCentralKyc.Text = dt1.Rows(iRow)("AcTypeCentralKyc").ToString().Trim()
                            leHldFatherSpouseFlag.EditValue = dt1.Rows(iRow)("leFatherSpouseFlag").ToString().Trim()
                            leHldFatherSpouseFlag.Text = dt1.Rows(iRow)("FatherSpouseFlag").ToString().Trim()
                            leHldFatherSpousePrefix.EditValue = dt1.Rows(iRow)("leFatherSpousePrefix").ToString().Trim()
                            leHldFatherSpousePrefix.Text = dt1.Rows(iRow)("leFatherSpousePrefix").ToString().Trim()
                            leHldCountryofIncorporation.EditValue = dt1.Rows(iRow)("leCountryofIncorporation").ToString().Trim()
                            leHldCountryofIncorporation.Text = dt1.Rows(iRow)("CountryofIncorporation").ToString().Trim()
                            leHldCountryofResidence.EditValue = dt1.Rows(iRow)("leCountryofResidence").ToString().Trim()
                            leHldCountryofResidence.Text = dt1.Rows(iRow)("CountryofResidence").ToString().Trim()
                            leHldIdentificationType.EditValue = dt1.Rows(iRow)("leIdentificationType").ToString().Trim()
                            leHldIdentificationType.Text = dt1.Rows(iRow)("IdentificationType").ToString().Trim()
                            txtHldTaxIdNumber.Text = dt1.Rows(iRow)("TaxIdNumber").ToString().Trim()
                            leHldTINIssuingCountry.EditValue = dt1.Rows(iRow)("leTINIssuingCountry").ToString().Trim()
                            leHldTINIssuingCountry.Text = dt1.Rows(iRow)("TINIssuingCountry").ToString().Trim()
                            leHldPermanentAddressType.EditValue = dt1.Rows(iRow)("lePermanentAddressType").ToString().Trim()
                            leHldPermanentAddressType.Text = dt1.Rows(iRow)("PermanentAddressType").ToString().Trim()
                            leHldCorrAddressType.EditValue = dt1.Rows(iRow)("leCorrAddressType").ToString().Trim()
                            leHldCorrAddressType.Text = dt1.Rows(iRow)("CorrAddressType").ToString().Trim()
                            leHldRiskCategory.EditValue = dt1.Rows(iRow)("leRiskCategory").ToString().Trim()
                            leHldRiskCategory.Text = dt1.Rows(iRow)("RiskCategory").ToString().Trim()
                            txtHldIPVBranch.Text = dt1.Rows(iRow)("IPVBranch").ToString().Trim()
                            txtHldIPVEMPCode.Text = dt1.Rows(iRow)("IPVEMPCode").ToString().Trim()
                            ' A null declaration date clears the editor. Any other value is
                            ' assigned as a DateTime and must convert, or the outer Catch ends the
                            ' remaining tabs.
                            If IsDBNull(dt1.Rows(iRow)("kycDeclarationDate")) Then
                                ddpHldKycDeclarationDate.Text = ""
                            Else
                                ddpHldKycDeclarationDate.DateTime = dt1.Rows(iRow)("kycDeclarationDate")
                            End If
                            txtHldDeclarationplace.Text = dt1.Rows(iRow)("Declarationplace").ToString().Trim()
                            txtHldGenmothername.Text = dt1.Rows(iRow)("Genmothername").ToString().Trim()
                            txtHldCkycNo.Text = dt1.Rows(iRow)("FHKRACKYCNO").ToString().Trim()
                            leHldCkycIdProof.EditValue = dt1.Rows(iRow)("lckycidproof").ToString().Trim()
                            leHldCkycIdProof.Text = dt1.Rows(iRow)("lckycidproof").ToString().Trim()
                            txtHldEID.Text = dt1.Rows(iRow)("fhkraEID").ToString().Trim()
                            txtHldNameAsPan.Text = dt1.Rows(iRow)("dtsnameasPan").ToString().Trim()
                            txtHldFNameAsPan.Text = dt1.Rows(iRow)("fhfnameaspan").ToString().Trim()
                            txtHldMNameAsPan.Text = dt1.Rows(iRow)("fhmnameaspan").ToString().Trim()
                            txtHldLNameAsPan.Text = dt1.Rows(iRow)("fhlnameaspan").ToString().Trim()
                            txtHldRelId.Text = dt1.Rows(iRow)("txtfhRelId").ToString().Trim()
                            txtHldVid.Text = dt1.Rows(iRow)("fhkravid").ToString().Trim()
                            ' The income date text is empty for a null. Otherwise the value's
                            ' string form is parsed by the editor.
                            ddpHldIncomeDate.Text = IIf(IsDBNull(dt1.Rows(iRow)("fhkraincomedate")), "", dt1.Rows(iRow)("fhkraincomedate"))
                            ' As for the fixed holders, only a trimmed "Y" (any case) checks the
                            ' customer and modified boxes for this tab.
                            If dt1.Rows(iRow)("SameAdd").ToString().Trim() = "Y" Then
                                chkHldCustomer.Checked = True
                            Else
                                chkHldCustomer.Checked = False
                            End If
                            If dt1.Rows(iRow)("lRevalidate").ToString().Trim() = "Y" Then
                                chkHldModified.Checked = True
                            Else
                                chkHldModified.Checked = False
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            ' iLoop stays 0 unless the stack trace yields a number, so the message always ends
            ' with some number.
            Dim iLoop As Integer = 0
            ' The pattern is matched against the stack trace with a one-second timeout, up to
            ' three times. When the match starts after position 0, everything from six characters
            ' past the match start to the end of the trace goes to CInt. Worked example: a match
            ' at index 120 converts the text from index 126 onward.
            If Regex.IsMatch(ex.StackTrace, "<line-number-pattern>", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "<line-number-pattern>", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    iLoop = CInt(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "<line-number-pattern>", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            ' GetCurrentMethod().Name gives "ShowKRADetails", joined to "Loop No:" with no space
            ' between them. Worked example: message "X" with iLoop 0 produces "printreport X
            ' ShowKRADetailsLoop No:0". mstr is declared outside this method.
            mstr = "printreport " & ex.Message & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & "Loop No:" & iLoop
            ' The message box is modal, so the method waits for the user to close it before
            ' continuing to the second Try block.
            Dim mResult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(mstr)
        End Try

        ' dtKra is local to this method and receives the last query's result.
        Dim dtKra As DataTable
        Try
            dtKra = Nothing
            ' This query runs even when the first block failed, and it passes the user id and
            ' password in the same argument order as the header query.
            str = getKRADetails(GlobalCompanyCode, 20, "", mNewCommonClNo, "", "", "", "", "", "", GlobalDbMode)
            dtKra = OraDbConnect.GetDbRecords(str, GlobalUserId, GlobalPassword, GlobalServers(0), errstr, GlobalDbMode)
        Catch ex As Exception
            ' This handler builds the same "printreport" message as the first one, so only the
            ' trailing number differs between failures in the two blocks.
            Dim iLoop As Integer = 0
            If Regex.IsMatch(ex.StackTrace, "<line-number-pattern>", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "<line-number-pattern>", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    iLoop = CInt(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "<line-number-pattern>", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            mstr = "printreport " & ex.Message & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & "Loop No:" & iLoop
            ' After the user closes this message the method returns, because no code follows this
            ' block.
            Dim mResult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(mstr)
        End Try
    End Sub

End Class
