' Loads one CDSL account's holder record into this form and looks up other duplicate-master
' accounts that share its holders. getcdslduplicatedetails first probes whether the account
' already has saved rows, which sets mbmodifyrecord and chooses lookup mode 4 or 1 on loclCMaster.
' It then copies the first returned row into the holder text boxes and the lcoriginal fields,
' refreshes the detail panels and locks the name boxes. getclients and getshareholdernames build
' their WHERE clauses from those same text boxes and from ccomclno, which the loader sets, and
' bind their results to two grids on loUsrCDSLDetails, so the loader has to run first. Option
' Compare Text makes every string comparison here case-insensitive, including the SqlCipherMode
' and lceditmode tests.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to False at the start of getcdslduplicatedetails, before any lookup runs.
    ''' </summary>
    Private mbIsDataLoaded As Boolean
    ''' <summary>
    ''' Supplies the lookup query text for getcdslholderdetails. It must be assigned before the
    ''' loader runs, or the first call throws and ShowException reports it.
    ''' </summary>
    Private loclCMaster As TORVEDOR.clsClientMaster
    ''' <summary>
    ''' An empty string means view-only, and getshareholdernames then makes the names grid
    ''' non-editable.
    ''' </summary>
    Friend lceditmode As String
    ''' <summary>
    ''' Holder count handed to the loader and passed on to the mode 4 and mode 1 lookups.
    ''' </summary>
    Dim lcnoofholders As String
    ''' <summary>
    ''' Result table shared by both query functions. Each one resets it to Nothing first, so it only
    ''' ever holds the latest query's rows.
    ''' </summary>
    Dim tbltopclientcd As DataTable
    ''' <summary>
    ''' The lcoriginal fields keep the first holder's DP, client id, client type and holder client
    ''' code as loaded from the first row, or blank when the lookup finds no row.
    ''' </summary>
    Private lcoriginalfhdp As String
    Private lcoriginalfhdpcmid As String
    Private lcoriginalfhdptype As String
    Private lcoriginalfhclientcd As String

    ''' <summary>
    ''' Builds a three-branch UNION over cdsl_duplicate_master that matches the first, second or
    ''' third holder PAN column against the matching holder text box. Every branch leaves out the
    ''' current account ccomclno. Because UNION drops duplicate rows, an account that matches in two
    ''' branches is listed once.
    ''' </summary>
    Private Function getclients() As Object
        Dim lcquery As String, lcerror As String = ""
        Try
            tbltopclientcd = Nothing
            lcquery = ""
            ' The Active test sits in each ON clause rather than in WHERE. An inactive or missing
            ' client therefore leaves only that holder's name columns unfilled and still keeps the
            ' duplicate-master row. Doubling quotes keeps a name such as O'Neil inside the literal
            ' as O''Neil.
            lcquery = lcquery & "Select A.*,nvl(b.fullclientname,'') fullclientname,nvl(b.firmname,'') firmname, " &
                      "nvl(d.fullclientname,'') shfullclientname,nvl(d.firmname,'') shfirmname," &
                      "nvl(f.fullclientname,'') thfullclientname,nvl(f.firmname,'') thfirmname," &
                      "nvl(c.fullclientname,'') nomfullclientname, " &
                      "nvl(c.firmname,'') nomfirmname" &
                      " from cdsl_duplicate_master a left join " &
                      "ucc_clients b on a.firstholderpan=b.panno " &
                      " and b.accountstatus='Active' " &
                      " left join ucc_clients d on a.secholderpan=d.panno " &
                      " and d.accountstatus='Active' " &
                      " left join ucc_clients f on a.thholderpan=f.panno" &
                      " and f.accountstatus='Active' " &
                      " left Join Ucc_Clients C On A.Nomineepan = C.Panno" &
                      " and c.accountstatus='Active' " &
                      " where  " &
                      "(a.firstholderpan='" & Replace(ctxtfhname.Text.Trim, "'", "''") & "')"
            lcquery &= " and  "
            ' Leaves out the account being viewed, so it is not listed as its own duplicate.
            lcquery = lcquery & "a.cdslboaccountno<>'" & Replace(ccomclno, "'", "''") & "'"
            lcquery &= " union "
            lcquery &= "Select A.*,nvl(b.fullclientname,'') fullclientname,nvl(b.firmname,'') firmname, " &
                      "nvl(d.fullclientname,'') shfullclientname,nvl(d.firmname,'') shfirmname," &
                      "nvl(f.fullclientname,'') thfullclientname,nvl(f.firmname,'') thfirmname," &
                      "nvl(c.fullclientname,'') nomfullclientname, " &
                      "nvl(c.firmname,'') nomfirmname" &
                      " from cdsl_duplicate_master a left join " &
                      "ucc_clients b on a.firstholderpan=b.panno " &
                      " and b.accountstatus='Active' " &
                      " left join ucc_clients d on a.secholderpan=d.panno " &
                      " and d.accountstatus='Active' " &
                      " left join ucc_clients f on a.thholderpan=f.panno" &
                      " and f.accountstatus='Active' " &
                      " left Join Ucc_Clients C On A.Nomineepan = C.Panno" &
                      " and c.accountstatus='Active' "
            lcquery &= " where  "
            ' The second branch repeats the same joins and filters on the second holder's text
            ' box.
            lcquery = lcquery & "(a.secholderpan='" & Replace(ctxtshname.Text.Trim, "'", "''") & "') "
            lcquery &= " and "
            lcquery = lcquery & "a.cdslboaccountno <> '" & Replace(ccomclno, "'", "''") & "' "
            lcquery &= " union " &
                      "Select A.*,nvl(b.fullclientname,'') fullclientname,nvl(b.firmname,'') firmname, " &
                      "nvl(d.fullclientname,'') shfullclientname,nvl(d.firmname,'') shfirmname," &
                      "nvl(f.fullclientname,'') thfullclientname,nvl(f.firmname,'') thfirmname," &
                      "nvl(c.fullclientname,'') nomfullclientname, " &
                      "nvl(c.firmname,'') nomfirmname" &
                      " from cdsl_duplicate_master a left join " &
                      "ucc_clients b on a.firstholderpan=b.panno " &
                      " and b.accountstatus='Active' " &
                      " left join ucc_clients d on a.secholderpan=d.panno " &
                      " and d.accountstatus='Active' " &
                      " left join ucc_clients f on a.thholderpan=f.panno" &
                      " and f.accountstatus='Active' " &
                      " left Join Ucc_Clients C On A.Nomineepan = C.Panno" &
                      " and c.accountstatus='Active' "
            lcquery &= " where  "
            ' The third branch filters on the third holder's text box.
            lcquery = lcquery & "(a.thholderpan='" & Replace(ctxtthname.Text.Trim, "'", "''") & "') "
            lcquery &= " and "
            lcquery = lcquery & "a.cdslboaccountno <> '" & Replace(ccomclno, "'", "''") & "' "
            ' In a UNION, ORDER BY applies to the whole combined result, sorted by the
            ' cdslboaccountno column that comes from A.*.
            lcquery &= " order by cdslboaccountno"
            ' A random number is added as an SQL line comment, so encrypting the same query twice
            ' gives different text while the result stays the same. It has to come after ORDER BY,
            ' because everything after -- is ignored. The plain and encrypted forms are both
            ' written to the debug log.
            If SqlCipherMode = "Y" Then
                RandomQueryKey = CStr(Rnd())
                lcquery = lcquery & " -- " & RandomQueryKey
                Logger.WriteLog(LogCategory.Debug, "Get Client " & lcquery)
                lcquery = CommonCryptoEngine.EncryptSql(lcquery, "YOUR_SQL_CIPHER_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Get Client" & lcquery)
            End If
            ' Any error text comes back in lcerror, which is not checked here. A Nothing result
            ' skips the binding below.
            tbltopclientcd = Getdatatablevalues(lcquery, SqlPassword, CipherSqlString, ConnectionStrings(0), lcerror, SqlCipherMode)
            If Not tbltopclientcd Is Nothing Then
                If tbltopclientcd.Rows.Count > 0 Then
                    ' With zero rows the grid is cleared. With a Nothing result it keeps whatever
                    ' DataSource it already had.
                    loUsrCDSLDetails.grConcdslholder.DataSource = tbltopclientcd.DefaultView
                Else
                    loUsrCDSLDetails.grConcdslholder.DataSource = Nothing
                End If
            End If

        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try

    End Function


    ''' <summary>
    ''' Finds duplicate-master rows whose first, second and third holder all match the three text
    ''' boxes at once. Unlike getclients, it joins the conditions with AND and does not leave out
    ''' the current account, so that account can appear in its own result. The rows are bound to the
    ''' names grid.
    ''' </summary>
    Private Function getshareholdernames() As Object
        Dim lcquery As String, lcerror As String = ""
        Try
            tbltopclientcd = Nothing
            lcquery = ""
            lcquery = lcquery & "Select A.*,nvl(b.fullclientname,'') fullclientname,nvl(b.firmname,'') firmname, " &
                      "nvl(d.fullclientname,'') shfullclientname,nvl(d.firmname,'') shfirmname," &
                      "nvl(f.fullclientname,'') thfullclientname,nvl(f.firmname,'') thfirmname," &
                      "nvl(c.fullclientname,'') nomfullclientname, " &
                      "nvl(c.firmname,'') nomfirmname" &
                      " from cdsl_duplicate_master a left join " &
                      "ucc_clients b on a.firstholderpan=b.panno " &
                      " and b.accountstatus='Active' " &
                      " left join ucc_clients d on a.secholderpan=d.panno " &
                      " and d.accountstatus='Active' " &
                      " left join ucc_clients f on a.thholderpan=f.panno" &
                      " and f.accountstatus='Active' " &
                      " left Join Ucc_Clients C On A.Nomineepan = C.Panno" &
                      " and c.accountstatus='Active' " &
                      " where  " &
                      "(a.firstholderpan='" & Replace(ctxtfhname.Text.Trim, "'", "''") & "'" & ") "
            ' Each added condition narrows the match. For example, with holders A, B and C, a row
            ' holding A, B and D is not returned.
            lcquery = lcquery & " and  (a.secholderpan='" & Replace(ctxtshname.Text.Trim, "'", "''") & "') "
            lcquery = lcquery & " and (a.thholderpan='" & Replace(ctxtthname.Text.Trim, "'", "''") & "') "
            ' Same random line comment and encryption as in getclients, added at the very end so
            ' nothing after it is cut off.
            If SqlCipherMode = "Y" Then
                RandomQueryKey = CStr(Rnd())
                lcquery = lcquery & " -- " & RandomQueryKey
                Logger.WriteLog(LogCategory.Debug, "Get Client " & lcquery)
                lcquery = CommonCryptoEngine.EncryptSql(lcquery, "YOUR_SQL_CIPHER_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Get Client" & lcquery)
            End If
            tbltopclientcd = Getdatatablevalues(lcquery, SqlPassword, CipherSqlString, ConnectionStrings(0), lcerror, SqlCipherMode)
            If Not tbltopclientcd Is Nothing Then
                If tbltopclientcd.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslboasnames.DataSource = tbltopclientcd.DefaultView
                Else
                    loUsrCDSLDetails.grConcdslboasnames.DataSource = Nothing
                End If
            End If
            ' Runs whether or not the query returned a table, so the grid layout is applied even
            ' after a failed lookup.
            setCDSLGrids("3")
            ' Only view mode locks editing. In any other mode the grid's Editable setting is left
            ' as setCDSLGrids or earlier code left it.
            If lceditmode = "" Then
                loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = False
            End If


        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try

    End Function


    ''' <summary>
    ''' Loads one account into the form. lcclno is the account number, and lcnoofholder is the
    ''' holder count passed on to the detail lookup.
    ''' </summary>
    Private Sub getcdslduplicatedetails(ByVal lcclno As String, ByVal lcnoofholder As String)
        Try


            Dim tblcdslholderdetails As New DataTable
            Dim tblcdslholderdetailsbyclno As New DataTable
            Dim lcrowview As String = ""
            Dim lcerror As String = ""
            mbIsDataLoaded = False
            ' In VB, comparing a String with Nothing is also True for "", so an empty account
            ' number exits here as well, with mbIsDataLoaded already False.
            If lcclno = Nothing Then
                Exit Sub
            End If
            lcrowview = ""
            ' Stored for getclients, which leaves this account out of its duplicate search.
            ccomclno = lcclno
            lcnoofholders = lcnoofholder


            ' Mode 2 is used only as a probe. Whether it returns any rows decides mbmodifyrecord.
            ' If it returns Nothing, mbmodifyrecord keeps its earlier value.
            lcrowview = loclCMaster.getcdslholderdetails(DpNumber, 2, "", ccomclno, "'", 0, SqlCipherMode)

            tblcdslholderdetailsbyclno = Getdatatable(lcrowview, SqlCipherMode)
            If Not tblcdslholderdetailsbyclno Is Nothing Then
                If tblcdslholderdetailsbyclno.Rows.Count > 0 Then
                    mbmodifyrecord = True
                Else
                    mbmodifyrecord = False
                End If
            End If
            ' When saved rows exist, mode 4 fetches the details; otherwise mode 1 does. Both calls
            ' pass the holder count.
            If mbmodifyrecord = True Then
                lcrowview = ""
                tblcdslholderdetailsbyclno = Nothing
                lcrowview = loclCMaster.getcdslholderdetails(DpNumber, 4, "", lcclno, "", lcnoofholders, SqlCipherMode)
                tblcdslholderdetailsbyclno = Getdatatable(lcrowview, SqlCipherMode)

            Else
                lcrowview = ""
                tblcdslholderdetailsbyclno = Nothing
                lcrowview = loclCMaster.getcdslholderdetails(DpNumber, 1, "", lcclno, "", lcnoofholders, SqlCipherMode)
                tblcdslholderdetailsbyclno = Getdatatable(lcrowview, SqlCipherMode)
            End If

            If Not tblcdslholderdetailsbyclno Is Nothing Then

                If tblcdslholderdetailsbyclno.Rows.Count > 0 Then
                    ' Only the first row is read, and every text value is trimmed before it is
                    ' stored.
                    lcoriginalfhdp = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("dpid").ToString)
                    lcoriginalfhdpcmid = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("firstholderclientid").ToString)
                    lcoriginalfhdptype = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("firstholderclienttype").ToString)
                    ctxtclientcode.Text = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("uccclientcode").ToString)
                    ctxtactype.Text = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("actype").ToString)
                    ctxtfhname.Text = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("firstholdername").ToString)
                    ctxtshname.Text = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("secholdername").ToString)
                    ctxtthname.Text = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("thholdername").ToString)
                    lcoriginalfhclientcd = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("holderclientcode").ToString)
                    lcuccclientcategory = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("category").ToString)
                    lcinstitutionalclient = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("institutionalclient").ToString)
                    ' Assigned straight from the row without ToString or Trim, unlike the other
                    ' fields.
                    lnAccounttype = tblcdslholderdetailsbyclno.Rows(0).Item("noofholder")
                    lcfirmnumber = Trim(tblcdslholderdetailsbyclno.Rows(0).Item("franchisecode").ToString)
                Else
                    ' With an empty table, the fields and text boxes are blanked, so no earlier
                    ' account's holders carry into the queries that read them.
                    lcoriginalfhdp = ""
                    lcoriginalfhdpcmid = ""
                    lcoriginalfhdptype = ""
                    lcoriginalfhclientcd = ""
                    lcuccclientcategory = ""
                    lnAccounttype = 0
                    lcfirmnumber = ""
                    ctxtclientcode.Text = ""
                    ctxtactype.Text = ""
                    ctxtfhname.Text = ""
                    ctxtshname.Text = ""
                    ctxtthname.Text = ""
                End If

                ' These run whenever the lookup returned a table, even one with no rows, so they
                ' see the text boxes exactly as filled or cleared above.
                ShowGeneralinfo()
                ShowKRADetails()
                ShowFatcaDetails()
                ShowCorrespondenceDetail()
                ShowCDSLRecord()
                ShowcdslnomineeRecord()
                ShowcdslnmguardianRecord()
                ' Enabled together with ReadOnly leaves the boxes readable and selectable but
                ' stops the user from editing the loaded holder names.
                ctxtclientcode.Enabled = True
                ctxtclientcode.ReadOnly = True
                ctxtactype.Enabled = True
                ctxtactype.ReadOnly = True
                ctxtfhname.Enabled = True
                ctxtfhname.ReadOnly = True
                ctxtshname.Enabled = True
                ctxtshname.ReadOnly = True
                ctxtthname.Enabled = True
                ctxtthname.ReadOnly = True

                ' A record with no saved rows starts with blank reasons, dates and delete flags,
                ' and these controls are disabled. When saved rows exist, this method leaves those
                ' controls as they are.
                If mbmodifyrecord = False Then
                    ctxtreasonfstholder.Text = ""
                    ctxtreason2ndhoolder.Text = ""
                    ctxtreasonthholder.Text = ""
                    ddpdateoffstholder.Text = ""
                    ddpdateof2ndholder.Text = ""
                    ddpdateofthirdholder.Text = ""
                    chkdeletefhholder.CheckState = CheckState.Unchecked
                    chkdeleteshholder.CheckState = CheckState.Unchecked
                    chkdeletethholder.CheckState = CheckState.Unchecked

                    ctxtreasonfstholder.Enabled = False
                    ctxtreason2ndhoolder.Enabled = False
                    ctxtreasonthholder.Enabled = False
                    ddpdateoffstholder.Enabled = False
                    ddpdateof2ndholder.Enabled = False
                    ddpdateofthirdholder.Enabled = False
                    chkdeletefhholder.Enabled = False
                    chkdeleteshholder.Enabled = False
                    chkdeletethholder.Enabled = False

                Else

                End If
            End If

        Catch ex As Exception
            ' Unlike the two query functions, which pass Nothing, this call passes the form as the
            ' owner of the exception display.
            ShowException(ex, Me)
        End Try
    End Sub

End Class
