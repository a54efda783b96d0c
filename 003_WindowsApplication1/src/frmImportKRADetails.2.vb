' Lets the user look up client details by the text typed in ctxtPAN, from two sources. Load pins
' the form to the top-left corner and calls SetWorkingSet. Refresh runs two queries with the same
' PAN filter. The first joins the client master, detail and address tables into one row per
' matching client. The second reads tblkradownload, and its columns come back in the same order.
' Exit asks for confirmation, sets mbFormClose, re-enables the matching frmMenu entry and then
' closes the form.
Imports DevExpress.XtraEditors

Public Class frmImportKRADetails
    ''' <summary>
    ''' Set to True only on a confirmed exit, just before Me.Close runs.
    ''' </summary>
    Private mbFormClose As Boolean
    Private Sub frmImportKRADetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form at the top-left of its container on every load.
        Me.Top = 0
        Me.Left = 0
        Try
            ' KeyPreview lets the form receive key events before the focused control does.
            Me.KeyPreview = True
            SetWorkingSet()
        Catch Ex As Exception
            ' Any failure during load, including inside SetWorkingSet, goes to the shared
            ' CatchOperations handler together with this form.
            CatchOperations(Ex, Me)

        End Try
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            ' Only a Yes answer closes the form; No leaves it open with no state changed. The
            ' caption joins a fixed prefix with this form's own Text.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbFormClose = True
                ' The frmMenu entry for this screen is enabled again so it can be chosen after the
                ' form closes.
                frmMenu.mnuImportKRADetails.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Both tables below are replaced by the GetDataTable results, so the New instances only
        ' matter if a query is never reached.
        Dim SSQL As String = String.Empty
        Dim dt As New DataTable
        Dim dtCVL As New DataTable
        ' The outer select keeps a fixed subset of the inner columns, in the same order as the
        ' tblkradownload query below. Inner-only columns such as addflag, cerrorcode, cmobilestd
        ' and the dates agreement, opened, modified and transmitted are dropped here. Some names
        ' differ between the two queries, for example cposcode versus ccposcode and cfathersname
        ' versus cfathername.
        SSQL = "select cpannumber, cposcode, centitycode, capplicationnumber, dapplicationdate, "
        SSQL += " cpancopyenclosed , cpanexempted, cpanexemptcode, cpanexemptidproof, cdocipvcode, "
        SSQL += " ddocipvdate, cgendercode, cclientname, cfathersname, cregistrationno, ddateofbirth, "
        SSQL += " dcommencementdate, cnationalitycode , cnationalityothers , ccompanycode, "
        SSQL += " ccompanyothers, cresdstatuscode, cnriproofcode, cadharuid, ccorraddress1, "
        SSQL += " ccorraddress2, ccorraddress3, ccorrcity, ccorrpin, cstatecode, ccountrycode, "
        SSQL += " cofficetelisd, cofficetelstd, cofficenumber, cresidenceisd, cresidencestd, "
        SSQL += " cresnumber, cmobileisd, cmobilenumber, cfaxisd, cfaxstd, cfaxnumber, "
        SSQL += " cemailaddress, caddressproofcode, caddressproofrefid, daddressproofdate, "
        SSQL += " cpfraddress1, cpfraddress2, cpfraddress3, cpfrcity, cpfrpin, "
        SSQL += " cpfrstatecode, cpfrcountrycode, cpfraddressproofcode, cpfraddressproofrefid, "
        SSQL += " dpfraddressproofdate, caicode, coccupationcode, coccupationothers, cpepstatuscode, "
        SSQL += " cdocsubmissioncode, cbranchcode, cmaritalstatuscode, "
        SSQL += " cnetworth, dnetworthdate, cplaceofincorporateion , canyotherinformation, "
        SSQL += " cnameofpersondoingipv  , cipvpersondesignation  , corgpersonipv"
        SSQL += " from"
        ' DISTINCT merges rows that are duplicated when a joined table has several matching rows
        ' but the selected values are identical.
        SSQL += " (select distinct tblclmast.cclientcode,trim(tblccmkracldetails.cupdatecode) as cupdatecode,trim(tblccmkracldetails.cposcode) as cposcode,trim(tblccmkracldetails.centitycode) as centitycode,"
        SSQL += " trim(tblccmkracldetails.capplicationnumber) as capplicationnumber,tblccmkracldetails.nholder,tblclmast.naccounttype,"
        ' Dates become dd/mm/yyyy text. Where nvl is applied, a null date becomes a single space.
        ' Dates without nvl, such as ddocipvdate and ddateofbirth, stay null.
        SSQL += " nvl(to_char(tblccmkracldetails.dapplicationdate, 'dd/mm/yyyy'), ' ') as dapplicationdate,trim(tblcldetails.cpannumber) as cpannumber,trim(tblccmkracldetails.cpancopyenclosed) as cpancopyenclosed, tblccmkracldetails.cpanexempted,"
        SSQL += " trim(tblccmkracldetails.cpanexemptcode) as cpanexemptcode,trim(tblccmkracldetails.cpanexemptidproof) as cpanexemptidproof,trim(tblccmkracldetails.cdocipvcode) as cdocipvcode,"
        SSQL += " to_char(tblccmkracldetails.ddocipvdate, 'dd/mm/yyyy') as ddocipvdate,trim(tblccmkracldetails.cgendercode) as cgendercode,trim(tblclmast.cclientname) as cclientname,trim(tblcldetails.cfathersname) as cfathersname,"
        SSQL += " trim(tblccmkracldetails.cregistrationno) as cregistrationno, to_char(tblcldetails.ddateofbirth, 'dd/mm/yyyy') as ddateofbirth ,to_char(tblccmkracldetails.dcommencementdate, 'dd/mm/yyyy') as dcommencementdate,"
        SSQL += " trim(tblccmkracldetails.cnationalitycode) as cnationalitycode,trim(tblccmkracldetails.cnationalityothers) as cnationalityothers,trim(tblccmkracldetails.ccompanycode) as ccompanycode,"
        SSQL += " trim(tblccmkracldetails.ccompanyothers) as ccompanyothers,trim(tblccmkracldetails.cresdstatuscode) as cresdstatuscode, trim(tblccmkracldetails.cnriproofcode) as cnriproofcode,"
        ' When nadharuidnumber is null or 0, the decode returns '' instead of the number. Any
        ' other value is passed through unchanged.
        SSQL += " decode(nvl(trim(tblccmkracldetails.nadharuidnumber),0),0,'',tblccmkracldetails.nadharuidnumber) as cadharuid,trim(tblcldetails.ccorrosaddress1) as ccorraddress1,trim(tblcldetails.ccorrosaddress2) as ccorraddress2,"
        SSQL += " trim(tblcldetails.ccorrosaddress3) as ccorraddress3,trim(tblcldetails.ccorroscity) as ccorrcity,trim(tblcldetails.ccorrospin) as ccorrpin,trim(tblccmkraclcorradd.cstatecode) as cstatecode,"
        ' The office, residence, mobile and fax ISD and STD columns are all read from the same two
        ' fields, cisdcode and cstdisdcode. Only the number part differs between the four contact
        ' types.
        SSQL += " tblccmkraclcorradd.ccountrycode,decode(nvl(trim(tblcldetails.cisdcode),''),'','',cisdcode) as cofficetelisd,decode(nvl(trim(tblcldetails.cstdisdcode),''),'','',tblcldetails.cstdisdcode) as cofficetelstd,decode(nvl(trim(tblcldetails.cofficenumber),''),'','',tblcldetails.cofficenumber) as cofficenumber,"
        SSQL += " decode(nvl(trim(tblcldetails.cisdcode),''),'','',tblcldetails.cisdcode) as cresidenceisd,decode(nvl(trim(tblcldetails.cstdisdcode),''),'','',tblcldetails.cstdisdcode) as cresidencestd,decode(nvl(trim(tblcldetails.cresnumber),''),'','',tblcldetails.cresnumber) as cresnumber,"
        SSQL += " decode(nvl(trim(tblcldetails.cisdcode),''),'','',tblcldetails.cisdcode) as cmobileisd,decode(nvl(trim(tblcldetails.cstdisdcode),''),'','',tblcldetails.cstdisdcode) as cmobilestd,decode(nvl(trim(tblcldetails.cmobilenumber),''),'','',tblcldetails.cmobilenumber)  as cmobilenumber,"
        SSQL += " decode(nvl(trim(tblcldetails.cisdcode),''),'','',tblcldetails.cisdcode) as cfaxisd,decode(nvl(trim(tblcldetails.cstdisdcode),''),'','',tblcldetails.cstdisdcode) as cfaxstd,decode(nvl(trim(tblcldetails.cfaxnumber),''),'','',tblcldetails.cfaxnumber) as cfaxnumber,"
        SSQL += " trim(tblcldetails.cemailaddress) as cemailaddress,trim(tblccmkraclcorradd.caddressproofcode) as caddressproofcode,trim(tblccmkraclcorradd.caddressproofrefid) as caddressproofrefid,"
        SSQL += " to_char(tblccmkraclcorradd.daddressproofdate, 'dd/mm/yyyy') as daddressproofdate,"
        ' addflag is 'N' when naddressflag is null or 0, and 'Y' for any other value.
        SSQL += " decode(nvl(tblccmkracldetails.naddressflag,0),0,'N','Y') AS addflag,"
        ' The cpfr address lines and the city and pin come from the client address columns of
        ' tblcldetails. The cpfr state, country and proof fields come from tblccmkraclpfradd.
        SSQL += " tblcldetails.cclientaddress1 as cpfraddress1,tblcldetails.cclientaddress2 as cpfraddress2,tblcldetails.cclientaddress3 as cpfraddress3,"
        SSQL += " tblcldetails.cclientcity as cpfrcity,tblcldetails.cclientpin as cpfrpin,tblccmkraclpfradd.cpfrstatecode,"
        SSQL += " tblccmkraclpfradd.cpfrcountrycode,tblccmkraclpfradd.cpfraddressproofcode,tblccmkraclpfradd.cpfraddressproofrefid,"
        SSQL += " nvl(to_char(tblccmkraclpfradd.dpfraddressproofdate, 'dd/mm/yyyy'), ' ') as dpfraddressproofdate, tblccmkracldetails.caicode,tblccmkracldetails.coccupationcode,"
        SSQL += " tblccmkracldetails.coccupationothers, tblccmkracldetails.cpepstatuscode,"
        SSQL += " tblccmkracldetails.cdocsubmissioncode, TBLCLMAST.NCOMMONCLIENTNUMBER,"
        ' The branch code depends on naccounttype. Types 2 and 3 read tblcdslcldetails, and types
        ' 4 and 5 read tblnsdlcldetails. For example, naccounttype 4 gives the tblnsdlcldetails
        ' branch code, while any other type gives a single space.
        SSQL += " decode(tblclmast.naccounttype,2,tblcdslcldetails.cbranchcode,"
        SSQL += "            3,tblcdslcldetails.cbranchcode,"
        SSQL += "            4,tblnsdlcldetails.cbranchcode,"
        SSQL += "            5,tblnsdlcldetails.cbranchcode,"
        SSQL += "            ' ') as cbranchcode ,"
        ' A null net worth is returned as 0 rather than null.
        SSQL += " trim(tblccmkracldetails.cmaritalstatuscode) as cmaritalstatuscode,nvl(trim(tblccmkracldetails.nnetworth),0) as cnetworth,"
        SSQL += " nvl(to_char(tblccmkracldetails.dnetworthdate, 'dd/mm/yyyy'), ' ') as dnetworthdate, tblccmkracldetails.cplaceofincorporateion,"
        SSQL += " tblccmkracldetails.canyotherinformation, tblccmkracldetails.cerrorcode ,"
        SSQL += " nvl(to_char(tblldclcontactinfo.ddateofagreement, 'dd/mm/yyyy'), ' ') as ddateofagreement,"
        SSQL += " nvl(to_char(tblclmast.daccountopendon, 'dd/mm/yyyy'), ' ') as daccountopendon,"
        SSQL += " nvl(to_char(tblclmast.dmodifieddate, 'dd/mm/yyyy'), ' ') as dmodifieddate,"
        SSQL += " nvl(to_char(tblclmast.dtransmitdate, 'dd/mm/yyyy'), ' ') as dtransmitdate,"
        SSQL += " nvl(trim(tblccmkracldetails.cnameofpersondoingipv),' ') as cnameofpersondoingipv,"
        SSQL += " nvl(trim(tblccmkracldetails.cipvpersondesignation),' ') as cipvpersondesignation,nvl(trim(tblccmkracldetails.corgpersonipv),' ') as corgpersonipv"
        ' These are comma joins using Oracle (+) outer-join markers. A row must match in tblclmast
        ' and tblcldetails. Every other table is optional, and a missing match yields nulls
        ' instead of dropping the client.
        SSQL += " from tblccmkracldetails, tblccmkraclcorradd, tblclmast, tblcldetails, tblcdslclforeign,"
        SSQL += " tblccmkraclpfradd,tblnsdlcldetails,tblnsdlclforeign,tblcdslcldetails,tblldclcontactinfo"
        SSQL += " where  tblccmkracldetails.ncommonclientnumber = tblclmast.ncommonclientnumber"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblcldetails.ncommonclientnumber"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblccmkraclcorradd.ncommonclientnumber(+)"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblccmkraclpfradd.ncommonclientnumber(+)"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblcdslclforeign.ncommonclientnumber(+)"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblnsdlclforeign.ncommonclientnumber(+)"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)"
        SSQL += " and tblccmkracldetails.ncommonclientnumber = tblldclcontactinfo.ncommonclientnumber(+)"
        ' Both address tables are matched on the same holder number as the detail row. That keeps
        ' a holder's correspondence and pfr addresses together.
        SSQL += " and tblccmkracldetails.nholder=tblccmkraclcorradd.nholder(+)"
        SSQL += " and tblccmkracldetails.nholder=tblccmkraclpfradd.nholder(+)"
        ' Restricts the result to holder 1 of each client.
        SSQL += " and tblccmkracldetails.nholder=1"
        SSQL += " )"
        ' The PAN filter is applied to the outer query. The text is trimmed and each single quote
        ' is doubled so it stays inside the literal. For example, typing  A'B  produces
        ' cpannumber='A''B'.
        SSQL += " where cpannumber='" & ctxtPAN.Text.Trim.Replace("'", "''") & "'"
        ' dt receives every joined row whose PAN matches, or no rows when nothing matches.
        dt = GetDataTable(SSQL)

        ' Reads the same fields from tblkradownload, position for position, under the same PAN
        ' filter.
        SSQL = " select cpannumber, ccposcode, centitycode, capplication, dapplicationdate, "
        SSQL += " cpancopyenclosed, cpanexempted, cpanexemptcode, cpanexemptidproof, cdocipvcode,"
        SSQL += " ddocipvdate, cgendercode, cclientname, cfathername, cregistrationno, ddateofbirth,"
        SSQL += " dcommencementdate, cnationalitycode, cnationalityothers, ccompanycode,"
        SSQL += " ccompanyothers, cresdstatuscode, cnriproofcode, cadharuid, ccorraddress1,"
        SSQL += " ccorraddress2, ccorraddress3, ccorrcity, ccorrpin, cstatecode, ccountrycode,"
        SSQL += " officetelisd, officetelstd, cofficenumber, cresidenceisd, cresidencestd,"
        SSQL += " cresnumber, cmobileisd, cmobilenumber, cfaxisd, cfaxstd, cfaxnumber,"
        SSQL += " cemailaddress, caddressproofcode, caddressproofrefid, daddressproofdate,"
        SSQL += " cpfraddress1, cpfraddress2, cpfraddress3, cpfrcity, cpfrpin,"
        SSQL += " cpfrstatecode, cpfrcountrycode, cpfraddressproofcode, cpfraddressproofrefid,"
        SSQL += " dpfraddressproofdate, caicode, coccupationcode, coccupationothers, cpepstatuscode,"
        SSQL += " cdocsubmissioncode, cbranchcode, cmaritalstatuscode,"
        SSQL += " cnetworth, dnetworthdate, cplaceofincorporateion, canyotherinformation,"
        SSQL += " cnameofpersondoingipv, cipvpersondesignation, corgpersonipv"
        SSQL += " from tblkradownload"
        SSQL += " where cpannumber='" & ctxtPAN.Text.Trim.Replace("'", "''") & "'"
        ' dtCVL holds the tblkradownload rows for the PAN. Like dt, it is a local variable of this
        ' handler.
        dtCVL = GetDataTable(SSQL)


    End Sub
   
End Class
