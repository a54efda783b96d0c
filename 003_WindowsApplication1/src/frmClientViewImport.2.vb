' Loads candidate rows from views over database links into a grid with a checkbox Select column,
' lets the user tick rows, and runs a package import procedure for them. The option combo picks
' the mode: "New" lists form codes, while "Modified" lists request numbers. A save click fills
' lcFilename, lcString and FirmNumber, and CallProcedure and the statistics query then read those
' fields, so the save handler must set them first. After a successful import, today's import log
' rows for this user and file are shown in a grouped statistics grid. Option Compare Text makes
' every string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmClientViewImport

    ''' <summary>
    ''' Holds the last loaded candidate rows and is replaced on each loadSQLViewData call.
    ''' </summary>
    Private lodatatable As New DataTable
    ''' <summary>
    ''' Selected keys joined by commas; cmdSave builds it and CallProcedure passes it as icFormCode.
    ''' </summary>
    Private lcString As String = ""
    ''' <summary>
    ''' Set once per save; the FTP transfer, the procedure's icFileName and the statistics filter
    ''' all use the same name.
    ''' </summary>
    Private lcFilename As String = String.Empty
    ''' <summary>
    ''' Set to 1 while Select All is checked and 0 otherwise; sent as inselectall.
    ''' </summary>
    Private lnselectall As Integer = 0
    ''' <summary>
    ''' In New mode cmdSave reloads this from the firm lookup; in Modified mode it keeps whatever
    ''' value was last assigned.
    ''' </summary>
    Private FirmNumber As String = String.Empty

    ''' <summary>
    ''' The query returns Select as the text '0', so the editor maps checked and unchecked to the
    ''' strings "1" and "0".
    ''' </summary>
    Private loRepositoryItemCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit


    ''' <summary>
    ''' Builds the query for the current mode and binds the result; str is an account type filter,
    ''' and 0 means no filter, e.g. str = 3 appends and "ACCOUNT TYPE" =3.
    ''' </summary>
    Private Function loadSQLViewData(Optional ByVal str As Integer = 0) As Object
        Try
            Dim strsql As String = ""

            If cmboption.Text.Trim = "New" Then

                ' Lists only holder 1 rows with status 'P' for the selected firm; any quote in the
                ' firm value is doubled before it goes into the SQL text.
                strsql = " select a.""FORM CODE"" ,b.""CLIENT NAME"" , '0' as ""Select""  from dbo.VW_LD_PRIMARYINFORMATION@CMKYCLINK  a , dbo.VW_LD_KYCINFORMATION@CMKYCLINK  b  where a.""FORM CODE"" = b.""FORM CODE"" and a.""HOLDER"" = b.""Holder"" and a.""HOLDER"" = 1 and ""STATUSFLAG"" = 'P'   and  a.""FIRMNUMBER"" = '" & Convert.ToString(leFirmNumber.EditValue).Replace("'", "''") & "' "
                If Not str = 0 Then
                    strsql = strsql & " and ""ACCOUNT TYPE"" =" & str & " "
                End If

            Else
                ' With Transmit checked, unverified requests in status M or X are listed;
                ' otherwise those in P or R.
                If chkTransmit.Checked Then
                    strsql = " select a.""REQUEST_NO"" ,a.""CTERMINALID"" as ""Terminal ID"", '0' as ""Select""  from dbo.VW_MOD_PRIMARYINFO@EMODIFYLNK  a  where  a.""CSTATUS"" in ('M','X') and  a.""CVERIFYFLAG"" = 'N'  "
                Else
                    strsql = " select a.""REQUEST_NO"" ,a.""CTERMINALID"" as ""Terminal ID"", '0' as ""Select""  from dbo.VW_MOD_PRIMARYINFO@EMODIFYLNK  a  where  a.""CSTATUS"" in ('P','R') and  a.""CVERIFYFLAG"" = 'N' "
                End If
            End If

            lodatatable = GetDataTable(strsql)

            ' The two modes return different columns, so the grid is cleared before it is bound to
            ' the new table.
            grconClientViewImport.DataSource = Nothing
            grconClientViewImport.DataSource = lodatatable
            ' The check editor is attached only when rows came back; both query shapes include a
            ' Select column.
            If lodatatable.Rows.Count > 0 Then

                loRepositoryItemCheckEdit.ValueChecked = "1"
                loRepositoryItemCheckEdit.ValueUnchecked = "0"

                grvwClientViewImport.Columns("Select").ColumnEdit = loRepositoryItemCheckEdit

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Function


    ''' <summary>
    ''' Reads the default firm from tblparameter, keeping it only if it matches a firm code. max
    ''' always yields one row, so the value can be null and goes through CheckForNull.
    ''' </summary>
    Private Sub GetCurrentFirm()


        Try
            Dim lcQuery = "select  nvl(max(cdefaultfirm),null)   from tblparameter  inner join tblfirmcreation@cmldlink on tblparameter.cdefaultfirm = " & _
                                        "                                        tblfirmcreation.cuserfirmcode "

            Dim strDataTable As DataTable = GetDataTable(lcQuery)
            If strDataTable.Rows.Count > 0 Then
                FirmNumber = CheckForNull(Of String)(strDataTable.Rows(0)(0))
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Pins the form to the top-left corner, fills the account types and selects the first option;
    ''' the grid stays empty until Refresh is clicked.
    ''' </summary>
    Private Sub frmClientViewImport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0

        Try

            FillComboBox()

            cmboption.SelectedIndex = 0


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click


        Try
            ' A nonzero account type filters the New query; otherwise all account types are
            ' loaded.
            If leAcctType.EditValue <> 0 Then

                loadSQLViewData(leAcctType.EditValue)

            Else
                loadSQLViewData()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Both branches are identical except for coption, CLIMP for New and REKYC for Modified.
    ''' Rejected rows get cinfo with each "~" turned into a line break, and successful rows get an
    ''' empty Info. The aliases are unquoted, so Oracle returns them in upper case, which is why the
    ''' grid refers to "TRANDATE". "1 = 1" lets callers append "and" clauses.
    ''' </summary>
    Private Function GetStatsQuery() As String

        If cmboption.Text.Trim = "New" Then
            Return " select ntransactionid as TransactionId, " & _
                  "       cclientcode as ClientCode, " & _
                  "       cfirmnumber as FirmNumber, " & _
                  "       nholder as Holder, " & _
                  "       cuser as UserName, " & _
                  "       trunc(ddate) as TranDate, " & _
                  "       decode(cimportstatus,'S','Success','Rejected') as Status, " & _
                  "       cfilename as FileName, " & _
                  "      case " & _
                  "          when cimportstatus = 'S' then to_clob('') " & _
                  "          else (select replace(cinfo,'~',chr(10)) from dual) " & _
                  "        end  as Info " & _
                  "       from tblimportlog " & _
                   " where  1 = 1 and coption='CLIMP' "
        Else
            Return " select ntransactionid as TransactionId, " & _
                  "       cclientcode as ClientCode, " & _
                  "       cfirmnumber as FirmNumber, " & _
                  "       nholder as Holder, " & _
                  "       cuser as UserName, " & _
                  "       trunc(ddate) as TranDate, " & _
                  "       decode(cimportstatus,'S','Success','Rejected') as Status, " & _
                  "       cfilename as FileName, " & _
                  "      case " & _
                  "          when cimportstatus = 'S' then to_clob('') " & _
                  "          else (select replace(cinfo,'~',chr(10)) from dual) " & _
                  "        end  as Info " & _
                  "       from tblimportlog " & _
                   " where  1 = 1 and coption='REKYC' "
        End If

    End Function

    ''' <summary>
    ''' Keeps only rows from the highest transaction id logged today for the current user and file
    ''' name. The outer filter repeats the user, file and date checks. New mode also requires
    ''' cmessage_type = 'Informational'. On an exception dtData keeps the value the caller passed
    ''' in.
    ''' </summary>
    Private Sub GetStatsData(ByRef dtData As DataTable)

        Try
            Dim strSql As String = ""
            If cmboption.Text.Trim = "New" Then
                strSql = GetStatsQuery()
                strSql = strSql & _
                       "      and ntransactionid = " & _
                       "       (select max(ntransactionid) " & _
                       "          from tblimportlog where coption='CLIMP' and cuser = '" & Replace(gcUserId, "'", "''") & "' and " & _
                       "                              cfilename = '" & lcFilename & "' and " & _
                       "                              trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy'))   and coption='CLIMP' and cmessage_type = 'Informational' " & _
                       "  and cuser = '" & Replace(gcUserId, "'", "''") & "'   and cfilename ='" & lcFilename & "'" & _
                       "   and trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy') " & _
                       " order by ntransactionid,nholder "
            Else
                strSql = GetStatsQuery()
                strSql = strSql & _
                          "      and ntransactionid = " & _
                          "       (select max(ntransactionid) " & _
                          "          from tblimportlog where coption='REKYC' and cuser = '" & Replace(gcUserId, "'", "''") & "' and " & _
                          "                              cfilename = '" & lcFilename & "' and " & _
                          "                              trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy'))   and coption='REKYC' " & _
                          "  and cuser = '" & Replace(gcUserId, "'", "''") & "'   and cfilename ='" & lcFilename & "'" & _
                          "   and trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy') " & _
                          " order by ntransactionid,nholder "

            End If
            dtData = GetDataTable(strSql)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Groups rows by date, then file, then transaction, matching the upper-case column names the
    ''' statistics query returns.
    ''' </summary>
    Private Sub LoadStatsGrid(ByRef dtData As DataTable)

        grconImportStats.DataSource = dtData
        grVwImportStats.Columns("TRANDATE").GroupIndex = 0
        grVwImportStats.Columns("FILENAME").GroupIndex = 1
        grVwImportStats.Columns("TRANSACTIONID").GroupIndex = 2

        ' In Modified mode the client code column is captioned Request ID.
        If cmboption.Text.Trim = "Modified" Then
            grVwImportStats.Columns("CLIENTCODE").Caption = "Request ID"
        End If

        ' Expands every group so the rows are visible without clicking.
        grVwImportStats.ExpandAllGroups()

        grVwImportStats.Columns("CLIENTCODE").BestFit()

    End Sub

    ''' <summary>
    ''' Fetches the statistics into a local table, binds it, then disposes of it.
    ''' </summary>
    Private Sub LoadStatsData()

        Try
            Dim dtData As DataTable = Nothing
            GetStatsData(dtData)
            LoadStatsGrid(dtData)
            If dtData IsNot Nothing Then
                dtData.Dispose()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Only New mode writes a file, but both modes share the same name, which carries a
    ''' twelve-digit timestamp accurate to the second.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click


        lcFilename = "clientViewImport" & Now.ToString("ddMMyyHHmmss") & ".csv"

        If cmboption.Text.Trim = "New" Then

            ' The writer opens before validation, so each early exit closes it and deletes the
            ' empty file.
            Dim ObjWriter As New System.IO.StreamWriter(gcLocalOutPutFolder & "\" & lcFilename, False, System.Text.Encoding.Default)
            lcString = ""

            FirmNumber = Convert.ToString(leFirmNumber.EditValue).Trim

            If FirmNumber = "" Then

                XtraMessageBox.Show("Select Firm Type...", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                ObjWriter.Close()
                System.IO.File.Delete(gcLocalOutPutFolder & "\" & lcFilename)
                Exit Sub

            End If

            ' Selected form codes are quoted and joined, e.g. A1 and B2 give "'A1','B2',", and the
            ' trailing comma is removed below.
            For lnrow = 0 To grvwClientViewImport.RowCount - 1
                If grvwClientViewImport.GetRowCellValue(lnrow, "Select") = "1" Then
                    lcString = lcString & "'" & grvwClientViewImport.GetRowCellValue(lnrow, "FORM CODE") & "',"
                End If
            Next
            If lcString = "" Then
                XtraMessageBox.Show("Select client for import....", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                ObjWriter.Close()
                System.IO.File.Delete(gcLocalOutPutFolder & "\" & lcFilename)
                Exit Sub
            End If
            lcString = lcString.Substring(0, lcString.Length - 1)

            ObjWriter.WriteLine(lcString)
            ' A second line of four commas follows the key line in the file.
            ObjWriter.WriteLine(",,,,")
            ObjWriter.Close()
            ' If the transfer fails, the save stops before the import confirmation appears.
            If Not Ftptransfer(gcLocalOutPutFolder, "\" & lcFilename) Then
                Exit Sub
            End If
        Else
            ' Modified mode writes no file; request numbers are trimmed and joined unquoted, e.g.
            ' "101,102".
            lcString = ""
            For lnrow = 0 To grvwClientViewImport.RowCount - 1
                If grvwClientViewImport.GetRowCellValue(lnrow, "Select") = "1" Then
                    lcString = lcString & grvwClientViewImport.GetRowCellValue(lnrow, "REQUEST_NO").ToString.Trim & ","
                End If
            Next
            If lcString = "" Then
                XtraMessageBox.Show("Select client for import....", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            lcString = lcString.Substring(0, lcString.Length - 1)
        End If

        ' Only Yes runs the import; No and Cancel both leave without doing anything.
        Dim lcResult As String = XtraMessageBox.Show("Do You Want To Import", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)

        If lcResult = vbYes Then
            WaitForm.Instance("Importing...", Me) = True
            Try

                Dim lcReturnMsg As String = String.Empty

                ' CallProcedure has already shown its own message on failure, so only the wait
                ' form is closed here.
                If Not CallProcedure(lcReturnMsg) Then
                    WaitForm.Instance("Loading...") = False
                    Exit Sub
                End If
                ' Statistics load while the wait form is still up; the procedure's message is
                ' shown afterwards.
                LoadStatsData()
                WaitForm.Instance("Loading...") = False
                ZensatroShowMessage(lcReturnMsg, , , MessageBoxIcon.Information, Me)

            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Calls the mode's readxml procedure and checks its result, running sp_updateSqlData as a
    ''' second step when needed. It returns True only when both steps report "99", and fills
    ''' lcReturnMsg either way. Each entry joins a name, two flags and a value with ¥; oresult
    ''' carries O where the inputs carry I.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean

        Try

            Dim lcProcDb As String
            Dim fields As ArrayList
            Dim strParam() As String

            fields = New ArrayList
            With fields
                .Add("oresult¥O¥C¥")
                .Add("icFileName¥I¥C¥" & lcFilename)
                .Add("icFileDirectory¥I¥C¥DOCUMENT")
                .Add("icFirmnumber¥I¥C¥" & FirmNumber)
                .Add("inselectall¥I¥C¥" & lnselectall)
                .Add("icFormCode¥I¥C¥" & lcString)
                .Add("icUserId¥I¥C¥" & gcUserId)
            End With

            lcProcDb = ""

            If cmboption.Text.Trim = "New" Then
                lcProcDb = LD_ExecProcedure("zensatro.pk_clientviewimport.readxml", fields, gcUserId, gcUserPass, gcDataString(0), 1)
            Else
                ' Modified mode adds a response file name, the Transmit flag as Y or N, and a
                ' fixed N scheduler flag.
                fields.Add("ICREPONSEFILENAME¥I¥C¥Response.txt")
                fields.Add("ICTRANSMITFLAG¥I¥C¥" & IIf(chkTransmit.Checked, "Y", "N"))
                fields.Add("ICSHEDULARFLAG¥I¥C¥N")
                lcProcDb = LD_ExecProcedure("zensatro.PK_CLIENTMODIFYVIEWIMPORT.readxml", fields, gcUserId, gcUserPass, gcDataString(0), 1)
            End If

            strParam = Nothing

            ' The second step runs when readxml's result starts with "99" or contains "fetch out
            ' of sequence" after its first character. A result shorter than two characters throws
            ' here and ends in the Catch.
            If lcProcDb.Substring(0, 2) = "99" Or lcProcDb.IndexOf("fetch out of sequence") > 0 Then
                Dim fields1 As ArrayList

                fields1 = New ArrayList
                With fields1
                    .Add("oresult¥O¥C¥")
                    .Add("icFormCode¥I¥C¥" & lcString)
                    .Add("inselectall¥I¥C¥" & lnselectall)
                End With

                Dim lcString1 As String = ""

                If cmboption.Text.Trim = "New" Then
                    lcString1 = LD_ExecProcedure("zensatro.pk_clientviewimport.sp_updateSqlData", fields1, gcUserId, gcUserPass, gcDataString(0), 1)
                Else
                    ' As with readxml, Modified mode also sends the Transmit and scheduler flags.
                    fields1.Add("ICTRANSMITFLAG¥I¥C¥" & IIf(chkTransmit.Checked, "Y", "N"))
                    fields1.Add("ICSHEDULARFLAG¥I¥C¥N")
                    lcString1 = LD_ExecProcedure("zensatro.PK_CLIENTMODIFYVIEWIMPORT.sp_updateSqlData", fields1, gcUserId, gcUserPass, gcDataString(0), 1)
                End If

                strParam = Split(lcString1, "~")

                ' This second result is split on "~". A leading "99" takes the text after the
                ' first "~" as the message and reloads the client grid. Anything else is shown as
                ' is, and False is returned.
                If lcString1.Substring(0, 2) = "99" Then
                    lcReturnMsg = strParam(1).Trim
                    ' Reloads the candidate list with the current account type so imported rows
                    ' are refreshed.
                    loadSQLViewData(leAcctType.EditValue)
                Else
                    lcReturnMsg = lcString1
                    ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                    Return False
                End If
            Else
                ' Any other first-step result is shown as it is, and the import is treated as
                ' failed.
                lcReturnMsg = lcProcDb
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

            Return True

        Catch ex As Exception
            ' After an exception the function ends without a Return and so yields False.
            CatchOperations(ex, Me)
        End Try

    End Function


    ''' <summary>
    ''' Sets or clears Select on every row the grid view currently holds and records the choice in
    ''' lnselectall for the procedure call.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Try

            If chkSelectAll.Checked = True Then

                lnselectall = 1
                For lnrow = 0 To grvwClientViewImport.RowCount - 1
                    grvwClientViewImport.SetRowCellValue(lnrow, "Select", 1)
                Next

            Else

                lnselectall = 0
                For lnrow = 0 To grvwClientViewImport.RowCount - 1
                    grvwClientViewImport.SetRowCellValue(lnrow, "Select", 0)
                Next

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables the menu entry on frmMenu before closing, and only after the user confirms.
    ''' </summary>
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click

        Try

            Dim lcResult As String = XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo)

            If lcResult = vbYes Then
                frmMenu.mnuClientImportView.Enabled = True
                Me.Close()
            Else
                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Moves focus to the Refresh button whenever the account type lookup's tab index changes.
    ''' </summary>
    Private Sub leAcctType_TabIndexChanged(sender As Object, e As System.EventArgs) Handles leAcctType.TabIndexChanged
        cmdRefresh.Focus()
    End Sub


    ''' <summary>
    ''' Fills the firm lookup once, the first time its handle is created with no data source. When
    ''' gCompanyinfo(16) equals "0014", the display text joins the trimmed name and code with "-".
    ''' The firm code is the value that cmdSave reads, and its column is hidden.
    ''' </summary>
    Private Sub leFirmNumber_HandleCreated(sender As Object, e As EventArgs) Handles leFirmNumber.HandleCreated


        Dim lcSql As String = ""
        Dim lcExError As String = ""


        Try
            With leFirmNumber
                If .Properties.DataSource Is Nothing Then
                    If gCompanyinfo(16) = "0014" Then
                        lcSql = "Select  trim(ldbo.tblfirmcreation.CFIRMNAME)||'-'||trim(ldbo.tblfirmcreation.CUSERFIRMCODE) as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" " & _
                            "from ldbo.tblfirmcreation@cmldlink "
                        lcSql += "order by ldbo.tblfirmcreation.CFIRMNAME "
                    Else
                        lcSql = "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" " & _
                           "from ldbo.tblfirmcreation@cmldlink "
                        lcSql += "order by ldbo.tblfirmcreation.CFIRMNAME "
                    End If
                    ' The lookup binds to the table's DefaultView, with firm names sorted by the
                    ' query.
                    .Properties.DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcExError).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                    .Properties.DisplayMember = "CFIRMNAME"
                    .Properties.ValueMember = "CFIRMNUMBER"
                    .Properties.Columns("CFIRMNUMBER").Visible = False
                End If
            End With

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Loads account types ordered by their number into leAcctType, whose value filters the New
    ''' query on Refresh.
    ''' </summary>
    Private Sub FillComboBox()
        Try

            Dim lcSql As String
            Dim lctable As String
            Dim lcexError As String

            With leAcctType

                lcSql = " "
                lcSql = lcSql & " Select tblAccounttype.cAccountDesc as CACCOUNTDESC, tblAccounttype.nAccounttype as nAccounttype "
                lcSql = lcSql & " from tblAccounttype tblAccounttype Order by tblAccounttype.nAccounttype "

                lctable = LD_FillLookUpCombo(leAcctType, lcSql, gcUserId, gcUserPass, gcDataString(0))

            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The Modified query uses neither firm nor account type, so both lookups are disabled in that
    ''' mode and re-enabled otherwise.
    ''' </summary>
    Private Sub cmboption_Validated(sender As Object, e As EventArgs) Handles cmboption.Validated

        If cmboption.Text.Trim = "Modified" Then

            leFirmNumber.Enabled = False
            leAcctType.Enabled = False

        Else
            leFirmNumber.Enabled = True
            leAcctType.Enabled = True

        End If

    End Sub

End Class
