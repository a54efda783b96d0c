' Loads the CDSL sub-grids and several text fields of the loUsrCDSLDetails control for one client
' code. It runs a fixed sequence of independent sections. Each section builds a SELECT filtered by
' the client code, encrypts it when PubGSEncryptFlag is 1, fetches a DataTable through
' clsFetchFromDB.FetchData, binds its DefaultView to one grid and then calls setCDSLGrids. It
' reads shared state such as FlagBo, IsLogView and PubGSSettings, and every encrypted query
' overwrites the shared PubGSRandomNo. Option Compare Text makes this file's string comparisons
' case-insensitive, so a FlagBo of "classroom_newschema" still matches the check in the auth-email
' section.
Option Compare Text
Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService
Imports CCMService.Entity
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the grids in a fixed order: ballot SMS options, sharing info, individual breakup,
    ''' fees, BO as-names, holders, POA, multiple references, MICR bank, dividend bank, auth email,
    ''' exchange CM id, freeze, UCC and HUF coparceners. The Integer clientcode is concatenated into
    ''' each WHERE clause as digits. A grid's DataSource is replaced only when a query returns at
    ''' least one row. With zero rows or a Nothing result, the grid keeps whatever it was bound to
    ''' before, except for the freeze grid and the last fees fallback.
    ''' </summary>
    Private Sub setCdslGridData(ByVal clientcode As Integer, ByVal BoId As String)
        ' One DataTable variable is reused for every fetch. Each section resets it to Nothing
        ' first, so its IsNot Nothing check only reacts to that section's own result.
        Dim CDSLsetup As DataTable = New DataTable
        Dim query As String = ""
        ' The same msg variable is handed to every FetchData call; nothing in this method reads it
        ' afterwards.
        Dim msg As String = ""
        Try
            ' The live ballot table is read only when FlagBo is empty and settings slot 16 differs
            ' from gInActInactIndividual. Otherwise the ballot log table is read, limited to rows
            ' with exchange code '22'. VB's And evaluates both operands here.
            If FlagBo = "" And PubGSSettings(16) <> gInActInactIndividual Then
                query = String.Empty
                query = query + " SELECT C.EBS_SMSSENDING,C.EBS_SMSMOBILENO NO, "
                query = query + " C.EBS_SMSUPDFLAG,C.CDSL_BENNUMBER,ebs_seq,CDSL_BENEFICIARYNAME BENNAME   "
                query = query + " FROM EMAILSMS_BALLOT C WHERE CDSL_CLIENTCODE = " & clientcode & ""
            Else
                query = String.Empty
                query = query + " SELECT C.EBS_SMSSENDING,C.EBS_SMSMOBILENO NO, "
                query = query + " C.EBS_SMSUPDFLAG,C.CDSL_BENNUMBER,ebs_seq,CDSL_BENEFICIARYNAME BENNAME   "
                query = query + ""
                query = query + " FROM EMAILSMS_BALLOT_LOG C WHERE CDSL_CLIENTCODE = " & clientcode & ""
                query = query + " AND EBS_EXCHCODE='22'"
            End If

            ' With encryption on, a fresh Rnd() value is converted to text, stored in the shared
            ' PubGSRandomNo and appended to the query. The plain query is then logged before
            ' EncryptSql produces the text that FetchData receives. The same PubGSEncryptFlag goes
            ' to FetchData, and this block recurs unchanged before every fetch below.
            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            ' FetchData gets the connection string, project id, the first user-detail entry and
            ' the encrypt flag. A Nothing result skips binding, and an exception from it lands in
            ' the Catch and ends the method.
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                ' Zero rows leave the grid's existing DataSource untouched, so rows shown for a
                ' previously loaded client can stay visible.
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslsmsoptions.DataSource = CDSLsetup.DefaultView
                End If
                ' The table is disposed right after binding; the grid stays bound to the
                ' DefaultView handed to it.
                CDSLsetup.Dispose()
            End If

            ' setCDSLGrids runs whether or not rows were bound, each time with an argument
            ' specific to the section just loaded.
            Call setCDSLGrids(msgBallot)
        Catch ex As Exception
            ' Logging and then Exit Sub means a failure here skips every later section, while
            ' grids filled earlier stay bound. Each following Try ends the same way.
            LogError(ex, Nothing)
            Exit Sub
        End Try
        ' Sharing info always reads the live ballot table, whatever FlagBo holds. It can therefore
        ' differ from the SMS options grid above, which may have come from the log table.
        Try
            CDSLsetup = Nothing
            query = String.Empty
            query = query + " SELECT C.EBS_SMSSENDING,C.EBS_SMSMOBILENO NO, "
            query = query + " C.EBS_SMSUPDFLAG,C.CDSL_BENNUMBER,ebs_seq,CDSL_BENEFICIARYNAME BENNAME   "
            query = query + ""
            query = query + " FROM EMAILSMS_BALLOT C WHERE CDSL_CLIENTCODE = " & clientcode & ""

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslsharinginfo.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids(msgsharingaccountlevel)
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            CDSLsetup = Nothing
            query = String.Empty
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + "" & clientcode & ""

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    ' The result feeds the individual breakup grid, and the setCDSLGrids call
                    ' after it passes an empty string rather than a section message.
                    loUsrCDSLDetails.grConcdslindivbrkup.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids("")
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try
        ' Fees use a three-step fallback. First comes the client's own row for exchange '22', then
        ' the default client's row for exchange '0', then every fee row of the default client. For
        ' example, a client with no exchange '22' row and an empty fees grid falls through to the
        ' default client's exchange '0' row. If that also returns nothing, the unrestricted
        ' default-client query is bound.
        Try
            CDSLsetup = Nothing
            query = String.Empty
            query = query + " SELECT C.EBS_FEE_NAME,C.EBS_FEE_RATEAMT, "
            query = query + " C.EBS_SEQ,C.EBS_SEQNO,C.EBS_FROMDT,C.EBS_TODT   "
            query = query + " FROM CDSL_EMPANELLEDACCOUNT_FEEDET C WHERE CDSL_CLIENTCODE = " & clientcode & ""
            ' ROWNUM <= 1 caps this result at a single row on the Oracle side.
            query = query + " AND EBS_EXCHCODE='22' AND ROWNUM <= 1"

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslfeesdetails.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            ' The fallback test reads the grid view's RowCount, not the fetched table, so whatever
            ' is bound to the fees grid at this point decides whether the next query runs.
            If loUsrCDSLDetails.grvwcdslfeesdetails.RowCount = 0 Then
                CDSLsetup = Nothing
                query = String.Empty
                query = query + " SELECT C.EBS_FEE_NAME,C.EBS_FEE_RATEAMT, "
                query = query + " C.EBS_SEQ,C.EBS_SEQNO,C.EBS_FROMDT,C.EBS_TODT   "
                ' gDefaultClientCode replaces the client code here, so a client without its own
                ' exchange '22' fee row is shown the default client's exchange '0' row instead.
                query = query + " FROM CDSL_EMPANELLEDACCOUNT_FEEDET C WHERE CDSL_CLIENTCODE = " & gDefaultClientCode & " AND EBS_EXCHCODE='0' AND ROWNUM <= 1"

                If PubGSEncryptFlag = 1 Then
                    PubGSRandomNo = CStr(Rnd())
                    query = query + "" + PubGSRandomNo
                    Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                    query = CommonCryptoEngine.EncryptSql(query, cProjectId)
                End If
                CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

                If CDSLsetup IsNot Nothing Then
                    If CDSLsetup.Rows.Count > 0 Then
                        loUsrCDSLDetails.grConcdslfeesdetails.DataSource = CDSLsetup.DefaultView
                    End If
                    CDSLsetup.Dispose()
                End If
            End If

            CDSLsetup = Nothing
            ' This is the last resort: all fee rows of the default client, with no exchange filter
            ' and no row limit.
            If loUsrCDSLDetails.grvwcdslfeesdetails.RowCount = 0 Then
                query = String.Empty
                query = query + " SELECT C.EBS_FEE_NAME,C.EBS_FEE_RATEAMT, "
                query = query + " C.EBS_SEQ,C.EBS_SEQNO,C.EBS_FROMDT,C.EBS_TODT   "
                query = query + " FROM CDSL_EMPANELLEDACCOUNT_FEEDET C WHERE CDSL_CLIENTCODE = " & gDefaultClientCode & ""

                If PubGSEncryptFlag = 1 Then
                    PubGSRandomNo = CStr(Rnd())
                    query = query + "" + PubGSRandomNo
                    Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                    query = CommonCryptoEngine.EncryptSql(query, cProjectId)
                End If
                CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

                If CDSLsetup IsNot Nothing Then
                    ' This binding has no row-count check, so even an empty table replaces the
                    ' fees DataSource.
                    loUsrCDSLDetails.grConcdslfeesdetails.DataSource = CDSLsetup.DefaultView
                    CDSLsetup.Dispose()
                End If
            End If

            CDSLsetup = Nothing
            ' The fees lookup editor is set after binding, whichever of the three queries supplied
            ' the rows.
            SetRepoGridLookupEdit("fees", "ebs_feename", "fees", "")

            Call setCDSLGrids(msgFees)
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try


        ' BO as-names: name, sequence and modified date for each alternative name stored for the
        ' client.
        Try
            CDSLsetup = Nothing
            query = String.Empty
            query = query + " SELECT C.CDSL_NAME,C.CDSL_SEQ,C.CDSL_MODIFIEDDATE "
            query = query + ""
            query = query + " FROM CDSL_BOASNAMES C WHERE CDSL_CLIENTCODE = " & clientcode & ""
            query = query + ""

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslboasnames.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids(msgBOaSnames)
            ' With FlagBo empty the as-names grid is made read-only. Because this comes after
            ' setCDSLGrids, it is the value left in place even if that call also sets editability.
            If FlagBo = "" Then
                loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = False
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try
        ' Holder rows list relationship type, name, share and share status for the client.
        Try
            CDSLsetup = Nothing
            query = String.Empty
            query = query + " SELECT C.CDSL_RELTYPE,C.CDSL_RELNAME,C.CDSL_RELSHARE,"
            query = query + "C.CDSL_RELSHARESTATUS "
            query = query + " FROM CDSL_HOLDERMASTER C WHERE CDSL_CLIENTCODE = " & clientcode & ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)


            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslholder.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids(msgHolder)
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try

        Try
            ' POA details load only when the POA id box holds text. The grid is cleared first, so
            ' an earlier client's POA rows cannot survive an empty result.
            If loUsrCDSLDetails.ctxtcdslpoaid.Text <> "" Then
                loUsrCDSLDetails.grConcdslmasterpoa.DataSource = Nothing
                CDSLsetup = Nothing
                ' Outside log view the query uses the column list directly. In log view the client
                ' code text box is converted with CLng, which throws on non-numeric text and sends
                ' control to the Catch, ending the method.
                If Not IsLogView Then
                    query = String.Empty
                    query = query + " SELECT CDSL_POATYPE,CDSL_POAID,"
                    query = query + " CDSL_POAHOLD,CDSL_POALIVEDEAD,"
                    query = query + " CDSL_SETUPPOAFLAG,CDSL_POAGPABPAFLAG,"
                    query = query + " CDSL_POAFROMSETUPCODE,"
                    query = query + " CDSL_POAOPERATORACFLAG,CDSL_SETUPDATE,"
                    query = query + " CDSL_POAEFFECTIVEFROM,CDSL_POAEFFECTIVEUPTO,"
                    query = query + " CDSL_POAREQTELNO,CDSL_POAREQMOBNO,CDSL_POAREMARKS "
                    query = query + " FROM CDSL_MASTERPOA  WHERE CDSL_CLIENTCODE = " & clientcode & ""
                Else
                    query = String.Empty
                    query = query + " SELECT CDSL_POATYPE,CDSL_POAID,"
                    query = query + "" & CLng(ctxtClientCode.Text.Trim) & ""
                    query = query + " CDSL_SETUPPOAFLAG,CDSL_POAGPABPAFLAG,"
                    query = query + " CDSL_POAFROMSETUPCODE,"
                    query = query + " CDSL_POAOPERATORACFLAG,CDSL_SETUPDATE,"
                    query = query + " CDSL_POAEFFECTIVEFROM,CDSL_POAEFFECTIVEUPTO,"
                    query = query + " CDSL_POAREQTELNO,CDSL_POAREQMOBNO,CDSL_POAREMARKS "
                    query = query + " FROM CDSL_MASTERPOA  WHERE CDSL_CLIENTCODE = " & clientcode & ""
                End If

                If PubGSEncryptFlag = 1 Then
                    PubGSRandomNo = CStr(Rnd())
                    query = query + "" + PubGSRandomNo
                    Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                    query = CommonCryptoEngine.EncryptSql(query, cProjectId)
                End If
                CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

                If CDSLsetup IsNot Nothing Then
                    If CDSLsetup.Rows.Count > 0 Then
                        loUsrCDSLDetails.grConcdslmasterpoa.DataSource = CDSLsetup.DefaultView
                        ' All POA text fields come from row 0 only; extra POA rows stay visible in
                        ' the grid but feed no text box. The setup code of that row is passed to
                        ' ShowscannedBosign.
                        ShowscannedBosign((loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAFROMSETUPCODE")).ToString, 0, "", "")
                        loUsrCDSLDetails.ctxtcdslpoaoperatoracflag.Text = (loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAOPERATORACFLAG")).ToString
                        ' The setup POA id box copies the POA id already typed in the form, not a
                        ' value from the query.
                        loUsrCDSLDetails.ctxtcdslsetuppoaid.Text = loUsrCDSLDetails.ctxtcdslpoaid.Text
                        loUsrCDSLDetails.ctxtcdslpoagpabpaflag.Text = (loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAGPABPAFLAG")).ToString
                        ' Each date cell is written in dd/MM/yyyy form when IsDate accepts the
                        ' cell value, and as an empty string otherwise.
                        If Not IsDBNull((loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_SETUPDATE")).ToString.Trim) Then loUsrCDSLDetails.ddpcdslpoasetupdate.Text = IIf(IsDate(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_SETUPDATE")), Format(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_SETUPDATE"), "dd/MM/yyyy"), "")
                        If Not IsDBNull((loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAEFFECTIVEFROM")).ToString.Trim) Then loUsrCDSLDetails.ddpcdslpoaeffectivefrom.Text = IIf(IsDate(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAEFFECTIVEFROM")), Format(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAEFFECTIVEFROM"), "dd/MM/yyyy"), "")
                        ' The effective-upto control is assigned only when the cell text is
                        ' non-blank. A POA without an end date therefore leaves that control's
                        ' previous text in place.
                        If Not IsDBNull((loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAEFFECTIVEUPTO")).ToString.Trim) And (loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAEFFECTIVEUPTO")).ToString.Trim <> "" Then loUsrCDSLDetails.ddpcdslpoaeffectiveupto.Text = IIf(IsDate(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAEFFECTIVEUPTO")), Format(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAEFFECTIVEUPTO"), "dd/MM/yyyy"), "")
                        loUsrCDSLDetails.ctxtcdslpoaoremarks.Text = (loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "CDSL_POAREMARKS")).ToString
                    End If
                    CDSLsetup.Dispose()
                End If

            End If

            ' These three lookup editors are set on every run, whether or not POA data was loaded.
            SetRepoGridLookupEdit("cdslholdername", "cdslholdername", "cdslholdername", "")

            SetRepoGridLookupEdit("cdslrelationshiptype", "cdslrelationshiptype", "cdslrelationshiptype", "")

            SetRepoGridLookupEdit("cdslsettlementtype", "cdslsettlementtype", "cdslsettlementtype", "")

            Call setCDSLGrids(msgPOA)
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try
        Try

            CDSLsetup = Nothing
            ' The multiple-reference grid is not queried in log view. In that case only the lookup
            ' editor setup and setCDSLGrids run for this section.
            If Not IsLogView Then
                If PubGSSettings(16) = enumProjectName.globaloffshore Then
                    query = String.Empty
                    query = query + " SELECT CDSL_CLIENTCODE,CDSL_DPID,"
                    query = query + " CDSL_BOID,CDSL_BRANCHCODE,"
                    query = query + " CDSL_BOACCNO, CDSL_INSTRUCTION,CDSL_CLIENTTYPE,CDSL_RELSHIPTYPE,"
                    query = query + " CDSL_TYPEOFINVESTOR,CDSL_CLIENTHOLDERNO,"
                    query = query + " CDSL_FILLFLAG,CDSL_SEQ "
                    query = query + ""
                    query = query + " FROM CDSL_MULTIPLEREFFORNRI WHERE CDSL_CLIENTCODE = " & clientcode & ""
                    query = query + ""
                Else
                    query = String.Empty
                    query = query + " SELECT CDSL_CLIENTCODE,CDSL_DPID,"
                    query = query + " CDSL_BOID,CDSL_BRANCHCODE,"
                    query = query + " CDSL_BOACCNO, CDSL_INSTRUCTION,CDSL_CLIENTTYPE,CDSL_RELSHIPTYPE,"
                    query = query + " CDSL_TYPEOFINVESTOR,CDSL_CLIENTHOLDERNO,"
                    query = query + " CDSL_FILLFLAG,CDSL_SEQ "
                    query = query + ""
                    query = query + " FROM CDSL_MULTIPLEREFFORNRI WHERE CDSL_CLIENTCODE = " & clientcode & ""
                    query = query + ""
                End If

                If PubGSEncryptFlag = 1 Then
                    PubGSRandomNo = CStr(Rnd())
                    query = query + "" + PubGSRandomNo
                    Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                    query = CommonCryptoEngine.EncryptSql(query, cProjectId)
                End If
                CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

                If CDSLsetup IsNot Nothing Then
                    If CDSLsetup.Rows.Count > 0 Then
                        ' The relationship-type lookup is set before binding when rows exist, and
                        ' again after the block, so it is configured even when no rows come back
                        ' or the query is skipped.
                        SetRepoGridLookupEdit("cdslrelationshiptype", "cdslrelationshiptype", "cdslrelationshiptype", "")
                        loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = CDSLsetup.DefaultView
                    End If
                    CDSLsetup.Dispose()
                End If
            End If

            SetRepoGridLookupEdit("cdslrelationshiptype", "cdslrelationshiptype", "cdslrelationshiptype", "")
            Call setCDSLGrids(msgmultipleReff)
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try

        Try


            ' MICR bank details: upload flag, MICR id and code, status, cancelled-cheque flag and
            ' the two sequence columns.
            CDSLsetup = Nothing
            query = String.Empty
            query = query + " SELECT CDSL_MICRDETAILULD,CDSL_MICRID,"
            query = query + " CDSL_MICR,"
            query = query + " CDSL_MICRSTATUS,"
            query = query + " CDSL_CANCELLEDCHEQUESTAYSECURE,CDSL_SEQ,CDSL_SEQNO "
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + " FROM CDSL_MICRBANKDETAILS WHERE CDSL_CLIENTCODE = " & clientcode & ""
            query = query + ""

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslmicrbankdetails.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If


            Call setCDSLGrids(msgmicrBank)
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try
        Try


            CDSLsetup = Nothing
            query = String.Empty
            ' Dividend bank details carry the bank id, sharing flag, status, account, bank code
            ' and name, account type, BSE link flag and sequences.
            query = query + " SELECT CDSL_DIVIDENDBANKULD,CDSL_DIVIDENDBANKID,"
            query = query + " CDSL_SHARINGDIVIDEND,CDSL_DIVIDENDBANKSTATUS,"
            query = query + " CDSL_CANCELLEDCHEQUESTAYSECURE,CDSL_DIVIDENDBANKAC,"
            query = query + " CDSL_DIVIDENDBANKCODE,CDSL_DIVIDENDBANKNAME,"
            query = query + " CDSL_DIVIDENDACTYPE,CDSL_BANKACLINKEDWITHBSEDRFP,"
            query = query + " CDSL_SEQ,CDSL_SEQNO "
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + ""
            query += " FROM CDSL_DIVIDENDBANK WHERE CDSL_CLIENTCODE = " & clientcode
            query = query + ""
            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If

            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    ' Both lookup editors are set before binding when rows exist, and again after
                    ' setCDSLGrids, so they are in place even for a client with no dividend bank
                    ' rows.
                    SetRepoGridLookupEdit("microcdsldivname", "microcdsldivname", "microcdsldivname", "")

                    SetRepoGridLookupEdit("cdslrelationshiptype", "cdslrelationshiptype", "cdslrelationshiptype", "")

                    loUsrCDSLDetails.grConcdsldividendbankdetails.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If


            Call setCDSLGrids(msgdividendbank)
            SetRepoGridLookupEdit("microcdsldivname", "microcdsldivname", "microcdsldivname", "")

            SetRepoGridLookupEdit("cdslrelationshiptype", "cdslrelationshiptype", "cdslrelationshiptype", "")
        Catch ex As Exception
            LogError(ex, Nothing)
            Exit Sub
        End Try

        ' From here to the end all sections share one Try block. An exception in auth email,
        ' exchange CM id, freeze, UCC or HUF coparceners skips every section after it, and the
        ' final handler needs no Exit Sub because nothing follows.
        Try

            CDSLsetup = Nothing
            query = String.Empty
            query = query + " SELECT CDSL_SERVICETYPE,CDSL_SETUPFLAG,"
            query = query + ""
            ' For the classroom schema, a constant literal aliased as CDSL_EMAILFLAG replaces the
            ' stored column, so the result has the same column names in both cases. SPL is always
            ' a constant column.
            If FlagBo = "CLASSROOM_NEWSCHEMA" Then
                query = query + " ''  CDSL_EMAILFLAG,"
            Else
                query = query + " CDSL_EMAILFLAG,"
            End If
            query = query + " CDSL_AUTOEMAIL,''  SPL "
            query = query + " FROM CDSL_AUTHEMAIL WHERE CDSL_CLIENTCODE = " & clientcode & ""
            query = query + ""

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslautoemail.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids(MsgAuthEmail)
            ' As with the as-names grid, an empty FlagBo makes the auth-email grid read-only after
            ' setCDSLGrids has run.
            If FlagBo = "" Then
                loUsrCDSLDetails.grvwcdslautoemail.OptionsBehavior.Editable = False
            End If

            CDSLsetup = Nothing
            query = String.Empty
            ' Exchange CM id rows: DP and BO ids, exchange, settlement, series, scrip, hold dates,
            ' expiry, release flag and CM id.
            query = query + " SELECT CDSL_DPID,CDSL_BOID,CDSL_EXCHCODE,CDSL_SETTLEMENTNO,"
            query = query + " CDSL_SERIESGROUP,CDSL_SCRIPCODE,CDSL_HOLDFROMDT,CDSL_EXPIRYDT,"
            query = query + " CDSL_HOLDTODT,CDSL_HOLDREL,CDSL_CMID "
            query = query + " FROM CDSL_CDSL_EXCHCMID WHERE CDSL_CLIENTCODE = " & clientcode & ""
            query = query + " "
            query = query + ""
            query = query + ""
            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslexchCMID.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids(MsgExchCMID)

            CDSLsetup = Nothing
            query = String.Empty
            query = query + " SELECT B.CDSL_BENACSUB,B.CDSL_FREEZEREEZE "
            query = query + ""
            query = query + ""
            query = query + ""
            query = query + " FROM CDSL_BENACINFOFREEZE B  WHERE B.CDSL_CLIENTCODE =" & clientcode & ""

            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConCdslfreeze.DataSource = CDSLsetup.DefaultView
                Else
                    loUsrCDSLDetails.grConCdslfreeze.DataSource = Nothing

                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids(msgfreeze)
            query = String.Empty
            ' UCC rows: number, received flag, sequence columns and inactive from and to dates for
            ' the client.
            query = query + " SELECT C.CDSL_UCCNO,C.CDSL_UCCRECEIVEDFLAG, "
            query = query + " C.CDSL_SEQ,C.CDSL_SEQNO,C.CDSL_INACTIVEFDT,C.CDSL_INACTIVEEDT   "
            query = query + " FROM CDSL_UCC C WHERE CDSL_CLIENTCODE = " & clientcode & ""
            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)

            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconUCCDetails.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            CDSLsetup = Nothing
            query = String.Empty
            ' HUF coparceners: name, PAN, date of birth and the two sequence columns.
            query = query + "SELECT CDSL_HUFCOHOLDERNAME,CDSL_HUFCOHOLDERPANNO,CDSL_HUFCOHOLDERDOB,CDSL_SEQ,CDSL_SEQNO "
            query = query + ""
            query = query + "  FROM CDSL_HUFCOPARCENERS WHERE CDSL_CLIENTCODE =" & clientcode & " "
            query = query + ""
            If PubGSEncryptFlag = 1 Then
                PubGSRandomNo = CStr(Rnd())
                query = query + "" + PubGSRandomNo
                Logger.WriteLog(LogCategory.Normal, "Encrypted Message>>" + query)
                query = CommonCryptoEngine.EncryptSql(query, cProjectId)
            End If
            CDSLsetup = clsFetchFromDB.FetchData(query, pubStrOdbConString, gProjectId, PubGSUserDetails(0), msg, PubGSEncryptFlag)
            If CDSLsetup IsNot Nothing Then
                If CDSLsetup.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConCDSLHUFCoparceners.DataSource = CDSLsetup.DefaultView
                End If
                CDSLsetup.Dispose()
            End If

            Call setCDSLGrids(MsgHufCoparceners)
            ' An empty FlagBo makes the coparceners grid read-only, in the same order relative to
            ' setCDSLGrids as the other read-only grids.
            If FlagBo = "" Then
                loUsrCDSLDetails.grvwCDSLHUFCoparceners.OptionsBehavior.Editable = False
            End If
            ' These four lookup editors are set after the coparceners grid is bound, and they run
            ' even when it received no rows.
            SetRepoGridLookupEdit("cdslholdername", "cdslholdername", "cdslholdername", "")
            SetRepoGridLookupEdit("cdsltitle", "cdsltitle", "cdsltitle", "")
            SetRepoGridLookupEdit("cdslmaritalstatus", "cdslmaritalstatus", "cdslmaritalstatus", "")
            SetRepoGridLookupEdit("cdslrelationshiptype", "cdslrelationshiptype", "cdslrelationshiptype", "")


            ' The closing setCDSLGrids call with 0 runs only if every step of this last block
            ' succeeded.
            Call setCDSLGrids(0)

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try

    End Sub

End Class
