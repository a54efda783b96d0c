' Writes the client grid's scheme code and description rows to tab-separated command files under
' CMDFOLDER, each ending with an "*EOF**" marker, and provides input checks and SQL text for the
' registration form. GenerateUccClientList takes either the checked rows or every grid row; when
' the 50-row mode is on, it spreads checked rows across numbered files of at most 50 rows each and
' records the file count in lnnooffiles. The two Check*_Blank functions report an empty firm or
' branch lookup with a tooltip and return False. GetDateCondn builds an " AND ..." date filter
' that can be appended to a WHERE clause, such as the one ending GetQueryRejectGrid's query.
Option Compare Text

Imports System.Text
Imports System.Text.Json
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpellChecker.Native
Imports GOauth
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Function GenerateUccClientList_old(pcFileName As String, pcFileName1 As String) As Boolean
        Dim loSb As New StringBuilder
        ' The target file is created or overwritten here, before any row is checked, so an early
        ' return on an empty selection still leaves an empty file behind.
        Dim loWtr As New System.IO.StreamWriter(CMDFOLDER & pcFileName1, False, System.Text.Encoding.Default)
        Dim cArray As Object = Nothing
        Try
            'Get the list of checked Folios

            If chkselectedclient.Checked = True Then
                Dim loTable = TryCast(grvwClientList.DataSource, DataView).ToTable()
                ' Equals(1D) matches only when NCHECK is boxed as a Decimal holding 1; an Integer
                ' 1 in that column would not be counted as checked.
                cArray = loTable.Rows.Cast(Of Object).Where(Function(row) row("NCHECK").Equals(1D)).Select(Function(row) row).ToArray()
                If cArray.Length = 0 Then
                    ShowMsgBox("Please choose at least one folio", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    grvwClientList.Focus()
                    loWtr.Close()
                    Return False
                End If
            Else
                cArray = TryCast(grvwClientList.DataSource, DataView).ToTable().Rows.Cast(Of DataRow)()
            End If
            For Each lcrow As Object In cArray
                ' Each output line holds the scheme code and description, each followed by a tab,
                ' so every line ends with a trailing tab.
                loSb.Append(lcrow("C3SCHM") & vbTab & lcrow("C16SCHMDESC") & vbTab)
                loWtr.WriteLine(loSb.ToString())
                loSb.Clear()
            Next
            loWtr.WriteLine("*EOF**")
            loWtr.Close()
        Catch ex As Exception
            ShowErrMsg(ex, Me)
            Return False
        Finally
            loSb = Nothing
            If loWtr IsNot Nothing Then loWtr.Dispose()
            loWtr = Nothing
        End Try
        Return True
    End Function
    Private Function GenerateUccClientList(pcFileName As String, pcFileName1 As String) As Boolean
        Dim loSb As New StringBuilder
        Dim loWtr As New System.IO.StreamWriter(CMDFOLDER & pcFileName1, False, System.Text.Encoding.Default)
        Dim cArray As Object = Nothing
        Try
            'Get the list of checked Folios

            If chkselectedclient.Checked = True Then
                Dim loTable = TryCast(grvwClientList.DataSource, DataView).ToTable()
                ' Only rows whose NCHECK is a Decimal 1 are kept, and the result is an array so
                ' that its Length can be tested below.
                cArray = loTable.Rows.Cast(Of Object).Where(Function(row) row("NCHECK").Equals(1D)).Select(Function(row) row).ToArray()
                If cArray.Length = 0 Then
                    ShowMsgBox("Please choose at least one folio", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    grvwClientList.Focus()
                    loWtr.Close()
                    Return False
                End If
            Else
                ' With no selection filter, every grid row goes into cArray, including unchecked
                ' ones.
                cArray = TryCast(grvwClientList.DataSource, DataView).ToTable().Rows.Cast(Of DataRow)().ToArray()
            End If
            ' The 50-row mode is switched on only for modified data sent through the upload API on
            ' an exchange whose text has BSE or NSE in one of the listed casings. Because
            ' bool50file is a form-level field, a True value already set elsewhere also selects
            ' it.
            If chkmodifieddata.Checked = True And booluploadapi = True Then
                If leExchange.Text.Contains("BSE") Or leExchange.Text.Contains("bse") Or leExchange.Text.Contains("Bse") Or
                leExchange.Text.Contains("NSE") Or leExchange.Text.Contains("nse") Or leExchange.Text.Contains("Nse") Then
                    bool50file = True
                End If
            End If
            If bool50file = True Then
                Dim totalrows = cArray.Length
                ' The "/" operator divides as floating point. For example, 120 rows gives 2.4,
                ' which Math.Ceiling turns into 3 files. The count is taken from all of cArray,
                ' while the loop below writes only rows whose NCHECK is 1.
                Dim ncnt = totalrows / 50
                ' A part-filled last file still counts as a file, so the count is rounded up.
                lnnooffiles = Math.Ceiling(ncnt)

                Dim nfilecnt As Integer = 1
                Dim pcFileName11 = ""
                Dim sbcnt As Integer = 0
                For Each lcrow As Object In cArray
                    ' This late-bound "=" compares by value, so NCHECK stored as Decimal or
                    ' Integer 1 both pass.
                    If lcrow("NCHECK") = 1 Then
                        ' Each file holds at most 50 data rows followed by the "*EOF**" marker.
                        ' When another row follows a full file, the writer is replaced with one
                        ' for the next numbered file.
                        If sbcnt = 50 Then
                            loWtr.WriteLine("*EOF**")
                            loWtr.Close()
                            nfilecnt = nfilecnt + 1
                            Dim pcfile = "UCC_FILE_" & nfilecnt & "_UPLOADED_EXCHG_API.CSV"
                            ' The first file keeps pcFileName1 unchanged; later files have the
                            ' "UCC_FILE_n" text put in front of the suffix. With 120 checked rows,
                            ' rows 1–50 go to the original file, rows 51–100 to UCC_FILE_2, and
                            ' rows 101–120 to UCC_FILE_3.
                            pcFileName11 = pcFileName1.Replace("_UPLOADED_EXCHG_API.CSV", pcfile)
                            loSb = New StringBuilder
                            loWtr = New System.IO.StreamWriter(CMDFOLDER & pcFileName11, False, System.Text.Encoding.Default)
                            sbcnt = 0
                        End If
                        loSb.Append(lcrow("C3SCHM") & vbTab & lcrow("C16SCHMDESC") & vbTab)
                        loWtr.WriteLine(loSb.ToString())
                        loSb.Clear()
                        sbcnt = sbcnt + 1
                    End If
                Next
            Else
                ' Without the 50-row mode, every row in cArray is written to the single file,
                ' whatever its NCHECK value.
                For Each lcrow As Object In cArray
                    loSb.Append(lcrow("C3SCHM") & vbTab & lcrow("C16SCHMDESC") & vbTab)
                    loWtr.WriteLine(loSb.ToString())
                    loSb.Clear()
                Next
            End If
            ' This closes whichever file is open last. A new file is opened only when a row
            ' follows, so no file holds only this marker.
            loWtr.WriteLine("*EOF**")
            loWtr.Close()
        Catch ex As Exception
            ShowErrMsg(ex, Me)
            Return False
        Finally
            loSb = Nothing
            ' Dispose runs even after the Close in the Try block, which the stream writer allows;
            ' on an exception it releases whichever file was open at the time.
            If loWtr IsNot Nothing Then loWtr.Dispose()
            loWtr = Nothing
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns False and gives focus to sender, a late-bound control, when no firm is picked. The
    ''' tooltip text is gcVldtnFirmNo, then the caller's lcMsg, then gcVldtnBlank.
    ''' </summary>
    Private Function CheckFirmNo_Blank(sender As Object, lcMsg As String) As Boolean
        If leFirmname.LookupText.Equals(String.Empty) Then
            sender.Focus()
            moCcmTooltip.ShowToolTip(leFirmname, gcVldtnFirmNo & lcMsg & gcVldtnBlank, Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Works like CheckFirmNo_Blank but checks the branch lookup, and its message starts with the
    ''' literal "Branch ".
    ''' </summary>
    Private Function CheckBranch_Blank(sender As Object, lcMsg As String) As Boolean
        If leBranch.LookupText.Equals(String.Empty) Then
            sender.Focus()
            moCcmTooltip.ShowToolTip(leBranch, "Branch " & lcMsg & gcVldtnBlank, Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
    Private Function GetDateCondn(pcDateCol As String) As String
        GetDateCondn = String.Empty
        ' If either date box is blank, no date filter is applied and an empty string is returned.
        If dteditStartOpening.Text.Trim.Equals(String.Empty) Or dteditEndOpening.Text.Trim.Equals(String.Empty) Then Return GetDateCondn
        ' Only the date parts are compared. When both are the same day, the filter is an equality
        ' on that day's midnight.
        If dteditStartOpening.DateTime.Date.CompareTo(dteditEndOpening.DateTime.Date).Equals(0) Then
            ' The date is turned into text with the invariant culture so that it fits the
            ' 'MM/dd/yyyy HH:MI:SS AM' mask. Each bound is midnight, so on the
            ' end day only values at exactly midnight fall inside the range.
            GetDateCondn = " AND " & pcDateCol & " = TO_DATE('" & dteditStartOpening.DateTime.Date.ToString("MM/dd/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "', 'MM/dd/yyyy HH:MI:SS AM') "
        Else
            ' The range is inclusive at both midnights. If the start date is later than the end
            ' date, the two conditions can never both hold, so no rows match.
            GetDateCondn = " AND " & pcDateCol & " >= TO_DATE('" & dteditStartOpening.DateTime.Date.ToString("MM/dd/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "', 'MM/dd/yyyy HH:MI:SS AM') " _
                & " AND " & pcDateCol & " <= TO_DATE('" & dteditEndOpening.DateTime.Date.ToString("MM/dd/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "', 'MM/dd/yyyy HH:MI:SS AM')"
        End If
        Return GetDateCondn
    End Function

    ''' <summary>
    ''' Builds the reject-grid query text: master rows from CCM85_CAMS_MST left-joined to detail,
    ''' process, scheme, location, task and manager tables, so master rows are kept even when a
    ''' joined table has no match. The text ends with the master's C2FILLER &lt;&gt; 'D' condition,
    ''' so callers can append further " AND " filters such as GetDateCondn's output.
    ''' </summary>
    Private Function GetQueryRejectGrid() As String
        Dim lcQuery As String
        lcQuery = "SELECT C5CMIID,DACCOPEN,M.C40MARK_CORRECT, M.C5CMIID, M.C3BRANCH, L.C21LONGNM,D.C50CMIID, D.C40INVNAME, M.C3APPLNO,M.C10PAN,M.C3SCHM, S.C16SCHMDESC,M.C60TRXNMODE, " &
            "M.C16TRXNNO, M.C3TASK_CODE,T.C30TASK_DESC,M.C3FAMCD,M.C3FLDRNO, M.C15LEVYNO, M.C5PMID, M.C20BNFCRY,M.C30DP_ID, M.C6DPTY_ID, " &
            "M.C15BNFCRY_ID,M.C10FIRNO,M.C10MODENO,M.C20EXCLORDNO,M.C30ORD_RECPT, M.C3AMC_CD,ML.C30MGRONM 'C30MGRONM_1',b.C3AMC_CD 'AMC_CODE'," &
            "SD.C30SUBBNM AS C30SEBINAME , D.C3DPMSRNO, D.C40NOMINEE, D.C14NOMPD,M.C8TRANSDT AS C8TRANSDT, M.C10RECVDT AS C10RECVDT, M.C30EBANM," &
            "M.C30FPEBANM,EFRMNO.C30EBANM 'C30EBANM_FIRM',EEBNO.C30EBANM 'C30EBANM_EBNO',ESUBNO.C30SUBBNM 'C30SUBBNM_EBCODE',EXNM.C50EXCHNM 'C50EXCHNM_EXERNM',SUBNM.C30SUBBNM 'C30SUBBNM_SUBNM',MSTLSTDT.C8TRANSDT_MSTLST," &
            "DECODE(M.NCUR_NFO,0,'NFO',1,'DEMAT',2,'PHYSICAL',' ') AS SCHEME_TYPE,msst.C20SCDDESC 'msst_desc',AGNTFRM.C30EBANM 'C30EBANM_AGRNFIRMNM',M.C30PRTCLSID,M.C10REGNNO " &
            ",M.C3BRANCH 'C3BRANCH_MAST', L.C21LONGNM 'C21LONGNM_MAST',M.C3BRANCH 'C3BRANCH_MASLAST', L.C21LONGNM 'C21LONGNM_MASLAST',D.N4SRAMTPAIDL,MSTLSTDT.C8TRANSDT 'C8TRANSDT_MSTADM_LST'," &
            "M.C6EX_DT,M.C3BROKDT,M.C4SUBBROK,D.C5TAXSTAT,D.C10INTPAN,D.C4DIVO,D.C3DIVMD,D.C3DIVPMD,D.C3CMODE,D.C3CORRCMODE,M.C30ENT_LOGIN_ID 'MST_GST',D.C30ENT_LOGIN_ID 'DTL_GST',D.C30EXUSERNO 'mstidval' , D.C30EXUSERNO 'dtlidval',D.N12ACCNO " &
            "FROM CCM85_CAMS_MST M " &
            "LEFT JOIN (SELECT * FROM CCM91_CAMS_DTL WHERE C2FILLER <> 'D' AND NVL(C5CMIID_SLAVE,'    ')='    ') D ON M.C20BNFCRY = D.C20BNFCRY AND M.C3FAMCD=D.C3FAMCD AND M.C3FLDRNO=D.C3FLDRNO AND D.N12ACCNO = M.N12ACCNO " &
            "LEFT JOIN (SELECT C30CMDESC10N,C5CMIID,C50CMIID FROM CCM91_CAMS_DTL WHERE C2FILLER <> 'D' AND C30CMDESC10N LIKE '%IIAMSI%' AND NVL(C5CMIID_SLAVE,'    ')='    ') nsdl ON nsdl.C50CMIID=D.C50CMIID AND D.C50CMIID=M.C50CMIID_SENA " &
            "LEFT JOIN (SELECT C3SCHM,C8TRANSDT FROM CCM85_MPROCESS WHERE C16REMARKS=' ' AND C2FILLER <> 'D' AND C2STATUS='C' AND C30LSTOPR=' ') MSTLSTDT ON MSTLSTDT.C3SCHM=M.C3SCHM " &
            "LEFT JOIN (SELECT C12BEFORE_CODE,C3SCHEME,C20SCDDESC FROM CCM86_SCHEME_MAST WHERE C2FILLER <> 'D')msst on C3SCHM=msst.C3SCHEME " &
            "LEFT JOIN CCM89_LOCATION_MAST L ON L.C3LOCCD = M.C3BRANCH " &
            "LEFT JOIN CCM87_TASK_MAST T ON T.C3TASK_CODE = M.C3TASK_CODE " &
            "LEFT JOIN CCM88_MANAGER_MAST ML ON ML.C6MGRNO = M.C6MGRNO_1 " &
            "LEFT JOIN CCM88_MANAGER_MAST PM ON PM.C6MGRNO = M.C6MGRNO_PARENT " &
            "WHERE M.C2FILLER <> 'D' "


        Return lcQuery

    End Function


End Class
