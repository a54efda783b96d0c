' Builds one long SQL query string for an account summary report from fixed text fragments read by
' key from StringTable, and returns it. The user's picks on the form are mixed in along the way:
' checked zone, region, branch, user and firm number values become IN-style lists, the report
' option checkboxes switch fragments on, and the two date pickers supply the date range. The
' form's combo and date edit controls are read but not changed, and the optional encryption step
' writes the shared SqlRandomKey before returning the text. Option Compare Text makes the VB = and
' <> string comparisons below, such as EditValue <> "" and the SqlEncryptionMode test,
' case-insensitive, but String.Contains is not affected and stays case-sensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports System.Security.Cryptography
Imports CCMService.Common
Imports DevExpress.Tutorials
Imports DevExpress.XtraSpreadsheet

Partial Public Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"

    ''' <summary>
    ''' Builds the query as a single string by appending fragments in a fixed order, so the place of
    ''' each piece matters: the text is assembled strictly top to bottom and is never parsed or
    ''' checked here. It returns the finished (or encrypted) text, or Nothing when any step throws,
    ''' because the return value is only assigned at the very end of the Try block.
    ''' </summary>
    Private Function GenerateSQLfin() As String
        ' Any exception in the build, for example a Nothing EditValue or an out-of-range
        ' Substring, jumps to the Catch, which hands it to ErrorHandler and leaves the function
        ' result unset.
        Try
            Dim strShow() As String
            ' cboReportOption.EditValue must not be Nothing here, because ToString on Nothing
            ' throws and sends control straight to the Catch before any SQL is built.
            strShow = cboReportOption.EditValue.ToString.Split(",")
            Dim strSQL As String = ""
            ' The fixed head of the query is laid down first from consecutive table keys; the
            ' filter blocks that follow depend on ending up right after this text.
            strSQL = strSQL & StringTable.GetText(6244871)
            strSQL = strSQL & StringTable.GetText(6244904)
            strSQL = strSQL & StringTable.GetText(6245204)
            strSQL = strSQL & StringTable.GetText(6245436)
            strSQL = strSQL & StringTable.GetText(6245668)
            strSQL = strSQL & StringTable.GetText(6245878)
            strSQL = strSQL & StringTable.GetText(6246088)
            strSQL = strSQL & StringTable.GetText(6246294)
            strSQL = strSQL & StringTable.GetText(6246500)
            strSQL = strSQL & StringTable.GetText(6246710)
            strSQL = strSQL & StringTable.GetText(6246757)
            strSQL = strSQL & StringTable.GetText(6247039)
            strSQL = strSQL & StringTable.GetText(6247130)
            strSQL = strSQL & StringTable.GetText(6247328)
            strSQL = strSQL & StringTable.GetText(6247556)
            strSQL = strSQL & StringTable.GetText(6247788)
            strSQL = strSQL & StringTable.GetText(6248020)
            strSQL = strSQL & StringTable.GetText(6248174)

            ' The filter arrays are declared once and filled again before every filter group
            ' below, so each group re-reads the current control values instead of carrying over a
            ' prior split.
            Dim StrZone As String()
            Dim StrReg As String()
            Dim StrBrh As String()
            Dim StrUsr As String()
            Dim StrFrm As String()

            ' Splitting on a comma turns the checked values string into one entry per value; with
            ' an empty EditValue the array holds a single empty string, but the If below then
            ' skips the loop.
            StrZone = cboZone.EditValue.ToString.Split(",")
            ' The zone filter is added only when something is checked and not every item is
            ' checked: with 5 items and 2 checked the condition holds, with all 5 checked it fails
            ' so no restriction is added, and with none checked EditValue is "" so it also fails.
            ' Because And is used rather than AndAlso, both sides are always evaluated, and the
            ' EditValue test is a late-bound comparison of an Object with a string.
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                ' The zone filter opens with its own fragment, and the value list follows it
                ' directly.
                strSQL = strSQL & StringTable.GetText(6248285)
                ' Each checked value is wrapped between the fragments at keys 6248384 and 6248397;
                ' for checked values A and B the text gains piece6248384 & "A" & piece6248397 &
                ' piece6248384 & "B" & piece6248397.
                For Each strValue As String In StrZone
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                ' Substring keeps a length one less than the current text, starting at the index
                ' read from key 38878, so the result is always one character shorter. Given a
                ' 120-character text, the length argument is 119: a start of 0 drops the last
                ' character, a start of 1 drops the first, and any larger start runs past the end
                ' and throws into the Catch.
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                ' The fragment at key 808409 closes every value list, and it is appended after the
                ' trim so it is not cut off.
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            ' The region filter repeats the zone pattern with its own opening fragment, and it is
            ' added only for a partial, non-empty selection.
            StrReg = cboRegion.EditValue.ToString.Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6248404)
                For Each strValue As String In StrReg
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            ' The branch filter follows the same partial-selection rule, so checking every branch
            ' adds nothing.
            StrBrh = cboBranch.EditValue.ToString.Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6248503)
                For Each strValue As String In StrBrh
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            ' The user filter uses the same wrapping fragments as the other lists, so only its
            ' opening fragment tells it apart.
            StrUsr = cboUser.EditValue.ToString.Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6248608)
                For Each strValue As String In StrUsr
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            ' The firm number filter appears in this first group and in the fourth group only; the
            ' other filter groups stop after the user list.
            StrFrm = cboFirmNumber.EditValue.ToString.Split(",")
            If cboFirmNumber.EditValue <> "" And cboFirmNumber.Properties.Items.GetCheckedValues.Count <> cboFirmNumber.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6248709)
                For Each strValue As String In StrFrm
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If

            ' The next fixed stretch of the query is appended after the first set of filters,
            ' reusing several keys, such as 6248873 and 6248940, that also appear in the later
            ' stretch starting at key 6251139.
            strSQL = strSQL & StringTable.GetText(6248816)
            strSQL = strSQL & StringTable.GetText(6248873)
            strSQL = strSQL & StringTable.GetText(6248940)
            strSQL = strSQL & StringTable.GetText(6248979)
            strSQL = strSQL & StringTable.GetText(6249259)
            strSQL = strSQL & StringTable.GetText(6249344)
            strSQL = strSQL & StringTable.GetText(6249542)
            strSQL = strSQL & StringTable.GetText(6249724)
            strSQL = strSQL & StringTable.GetText(6249996)
            strSQL = strSQL & StringTable.GetText(6250252)
            strSQL = strSQL & StringTable.GetText(6250506)
            strSQL = strSQL & StringTable.GetText(6250656)

            ' The second filter group reads the same four controls again but opens each list with
            ' different fragments, so the same selection is applied at a second place in the
            ' query; it has no firm number filter.
            StrZone = cboZone.EditValue.ToString.Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                ' The opening fragment here differs from key 6248285 used in the first group,
                ' while the value wrapping and closing pieces stay the same.
                strSQL = strSQL & StringTable.GetText(6250761)
                For Each strValue As String In StrZone
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrReg = cboRegion.EditValue.ToString.Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6250856)
                For Each strValue As String In StrReg
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrBrh = cboBranch.EditValue.ToString.Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6250949)
                For Each strValue As String In StrBrh
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrUsr = cboUser.EditValue.ToString.Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6251048)
                For Each strValue As String In StrUsr
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If

            ' The third fixed stretch follows and repeats keys 6248873 and 6248940 from the
            ' stretch at key 6248816, changing only the surrounding fragments.
            strSQL = strSQL & StringTable.GetText(6251139)
            strSQL = strSQL & StringTable.GetText(6248873)
            strSQL = strSQL & StringTable.GetText(6248940)
            strSQL = strSQL & StringTable.GetText(6251335)
            strSQL = strSQL & StringTable.GetText(6251619)
            strSQL = strSQL & StringTable.GetText(6251708)
            strSQL = strSQL & StringTable.GetText(6251910)
            strSQL = strSQL & StringTable.GetText(6252090)
            strSQL = strSQL & StringTable.GetText(6252360)
            strSQL = strSQL & StringTable.GetText(6252614)
            strSQL = strSQL & StringTable.GetText(6252864)
            strSQL = strSQL & StringTable.GetText(6253018)

            ' The third filter group again covers zone, region, branch and user only, with opening
            ' keys 6253117, 6253216, 6253315 and 6253420 that the sixth group reuses exactly.
            StrZone = cboZone.EditValue.ToString.Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253117)
                For Each strValue As String In StrZone
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrReg = cboRegion.EditValue.ToString.Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253216)
                For Each strValue As String In StrReg
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrBrh = cboBranch.EditValue.ToString.Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253315)
                For Each strValue As String In StrBrh
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrUsr = cboUser.EditValue.ToString.Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253420)
                For Each strValue As String In StrUsr
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If

            ' A longer fixed stretch follows, mixing keys shared with other parts of the query
            ' (808409, 1742152, 6255291) with keys used only here.
            strSQL = strSQL & StringTable.GetText(6253519)
            strSQL = strSQL & StringTable.GetText(808409)
            strSQL = strSQL & StringTable.GetText(6253715)
            strSQL = strSQL & StringTable.GetText(1742152)
            strSQL = strSQL & StringTable.GetText(6253756)
            strSQL = strSQL & StringTable.GetText(6253964)
            strSQL = strSQL & StringTable.GetText(6254168)
            strSQL = strSQL & StringTable.GetText(6254372)
            strSQL = strSQL & StringTable.GetText(6254554)
            strSQL = strSQL & StringTable.GetText(6254736)
            strSQL = strSQL & StringTable.GetText(6254914)
            strSQL = strSQL & StringTable.GetText(6255092)
            strSQL = strSQL & StringTable.GetText(6255274)
            strSQL = strSQL & StringTable.GetText(6255291)
            strSQL = strSQL & StringTable.GetText(6255302)
            strSQL = strSQL & StringTable.GetText(6255534)
            strSQL = strSQL & StringTable.GetText(6255597)
            strSQL = strSQL & StringTable.GetText(6255724)
            strSQL = strSQL & StringTable.GetText(6255922)
            strSQL = strSQL & StringTable.GetText(6256120)
            strSQL = strSQL & StringTable.GetText(6256241)

            ' The fourth filter group is the only one besides the first that also filters by firm
            ' number, using its own opening fragments for all five lists.
            StrZone = cboZone.EditValue.ToString.Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6256320)
                For Each strValue As String In StrZone
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrReg = cboRegion.EditValue.ToString.Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6256387)
                For Each strValue As String In StrReg
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrBrh = cboBranch.EditValue.ToString.Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6256454)
                For Each strValue As String In StrBrh
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrUsr = cboUser.EditValue.ToString.Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6256525)
                For Each strValue As String In StrUsr
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrFrm = cboFirmNumber.EditValue.ToString.Split(",")
            If cboFirmNumber.EditValue <> "" And cboFirmNumber.Properties.Items.GetCheckedValues.Count <> cboFirmNumber.Properties.Items.Count Then
                ' The firm number list here opens with key 6256592 instead of the first group's
                ' 6248709, while the value wrapping is unchanged.
                strSQL = strSQL & StringTable.GetText(6256592)
                For Each strValue As String In StrFrm
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If

            ' Another fixed stretch follows, and it repeats key 6255291 from the earlier stretch.
            strSQL = strSQL & StringTable.GetText(6256663)
            strSQL = strSQL & StringTable.GetText(6256692)
            strSQL = strSQL & StringTable.GetText(6255291)
            strSQL = strSQL & StringTable.GetText(6256731)
            strSQL = strSQL & StringTable.GetText(6256965)
            strSQL = strSQL & StringTable.GetText(6257026)
            strSQL = strSQL & StringTable.GetText(6257202)
            strSQL = strSQL & StringTable.GetText(6257428)
            strSQL = strSQL & StringTable.GetText(6257654)
            strSQL = strSQL & StringTable.GetText(6257775)

            ' The fifth filter group has fresh opening fragments for zone, region and branch, but
            ' its user list borrows key 6256525 from the fourth group.
            StrZone = cboZone.EditValue.ToString.Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6257854)
                For Each strValue As String In StrZone
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrReg = cboRegion.EditValue.ToString.Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6257921)
                For Each strValue As String In StrReg
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrBrh = cboBranch.EditValue.ToString.Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6257988)
                For Each strValue As String In StrBrh
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrUsr = cboUser.EditValue.ToString.Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                ' The opening fragment at key 6256525 is the same one used for the user list in
                ' the fourth group, so both places get identical user filter text.
                strSQL = strSQL & StringTable.GetText(6256525)
                For Each strValue As String In StrUsr
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If

            ' The fixed text between the fifth and sixth filter groups reuses key 1742152 from the
            ' stretch at key 6253519.
            strSQL = strSQL & StringTable.GetText(6258061)
            strSQL = strSQL & StringTable.GetText(6258188)
            strSQL = strSQL & StringTable.GetText(1742152)
            strSQL = strSQL & StringTable.GetText(6258221)
            strSQL = strSQL & StringTable.GetText(6258449)
            strSQL = strSQL & StringTable.GetText(6258502)
            strSQL = strSQL & StringTable.GetText(6258664)
            strSQL = strSQL & StringTable.GetText(6258878)
            strSQL = strSQL & StringTable.GetText(6259088)
            strSQL = strSQL & StringTable.GetText(6259201)

            ' The sixth filter group reuses the third group's opening fragments one for one, so
            ' the same zone, region, branch and user conditions are emitted a second time with
            ' identical text.
            StrZone = cboZone.EditValue.ToString.Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253117)
                For Each strValue As String In StrZone
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrReg = cboRegion.EditValue.ToString.Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253216)
                For Each strValue As String In StrReg
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrBrh = cboBranch.EditValue.ToString.Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253315)
                For Each strValue As String In StrBrh
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If
            StrUsr = cboUser.EditValue.ToString.Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                strSQL = strSQL & StringTable.GetText(6253420)
                For Each strValue As String In StrUsr
                    strSQL = strSQL & StringTable.GetText(6248384) & strValue & StringTable.GetText(6248397)
                Next
                strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
                strSQL = strSQL & StringTable.GetText(808409)
            End If

            ' The tail of the query begins here; from this point on, report options and dates
            ' drive which fragments appear.
            strSQL = strSQL & StringTable.GetText(6259258)
            strSQL = strSQL & StringTable.GetText(808409)
            strSQL = strSQL & StringTable.GetText(6259385)
            strSQL = strSQL & StringTable.GetText(6259416)
            ' Each report option adds its fragment when the option's key text occurs anywhere in
            ' the comma-joined EditValue; Contains matches substrings case-sensitively, so several
            ' options can each add their piece in one pass, and with none checked this segment
            ' adds nothing.
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239775)) Then strSQL = strSQL & StringTable.GetText(6259433)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239794)) Then strSQL = strSQL & StringTable.GetText(6259526)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239817)) Then strSQL = strSQL & StringTable.GetText(6259647)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239840)) Then strSQL = strSQL & StringTable.GetText(6259768)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239859)) Then strSQL = strSQL & StringTable.GetText(6259823)
            ' After the option fragments, fixed text at keys 6259898, 6259969 and 6260010 closes
            ' this option segment before the date bounds are inserted.
            strSQL = strSQL & StringTable.GetText(6259898)
            strSQL = strSQL & StringTable.GetText(6259969)
            strSQL = strSQL & StringTable.GetText(6260010)
            ' The date pickers' Text is inserted as displayed, so the date format in the SQL
            ' follows the control's display format; each bound is placed between a leading
            ' fragment and the closing piece at key 1059964.
            strSQL = strSQL & StringTable.GetText(6260152) & dtpFromdate.Text & StringTable.GetText(1059964)
            strSQL = strSQL & StringTable.GetText(6260243) & dtpToDate.Text & StringTable.GetText(1059964)
            ' The second option segment starts the same way as the first and differs only in the
            ' fragment added for the option at key 6239859.
            strSQL = strSQL & StringTable.GetText(2908108)
            strSQL = strSQL & StringTable.GetText(6259416)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239775)) Then strSQL = strSQL & StringTable.GetText(6259433)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239794)) Then strSQL = strSQL & StringTable.GetText(6259526)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239817)) Then strSQL = strSQL & StringTable.GetText(6259647)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239840)) Then strSQL = strSQL & StringTable.GetText(6259768)
            ' Only this last option uses a different fragment (key 6260340) in this segment; the
            ' other four reuse the first segment's fragments.
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239859)) Then strSQL = strSQL & StringTable.GetText(6260340)
            strSQL = strSQL & StringTable.GetText(6260421)
            strSQL = strSQL & StringTable.GetText(6259969)
            strSQL = strSQL & StringTable.GetText(6260010)
            ' The second date range uses its own leading fragments for the from and to bounds.
            strSQL = strSQL & StringTable.GetText(6260486) & dtpFromdate.Text & StringTable.GetText(1059964)
            ' Unlike the other date bounds, the to-date here is closed with the fragment at key
            ' 6260682 instead of 1059964.
            strSQL = strSQL & StringTable.GetText(6260579) & dtpToDate.Text & StringTable.GetText(6260682)
            strSQL = strSQL & StringTable.GetText(2908108)
            ' The third option segment uses a different fragment for every option (keys 6260763 to
            ' 6261153), so its text differs from the first two even with the same options checked.
            strSQL = strSQL & StringTable.GetText(6259416)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239775)) Then strSQL = strSQL & StringTable.GetText(6260763)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239794)) Then strSQL = strSQL & StringTable.GetText(6260856)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239817)) Then strSQL = strSQL & StringTable.GetText(6260977)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239840)) Then strSQL = strSQL & StringTable.GetText(6261098)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239859)) Then strSQL = strSQL & StringTable.GetText(6261153)
            strSQL = strSQL & StringTable.GetText(6261214)
            strSQL = strSQL & StringTable.GetText(6259969)
            strSQL = strSQL & StringTable.GetText(6261279)
            ' Fixed joining text from keys 6261279 to 6261427 comes between the third option
            ' segment and its date range.
            strSQL = strSQL & StringTable.GetText(3776324)
            strSQL = strSQL & StringTable.GetText(6261304)
            strSQL = strSQL & StringTable.GetText(6261427)
            ' The third date range is bounded with yet another pair of leading fragments and the
            ' shared closing piece at key 1059964.
            strSQL = strSQL & StringTable.GetText(6261488) & dtpFromdate.Text & StringTable.GetText(1059964)
            strSQL = strSQL & StringTable.GetText(6261607) & dtpToDate.Text & StringTable.GetText(1059964)
            ' Four more fixed fragments follow the third date range before the segment is closed
            ' with key 2908108.
            strSQL = strSQL & StringTable.GetText(6261737)
            strSQL = strSQL & StringTable.GetText(6261850)
            strSQL = strSQL & StringTable.GetText(6261965)
            strSQL = strSQL & StringTable.GetText(6262143)
            strSQL = strSQL & StringTable.GetText(2908108)
            ' The fourth option segment opens with key 6262285 instead of 6259416 and reuses the
            ' first segment's fragments except for the option at key 6239859.
            strSQL = strSQL & StringTable.GetText(6262285)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239775)) Then strSQL = strSQL & StringTable.GetText(6259433)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239794)) Then strSQL = strSQL & StringTable.GetText(6259526)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239817)) Then strSQL = strSQL & StringTable.GetText(6259647)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239840)) Then strSQL = strSQL & StringTable.GetText(6259768)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239859)) Then strSQL = strSQL & StringTable.GetText(6262300)
            strSQL = strSQL & StringTable.GetText(6262365)
            strSQL = strSQL & StringTable.GetText(6262420)
            strSQL = strSQL & StringTable.GetText(6262477)
            ' The fourth date range has its own leading fragments, and the fixed text that follows
            ' leads into the final option list.
            strSQL = strSQL & StringTable.GetText(6262615) & dtpFromdate.Text & StringTable.GetText(1059964)
            strSQL = strSQL & StringTable.GetText(6262702) & dtpToDate.Text & StringTable.GetText(1059964)
            strSQL = strSQL & StringTable.GetText(6262799)
            strSQL = strSQL & StringTable.GetText(4898137)
            ' The final option list checks the same five keys in a different order from the
            ' earlier segments, so the pieces appear in this order (6239859, 6239817, 6239794,
            ' 6239775, 6239840) whenever several options are checked.
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239859)) Then strSQL = strSQL & StringTable.GetText(6262860)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239817)) Then strSQL = strSQL & StringTable.GetText(6262875)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239794)) Then strSQL = strSQL & StringTable.GetText(6262904)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239775)) Then strSQL = strSQL & StringTable.GetText(6262933)
            If cboReportOption.EditValue.ToString.Contains(StringTable.GetText(6239840)) Then strSQL = strSQL & StringTable.GetText(6262958)
            ' The same one-character trim used after each value list is applied after the final
            ' option pieces, before the closing text is appended; with no option checked it trims
            ' the fixed fragment at key 4898137 instead.
            strSQL = strSQL.Substring(CInt(StringTable.GetText(38878)), strSQL.Length - 1)
            ' The last four fixed fragments finish the query text before the optional encryption
            ' step.
            strSQL = strSQL & StringTable.GetText(6262983)
            strSQL = strSQL & StringTable.GetText(6263135)
            strSQL = strSQL & StringTable.GetText(6263289)
            strSQL = strSQL & StringTable.GetText(6263443)

            ' Encryption runs only when SqlEncryptionMode equals the table value at key 38015,
            ' compared case-insensitively under Option Compare Text; otherwise the plain text is
            ' returned as built.
            If SqlEncryptionMode = StringTable.GetText(38015) Then
                ' Rnd returns a Single in the range 0 to under 1, and CStr turns it into text such
                ' as "0.7055475"; the value is stored in SqlRandomKey so it outlives this call and
                ' holds the key of the most recently built encrypted query.
                SqlRandomKey = CStr(Rnd())
                ' The random key is appended to the query text itself after the fragment at key
                ' 38018, so it becomes part of what gets encrypted.
                strSQL = strSQL & StringTable.GetText(38018) & SqlRandomKey
                ' The complete query, including the appended key, is written to the debug log
                ' before encryption.
                Logger.WriteLog(LogCategory.Debug, StringTable.GetText(38023) & strSQL)
                ' CommonCryptoEngine.EncryptSql replaces strSQL with its encrypted form using a
                ' fixed key string, so from here on the caller gets encrypted text rather than
                ' SQL.
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "YOUR_SQL_ENCRYPTION_KEY")
                ' The encrypted text is logged as well, so the debug log holds both forms of the
                ' same query.
                Logger.WriteLog(LogCategory.Debug, StringTable.GetText(38089) & strSQL)
            End If

            ' Assigning to the function name sets the return value; this is the only place a
            ' result is given, so every failure above returns Nothing.
            GenerateSQLfin = strSQL
        Catch ex As Exception
            ' ErrorHandler receives the exception and this form; after it returns, the function
            ' ends with its result still unset.
            ErrorHandler(ex, Me)
        End Try
    End Function
#End Region
End Class
