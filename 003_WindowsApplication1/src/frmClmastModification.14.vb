' Fills the proxy and nominee panels of the client modification form, each from the first row of a
' database query. Each loader builds its query from global text fragments and picks one of two
' variants by comparing the login name with gCCMCommonText_63 and mCucat with gCCMCommonText_64.
' When gCCMCommonText_65 equals gCCMCommonText_67, each loader also tags the query with a new
' Rnd() marker and passes it through EncryptSql. gDb.bExecute runs only while the form-level table
' is Nothing, so after the first load later calls reuse the first result even if
' CurrentCommonClientNumber or CurrentTransNumber has changed. Option Compare Text makes every =
' string comparison here ignore case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Utils.Controls
Imports CCMService.Common

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    'UUCODE_1096

    Private odtClientMain As DataTable
    ''' <summary>
    ''' Cached nominee query result for LoadDPDetailsTab, as odtClientMain is for LoadProxytab;
    ''' neither is reset to Nothing in this file.
    ''' </summary>
    Private odtClientDPDetails As DataTable

    'UUCODE_1096
    Private Sub LoadProxytab()
        Dim sSql, sTmp As String

        ' Both start empty, so the Else branch below can append to sSql without clearing it first.
        sSql = ""
        sTmp = ""

        Try
            ' And, not AndAlso, so both comparisons are always evaluated. A match builds the query
            ' from fragments 1008, 1009, 1010 and 1011; otherwise fragment 1012 takes the place of
            ' 1010. In both variants the client number is appended last as plain text.
            If gLoginName.ToString.Trim = gCCMCommonText_63 And mCucat = gCCMCommonText_64 Then
                sSql = ""

                sSql = sSql & gCCMCommonText_1008  'UR20211151
                sSql = sSql & gCCMCommonText_1009
                sSql = sSql & gCCMCommonText_1010
                sSql = sSql & gCCMCommonText_1011 & CurrentCommonClientNumber  'UR20211151

                ' When this holds, a new Rnd() value, a Single in [0,1) such as 0.7055475, is
                ' stored in the shared gCCMCommonText_66 and appended after gCCMCommonText_68. The
                ' query is logged before and after EncryptSql with key gCCMCommonText_70, and
                ' gCCMCommonText_65 is also passed to bExecute.
                If gCCMCommonText_65 = gCCMCommonText_67 Then
                    gCCMCommonText_66 = CStr(Rnd())
                    sSql = sSql & gCCMCommonText_68 & gCCMCommonText_66
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_69 & sSql)
                    sSql = CommonCryptoEngine.EncryptSql(sSql, gCCMCommonText_70)
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_71 & sSql)
                End If

                ' The query runs only on the first load. If odtClientMain already holds a table,
                ' this sSql is discarded, although the marker and debug log lines above have still
                ' been produced.
                If odtClientMain Is Nothing Then
                    odtClientMain = gDb.bExecute(sSql, gDbUser, gDbPassword, gDbServer(0), sTmp, gCCMCommonText_65)
                End If
            Else
                ' sSql is still empty from its initialisation, so appending here starts a fresh
                ' query.
                sSql = sSql & gCCMCommonText_1008
                sSql = sSql & gCCMCommonText_1009
                sSql = sSql & gCCMCommonText_1012  'UJ20190825 - Collection of proxy based on Register Proxy Checkbox 
                sSql = sSql & gCCMCommonText_1011 & CurrentCommonClientNumber

                If gCCMCommonText_65 = gCCMCommonText_67 Then
                    gCCMCommonText_66 = CStr(Rnd())
                    sSql = sSql & gCCMCommonText_68 & gCCMCommonText_66
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_69 & sSql)
                    sSql = CommonCryptoEngine.EncryptSql(sSql, gCCMCommonText_70)
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_71 & sSql)
                End If

                If odtClientMain Is Nothing Then
                    odtClientMain = gDb.bExecute(sSql, gDbUser, gDbPassword, gDbServer(0), sTmp, gCCMCommonText_65)
                End If
            End If

            ' If bExecute left odtClientMain as Nothing, reading .Rows throws a
            ' NullReferenceException, which the Catch hands to GetError, and the proxy panel stays
            ' unfilled.
            With odtClientMain
                ' Only row 0 is read; any further rows are ignored.
                If .Rows.Count > 0 Then

                    ' The check-entry box is touched here only for the login matching
                    ' gCCMCommonText_63. proxyExist is only ever set to True in this method, never
                    ' back to False.
                    If gLoginName.ToString.Trim = gCCMCommonText_63 Then
                        If Not .Rows(0).Item(gCCMCommonText_7).ToString.Trim = "" Then
                            proxyExist = True
                        Else
                            proxychkentry = gCCMCommonText_57
                            chkCheckEntry.Enabled = True
                            chkCheckEntry.Checked = True
                        End If
                    End If
                    lousrproxyDetails.ctxtproxyrefno.Text = .Rows(0).Item(gCCMCommonText_5).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxyname.Text = .Rows(0).Item(gCCMCommonText_7).ToString.Trim  'UR20210603
                    lousrproxyDetails.leProxyRelation.Text = .Rows(0).Item(gCCMCommonText_8).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxyaddress1.Text = .Rows(0).Item(gCCMCommonText_17).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxyaddress2.Text = .Rows(0).Item(gCCMCommonText_18).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxyaddress3.Text = .Rows(0).Item(gCCMCommonText_20).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxycity.Text = .Rows(0).Item(gCCMCommonText_23).ToString.Trim  'UR20210603
                    lousrproxyDetails.leproxystate.Text = .Rows(0).Item(gCCMCommonText_22).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxycountry.Text = .Rows(0).Item(gCCMCommonText_55).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxypin.Text = .Rows(0).Item(gCCMCommonText_26).ToString.Trim  'UR20210603
                    lousrproxyDetails.ctxtproxycontact.Text = .Rows(0).Item(gCCMCommonText_28).ToString.Trim  'UJ210525
                    lousrproxyDetails.ctxtproxypan.Text = .Rows(0).Item(gCCMCommonText_74).ToString.Trim  'UR20210603
                    ' Gender is written twice from the same column, first as the editor value and
                    ' then as its display text.
                    lousrproxyDetails.leproxygender.EditValue = .Rows(0).Item(gCCMCommonText_76).ToString.Trim  'UR20210603
                    lousrproxyDetails.leproxygender.Text = .Rows(0).Item(gCCMCommonText_76).ToString.Trim  'UR20210603
                    ' The date of birth is parsed only when the column is non-empty, because CDate
                    ' fails on an empty string. FormatDateTime then reduces it to the current
                    ' culture's short date, e.g. 15/03/1980 or 3/15/1980. An unparsable value
                    ' throws to the Catch, leaving the fields above already set.
                    If Not .Rows(0).Item(gCCMCommonText_77).ToString.Trim = "" Then  'UR20210603
                        lousrproxyDetails.ddpproxydob.Text = FormatDateTime(CDate(.Rows(0).Item(gCCMCommonText_77).ToString.Trim), DateFormat.ShortDate)  'UR20210603
                    End If
                Else
                    ' With no row, the check-entry box is enabled and checked whatever the login
                    ' name, unlike the row case above.
                    proxychkentry = gCCMCommonText_57
                    chkCheckEntry.Enabled = True
                    chkCheckEntry.Checked = True
                End If
            End With
        Catch ex As Exception
            ' Any failure in building, running or reading the query ends up in GetError with this
            ' form; fields assigned before the failure keep their new values.
            GetError(ex, Me)
        End Try

    End Sub

    ' 20221208 - To Load DP details.
    'UJ210328
    Private Sub LoadDPDetailsTab()
        Dim sSql, sTmp As String

        sSql = ""
        sTmp = ""

        Try
            'UJ210408
            If gLoginName.ToString.Trim = gCCMCommonText_63 And mCucat = gCCMCommonText_64 Then  'UJ211103-Appn. shd be changed to CCM

                ' Same choice of variant as in LoadProxytab. This one joins fragments 1015 to
                ' 1027, skipping 1020, and filters by client number only.
                sSql = ""

                sSql = sSql & gCCMCommonText_1015  ' UR20211151,UR20221208
                sSql = sSql & gCCMCommonText_1016
                sSql = sSql & gCCMCommonText_1017
                sSql = sSql & gCCMCommonText_1018
                sSql = sSql & gCCMCommonText_1019
                sSql = sSql & gCCMCommonText_1021
                sSql = sSql & gCCMCommonText_1022
                sSql = sSql & gCCMCommonText_1023
                sSql = sSql & gCCMCommonText_1024
                sSql = sSql & gCCMCommonText_1025
                sSql = sSql & gCCMCommonText_1026
                sSql = sSql & gCCMCommonText_1027 & CurrentCommonClientNumber  'UR20211151

                If gCCMCommonText_65 = gCCMCommonText_67 Then
                    gCCMCommonText_66 = CStr(Rnd())
                    sSql = sSql & gCCMCommonText_68 & gCCMCommonText_66
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_69 & sSql)
                    sSql = CommonCryptoEngine.EncryptSql(sSql, gCCMCommonText_70)
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_71 & sSql)
                End If

                ' Same first-load-only caching as odtClientMain; a later call for another client
                ' still shows the cached row.
                If odtClientDPDetails Is Nothing Then
                    odtClientDPDetails = gDb.bExecute(sSql, gDbUser, gDbPassword, gDbServer(0), sTmp, gCCMCommonText_65)
                End If
            Else
                sSql = ""

                ' This variant uses fragment 1020 and fragments 1028 to 1034. It is the only one
                ' that also appends CurrentTransNumber, after fragment 1013.
                sSql = sSql & gCCMCommonText_1020
                sSql = sSql & gCCMCommonText_1028
                sSql = sSql & gCCMCommonText_1029
                sSql = sSql & gCCMCommonText_1030
                sSql = sSql & gCCMCommonText_1031
                sSql = sSql & gCCMCommonText_1032
                sSql = sSql & gCCMCommonText_1033
                sSql = sSql & gCCMCommonText_1034 & CurrentCommonClientNumber
                sSql = sSql & gCCMCommonText_1013 & CurrentTransNumber  ' 20221208

                If gCCMCommonText_65 = gCCMCommonText_67 Then
                    gCCMCommonText_66 = CStr(Rnd())
                    sSql = sSql & gCCMCommonText_68 & gCCMCommonText_66
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_69 & sSql)
                    sSql = CommonCryptoEngine.EncryptSql(sSql, gCCMCommonText_70)
                    Logger.WriteLog(LogCategory.Debug, gCCMCommonText_71 & sSql)
                End If

                If odtClientDPDetails Is Nothing Then
                    odtClientDPDetails = gDb.bExecute(sSql, gDbUser, gDbPassword, gDbServer(0), sTmp, gCCMCommonText_65)
                End If

            End If

            ' Unlike LoadProxytab, an empty result leaves the nominee panel untouched. A Nothing
            ' table throws on .Rows and is handled by GetError.
            With odtClientDPDetails
                If .Rows.Count > 0 Then
                    lousrNomineeDetails.ctxtNomName.Text = .Rows(0).Item(gCCMCommonText_13).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtNomRelation.Text = .Rows(0).Item(gCCMCommonText_39).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtNomPan.Text = .Rows(0).Item(gCCMCommonText_40).ToString.Trim  'UR20210603
                    ' An empty value clears the date editor's text. Otherwise the raw column value
                    ' goes through CDate into DateTime, and a value that cannot be converted
                    ' throws to the Catch.
                    If .Rows(0).Item(gCCMCommonText_41).ToString.Trim = "" Then  ' 20221208
                        lousrNomineeDetails.ddpNomDOB.Text = ""  ' 20221208
                    Else  ' 20221208
                        lousrNomineeDetails.ddpNomDOB.DateTime = CDate(IIf(IsDBNull(.Rows(0).Item(gCCMCommonText_41)), gCCMCommonText_30, .Rows(0).Item(gCCMCommonText_41)))  'UR20210603  'UR20210814-This change is for handling null values (if they have punched trnasaction only using DP details screen
                    End If  ' 20221208
                    lousrNomineeDetails.ctxtNomAdd1.Text = .Rows(0).Item(gCCMCommonText_43).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtNomAdd2.Text = .Rows(0).Item(gCCMCommonText_44).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtNomAdd3.Text = .Rows(0).Item(gCCMCommonText_45).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtNomCity.Text = .Rows(0).Item(gCCMCommonText_46).ToString.Trim  'UR20210603
                    lousrNomineeDetails.lenomstate.Text = .Rows(0).Item(gCCMCommonText_47).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtNomCountry.Text = .Rows(0).Item(gCCMCommonText_48).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ntxtNomPinCode.Text = .Rows(0).Item(gCCMCommonText_49).ToString.Trim  'UR20210603
                    lousrNomineeDetails.cTxtNomineeFax.Text = .Rows(0).Item(gCCMCommonText_50).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ntxtNomResNo.Text = .Rows(0).Item(gCCMCommonText_51).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ntxtNomMobNo.Text = .Rows(0).Item(gCCMCommonText_52).ToString.Trim  'UR20210603
                    ' The minor flag is compared with gCCMCommonText_67, ignoring case. In both
                    ' outcomes chkIsMinor is disabled so the user cannot change it, and
                    ' LayoutControlGroup3 is enabled only on a match.
                    If .Rows(0).Item(gCCMCommonText_38).ToString.Trim = gCCMCommonText_67 Then  'UR20210603
                        lousrNomineeDetails.chkIsMinor.Checked = True
                        lousrNomineeDetails.chkIsMinor.Enabled = False
                        lousrNomineeDetails.LayoutControlGroup3.Enabled = True
                    Else
                        lousrNomineeDetails.chkIsMinor.Checked = False
                        lousrNomineeDetails.chkIsMinor.Enabled = False
                        lousrNomineeDetails.LayoutControlGroup3.Enabled = False
                    End If
                    ' The guardian fields are filled whether or not the minor flag matched, even
                    ' when LayoutControlGroup3 was just disabled.
                    lousrNomineeDetails.ctxtGuarName.Text = .Rows(0).Item(gCCMCommonText_84).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtGuarPan.Text = .Rows(0).Item(gCCMCommonText_85).ToString.Trim  'UR20210603
                    ' Same empty-or-convert rule as the nominee date of birth above.
                    If .Rows(0).Item(gCCMCommonText_86).ToString.Trim = "" Then  ' 20221208
                        lousrNomineeDetails.ddpGuarDOB.Text = ""  ' 20221208
                    Else
                        lousrNomineeDetails.ddpGuarDOB.DateTime = CDate(IIf(IsDBNull(.Rows(0).Item(gCCMCommonText_86)), gCCMCommonText_30, .Rows(0).Item(gCCMCommonText_86)))  ' 20221208
                    End If  ' 20221208
                    lousrNomineeDetails.ctxtGuarAdd1.Text = .Rows(0).Item(gCCMCommonText_87).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtGuarAdd2.Text = .Rows(0).Item(gCCMCommonText_88).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtGuarAdd3.Text = .Rows(0).Item(gCCMCommonText_89).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtGuarCity.Text = .Rows(0).Item(gCCMCommonText_90).ToString.Trim  'UR20210603
                    lousrNomineeDetails.legurnomstate.Text = .Rows(0).Item(gCCMCommonText_91).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ctxtGuarCountry.Text = .Rows(0).Item(gCCMCommonText_92).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ntxtGuarPinCode.Text = .Rows(0).Item(gCCMCommonText_93).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ntxtGuarResNo.Text = .Rows(0).Item(gCCMCommonText_94).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ntxtGuarFaxNo.Text = .Rows(0).Item(gCCMCommonText_95).ToString.Trim  'UR20210603
                    lousrNomineeDetails.ntxtGuarMobNo.Text = .Rows(0).Item(gCCMCommonText_96).ToString.Trim  'UR20210603
                End If

            End With
        Catch ex As Exception
            ' Errors are reported through GetError with this form; nominee fields set before the
            ' failure keep their values.
            GetError(ex, Me)
        End Try
    End Sub
    'UJ210328
End Class
