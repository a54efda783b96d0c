' Marks rows of the DP details grid against the latest saved snapshot of client DP details, for
' use during a save. The method first reads a process identifier for the current reference from
' client_dpdetail, falling back to mnpcommonclientnumber when that read returns nothing. It then
' loads snapshot rows for that identifier and compares each one, field by field, with every grid
' row. A fully matching grid row gets an INS or UPD value in its CLID cell, and the lcsavedatleast
' and lcsave_BasicDeatils fields are raised. loValidate must be assigned before the method runs.
Option Compare Text
Imports ZENSATRO.OracleDbManagr
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraSpreadsheet
Imports CCMService.Common
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Set to True when a matched snapshot row carries the INS marker; this method only ever sets
    ''' it, never clears it.
    ''' </summary>
    Dim lcsavedatleast As Boolean
    ''' <summary>
    ''' Set to True when a matched snapshot row carries the UPD marker, whatever msgtype is.
    ''' </summary>
    Dim lcsave_BasicDeatils As Boolean
    ''' <summary>
    ''' Runs the first lookup query; it is not created here.
    ''' </summary>
    Dim loValidate As clsValidate
#Region "Get DP Details"

    ''' <summary>
    ''' msgtype decides the CLID value written for UPD matches. Because of Option Compare Text,
    ''' "ins" counts the same as "INS".
    ''' </summary>
    Private Sub getdpdetailsonsave(ByVal msgtype As String)
        Dim lcstrsql As String = ""
        Dim lcfilternewvalue As String = ""
        Dim lcerrmsg As String = ""
        Dim lcfilteroldvalue As String = ""
        Dim loNewDetl As Integer = 0
        Dim loOldDetl As Integer = 0
        Dim loSelvt As New DataTable

        lcstrsql = String.Empty
        lcstrsql = "select ldcreference, acnumber, id, mkey, prime, dpid, maxstrength, comments, " + _
                            "accopendate, acclosedate, exchcode, dpconfirmed, dpapproved, " + _
                            "lddetails_gensec, dpsrno, scripname, dematshrqty, freezeye_tofile, freezeshrtype, " + _
                            "freezebthfrmdt, freezebthtodt, status, optionalinfo_yn, gcx_io_yn " + _
                            " From client_dpdetail" + _
                            " where ldcreference ='" + lcstockdummy + "'"

        ' When the global encryption flag is 1, the text of gcsqlrandomkey is appended and the
        ' query is logged, then it is encrypted before it is sent. gcsqlrandomkey is shared state
        ' and is overwritten on every query.
        If gnencrencyptionyn = 1 Then
            gcsqlrandomkey = CStr(Rnd())
            lcstrsql = lcstrsql + "" + gcsqlrandomkey
            Logger.WriteLog(LogCategory.Query, "" + lcstrsql)
            lcstrsql = CommonCryptoEngine.EncryptSql(lcstrsql, "")
        End If

        ' The returned string becomes the PROCESSID filter for the second query.
        lcfilternewvalue = loValidate.GetRecord(lcstrsql, gnencrencyptionyn)

        ' An empty lookup result falls back to the common client number, so the second query
        ' always has a filter value.
        If lcfilternewvalue = "" Then
            lcfilternewvalue = mnpcommonclientnumber

        End If

        lcstrsql = String.Empty
        ' Each column keeps its own name through its alias, so the name-based comparisons in the
        ' matching loop can read it.
        lcstrsql += "select nvl(acnumber, '')  acnumber ,nvl(ldcreference, '') ldcreference ,"
        lcstrsql += "nvl(id, '')  id ,nvl(mkey, '') mkey ,"
        lcstrsql += "nvl(prime, '') prime ,nvl(dpid, '') dpid ,"
        lcstrsql += "nvl(maxstrength, '')  maxstrength ,nvl(comments, '')  comments ,"
        lcstrsql += "nvl(accopendate, '')  accopendate ,nvl(acclosedate, '')  acclosedate ,"
        lcstrsql += "nvl(exchcode, '') exchcode ,nvl(lddetails_gensec, '')  lddetails_gensec ,"
        lcstrsql += "nvl(dpconfirmed, '')  dpconfirmed ,nvl(dpapproved, '')  dpapproved ,"
        lcstrsql += "nvl(dpsrno, '') dpsrno ,nvl(scripname, '')  scripname ,nvl(dematshrqty, '')  dematshrqty ,"
        lcstrsql += "nvl(freezeye_tofile, '') freezeye_tofile ,nvl(freezeshrtype, '')  freezeshrtype ,nvl(freezebthfrmdt, '')  freezebthfrmdt ,"
        lcstrsql += "nvl(freezebthtodt, '') freezebthtodt ,nvl(status, '') status, nvl(optionalinfo_yn, '')  optionalinfo_yn , nvl(gcx_io_yn, '')  gcx_io_yn   "
        ' The subquery takes the newest ecn_time among the 'COMMON CLIENT' rows, so only rows
        ' stamped with that one time are read.
        lcstrsql += " From v_client_dpdetail_ecn_base where ecn_time=(select max(ecn_time) from v_client_dpdetail_ecn_base where processid='COMMON CLIENT') AND "
        lcstrsql = lcstrsql + " PROCESSID='" + lcfilternewvalue + "'  and "
        lcstrsql += ""
        lcstrsql = lcstrsql + "" + loUsrLDDetails.leldfirmname.EditValue.ToString().Replace("'", "''") + "'"
        lcstrsql = lcstrsql + "" + loUsrLDDetails.leldfirmname.EditValue.ToString().Replace("'", "''") + "'"
        lcstrsql += ""

        ' This block applies the same append, log and encrypt steps as the first query.
        If gnencrencyptionyn = 1 Then
            gcsqlrandomkey = CStr(Rnd())
            lcstrsql = lcstrsql + "" + gcsqlrandomkey
            Logger.WriteLog(LogCategory.Query, "" + lcstrsql)
            lcstrsql = CommonCryptoEngine.EncryptSql(lcstrsql, "")
        End If

        loSelvt = GetDataTable(lcstrsql, gcdbdatasource, gcdbuserid, gcdbpasswords(0), lcerrmsg, gnencrencyptionyn)


        ' With no snapshot rows, the grid and both flags are left unchanged.
        If loSelvt.Rows.Count > 0 Then

            ' Every snapshot row is tested against every grid row, so several grid rows can match
            ' and be marked.
            For lnselrow = 0 To loSelvt.Rows.Count - 1


                For lorow = 0 To loUsrLDDetails.grVwdpdetails.RowCount - 1
                    ' A match needs all nineteen listed fields to be equal after trimming. The
                    ' grid's actindeact cell is paired with optionalinfo_yn, and the date columns
                    ' are not compared. Option Compare Text makes these comparisons
                    ' case-insensitive, so "abc " matches "ABC".
                    If ((loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "ID")).ToString().Trim() = loSelvt.Rows(lnselrow)("ID").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "DPID")).ToString().Trim() = loSelvt.Rows(lnselrow)("DPID").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "MKEY")).ToString().Trim() = loSelvt.Rows(lnselrow)("MKEY").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "prime")).ToString().Trim() = loSelvt.Rows(lnselrow)("prime").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "dpsrno")).ToString().Trim() = loSelvt.Rows(lnselrow)("dpsrno").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "SCRIPNAME")).ToString().Trim() = loSelvt.Rows(lnselrow)("SCRIPNAME").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "maxstrength")).ToString().Trim() = loSelvt.Rows(lnselrow)("maxstrength").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "actindeact")).ToString().Trim() = loSelvt.Rows(lnselrow)("optionalinfo_yn").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "ACNUMBER")).ToString().Trim() = loSelvt.Rows(lnselrow)("ACNUMBER").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "comments")).ToString().Trim() = loSelvt.Rows(lnselrow)("comments").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "exchcode")).ToString().Trim() = loSelvt.Rows(lnselrow)("exchcode").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "dpconfirmed")).ToString().Trim() = loSelvt.Rows(lnselrow)("dpconfirmed").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "dpapproved")).ToString().Trim() = loSelvt.Rows(lnselrow)("dpapproved").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "lddetails_gensec")).ToString().Trim() = loSelvt.Rows(lnselrow)("lddetails_gensec").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "dematshrqty")).ToString().Trim() = loSelvt.Rows(lnselrow)("dematshrqty").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "freezeye_tofile")).ToString().Trim() = loSelvt.Rows(lnselrow)("freezeye_tofile").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "freezeshrtype")).ToString().Trim() = loSelvt.Rows(lnselrow)("freezeshrtype").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "gcx_io_yn")).ToString().Trim() = loSelvt.Rows(lnselrow)("gcx_io_yn").ToString().Trim() And (loUsrLDDetails.grVwdpdetails.GetRowCellValue(lorow, "status")).ToString().Trim() = loSelvt.Rows(lnselrow)("status").ToString().Trim()) Then
                        ' An INS marker always writes INS into CLID, whatever msgtype is.
                        If loSelvt.Rows(lnselrow)("").ToString().Trim() = "INS" Then
                            lcsavedatleast = True
                            loUsrLDDetails.grVwdpdetails.SetRowCellValue(lorow, "CLID", "INS")


                        End If

                        ' For a UPD marker, CLID follows msgtype: a call with "INS" writes INS,
                        ' and any other value, such as "UPD", writes UPD.
                        If loSelvt.Rows(lnselrow)("").ToString().Trim() = "UPD" Then
                            lcsave_BasicDeatils = True
                            If msgtype = "INS" Then
                                loUsrLDDetails.grVwdpdetails.SetRowCellValue(lorow, "CLID", "INS")

                            Else
                                loUsrLDDetails.grVwdpdetails.SetRowCellValue(lorow, "CLID", "UPD")

                            End If
                        End If
                    End If
                Next
            Next
            ' The table is disposed only after both loops have finished reading it.
            loSelvt.Dispose()
        End If
    End Sub

#End Region

End Class
