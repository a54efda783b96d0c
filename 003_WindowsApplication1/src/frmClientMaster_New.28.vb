' Loads the "other holder" rows for the current client and shows them in a read-only grid on the
' CDSL details control. The holder master is joined four times to the common constant table, once
' for each coded column (holder type, contra type, top bucket, income slab), so each code arrives
' with its display text. When a live flag is set, the SQL text is extended, logged and encrypted
' before it goes to the data access layer. After binding, the grids are set up, and lookup
' repositories are loaded only when the grid has a data source.
Imports LdSchil
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraBars.Docking

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Takes no arguments; reads the client number and the live flag from members and writes only
    ''' to the CDSL details grid.
    ''' </summary>
    Sub ShowCDSLOtherHolderdt()
        Dim lnrowcnt As Integer = CInt(0)
        Dim ldtstmp As DataTable
        Dim lobjcommonfunctions As LDcommonFunctions = New LDcommonFunctions
        Dim lmstr As String = ""
        Try
            Dim lstrsql As String = ""
            lstrsql = String.Empty
            lstrsql &= " SELECT MP.CNP_HLDR001_HOLDER_TYPE," & vbCrLf
            lstrsql &= "        CM.GNL_CONSTANT_TEXT HOLDERTYPE," & vbCrLf
            lstrsql &= "        MP.CNP_HLPR010_INCOME_SLAB," & vbCrLf
            lstrsql &= "        CNS3.GNL_CONSTANT_TEXT HOLDERINCOMERATE," & vbCrLf
            lstrsql &= "        MP.CNP_HLPR011_TOP_BUCKET TOP_BUCKET_RATE," & vbCrLf
            lstrsql &= "        CNS1.GNL_CONSTANT_TEXT HOLDERTOPBUCKET," & vbCrLf
            lstrsql &= "        MP.CNP_MSTR001_CONTRA_TYPE,CM1.GNL_CONSTANT_TEXT CONTRATYPE "
            ' LEFT JOINs keep holder rows whose codes have no constant entry; their text columns
            ' come back null.
            lstrsql &= "        FROM CNP_HLDR_MSTR MP LEFT JOIN CMN_CNST_MSTR CM ON MP.CNP_HLDR001_HOLDER_TYPE = CM.GNL_COMMON_ID" & vbCrLf
            lstrsql &= "        LEFT JOIN CMN_CNST_MSTR CM1 ON MP.CNP_MSTR001_CONTRA_TYPE=CM1.GNL_COMMON_ID " & vbCrLf
            lstrsql &= "        LEFT JOIN CMN_CNST_MSTR CNS1 ON MP.CNP_HLPR011_TOP_BUCKET=CNS1.GNL_COMMON_ID " & vbCrLf
            lstrsql &= "        LEFT JOIN CMN_CNST_MSTR CNS3 ON MP.CNP_HLPR010_INCOME_SLAB=CNS3.GNL_COMMON_ID " & vbCrLf
            ' The client number is concatenated straight into the SQL text rather than passed as a
            ' parameter.
            lstrsql &= "       WHERE MP.CNP_CLNT001_CLIENT_NUMBER=" & mnpcommonclientnumber & vbCrLf
            ' The log entry is written before encryption, so it holds the readable query.
            If gnp_post_dp_live = 1 Then
                ' Rnd returns a value from 0 up to but not including 1, which is added as an
                ' inequality on the client number.
                gnsv_querystring = Rnd()
                lstrsql = lstrsql & " and CNP_CLNT001_CLIENT_NUMBER<> " & gnsv_querystring
                Logger.WriteLog(LogCategory.WriteFile, "Query: " & lstrsql)
                lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "SQL_ENCRYPTION_KEY")
            End If
            ' The live flag is also passed to GetAdapter along with the possibly encrypted text.
            ldtstmp = ObjCmnDataAccess.GetAdapter(lstrsql, ggnstr_cmncmnsch, gnsv_msg, gnnp_devicetype(0), lmstr, gnp_post_dp_live)
            ' A Nothing result leaves the grid's previous DataSource in place, so the repository
            ' step below can still run for old data.
            If Not ldtstmp Is Nothing Then
                If ldtstmp.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslholderdt.DataSource = ldtstmp.DefaultView
                    loUsrCDSLDetails.grvwcdslholderdt.OptionsBehavior.Editable = False
                Else
                    ' An empty result clears the grid, which also skips the repository loading
                    ' below.
                    loUsrCDSLDetails.grconcdslholderdt.DataSource = Nothing
                End If
            End If
            If Not ldtstmp Is Nothing Then ldtstmp.Dispose()
            ' Runs whether or not rows were found, so grid setup happens on every call that gets
            ' this far.
            setCDSLGrids("ShowCDSLOtherHolderdt")
            If Not loUsrCDSLDetails.grconcdslholderdt.DataSource Is Nothing Then
                ' Each key loads one lookup repository; the calls are made only while the grid has
                ' a source.
                showcdslrepository("REPOHOLDERTYPE")
                showcdslrepository("REPOCONTRATYPE")
                showcdslrepository("REPOOTRHOLDSINCREPO")
                showcdslrepository("REPOTOPBUCKETREPO")
                showcdslrepository("REPOINCOMESLABREPO")
                showcdslrepository("REPORISKPROFILEREPO")
                showcdslrepository("REPORISKCATEMASTREPO")
                showcdslrepository("REPOOTRHOLDINGFREQREPO")
                showcdslrepository("REPOSETTLEMENTPERIODREPO")
                showcdslrepository("REPOINDUSTRYOCCUMASTREPO")
                showcdslrepository("REPOINDUSTRYSECTORREPO")
                showcdslrepository("REPOORGANISATIONTYPEREPO")
                showcdslrepository("REPODFOMASTREPO")
                showcdslrepository("REPOTAXSTATUSREPO")
                showcdslrepository("REPOHEADOFINSTMASTREPO")
                showcdslrepository("REPOASSOSRCCLASSREPO")
                showcdslrepository("REPOBANKREPO")
                showcdslrepository("REPOBRANCHREPO")
                showcdslrepository("REPOTRANSTERMINALREPO")
                showcdslrepository("REPOTRANSTERMINALREPO2")
                showcdslrepository("REPOBUSSINESSTYPEREPO")
                showcdslrepository("REPOTRANSMODECODEREPO")
                showcdslrepository("REPOTRANSMODETYPEREPO")
                showcdslrepository("REPOTRANSMODEDESCREPO")
                showcdslrepository("REPOASSOSRCCLASSREPO2")
                showcdslrepository("REPOSETTLEMENTMODEREPO")
            End If
        Catch ex As Exception
            ' Any failure in the query or binding stops the remaining steps and goes to the shared
            ' exception handler.
            Call phsubhandleexception(ex, Nothing)
        End Try

    End Sub
End Class
