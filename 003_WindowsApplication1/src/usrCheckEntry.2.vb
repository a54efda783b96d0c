' Builds and drives an editable grid of cheque entries for a client being modified, with fixed
' rows for stamp duty, proxy stamp duty, margin trading and, when the scheme box on
' frmClmastModification is checked, margin cheque details. SetStockHoldetails binds a one-row
' template table, calls SetRepoGridLookupEdit three times to fill the bank name, account number
' and series lookups, then adds rows and seeds their defaults. Afterwards three grid events take
' over: FocusedRowChanged locks or unlocks columns from flags on frmClmastModification,
' ShowingEditor cancels editing or fills the amount, and FocusedColumnChanged derives codes or
' validates the amount once a column is left. With Option Compare Text, every string comparison
' below, including the Select Case on descriptions, ignores case.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Public Class usrCheckEntry

    ''' <summary>
    ''' Runs the single-value queries in getDepositBankCode and getBankCode and hands back whatever
    ''' GetRecord returns.
    ''' </summary>
    Private movalidate As New clsValidate
    ''' <summary>
    ''' The three lookup editors are filled by SetRepoGridLookupEdit and attached to grid columns
    ''' both there and again in SetStockHoldetails, so both methods work on the same instances.
    ''' </summary>
    Private repoleldsslbankname As New RepositoryItemGridLookUpEdit
    Private repoleldsslbankacnumber As New RepositoryItemGridLookUpEdit
    Private repoleldsslcbseries As New RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' Fills one lookup editor, chosen by Repositoryname, from the database and attaches it to its
    ''' column; any other name does nothing. The firm code is quoted with its single quotes doubled,
    ''' while the client number is concatenated as a plain number. When the query returns no rows or
    ''' no table, the editor keeps its earlier settings and is not attached here. Errors go to
    ''' CatchOperations, so a caller cannot tell a failed fill from an empty one.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lncomclno As Int32)
        Dim lcSQL As String = ""
        Dim lcerrstring As String = ""
        Dim lcresult As String = ""
        Dim dt As DataTable = Nothing
        Dim lnnum As Int32 = 0
        Try
            Select Case Repositoryname
                Case "repoleldsslbankname"
                    dt = Nothing
                    lcSQL = ""
                    ' The bank name and account number cases run the same query; they differ only
                    ' in which column is shown and stored.
                    lcSQL += " select trim(CBANKCODE) as ""CBANKCODE"" , trim(CBANKNAME) as ""CBANKNAME"" , CBANKACCOUNTNUMBER "
                    lcSQL += " from tblldclbankdetails "
                    lcSQL += " where ncommonclientnumber = " & lncomclno
                    lcSQL += " And cfirmnumber = '" & Replace(lcfirmcode, "'", "''") & "'"
                    ' This first run only tests for rows; the same SQL runs again through
                    ' GetDataTable to supply the rows the lookup actually shows.
                    dt = LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstring)

                    If dt Is Nothing = False Then
                        If dt.Rows.Count > 0 Then
                            With repoleldsslbankname
                                .DataSource = GetDataTable(lcSQL)
                                .DisplayMember = "CBANKNAME"
                                ' The display and value members are the same column, so the cell
                                ' stores the bank name itself; the matching bank code is looked up
                                ' later by getBankCode.
                                .ValueMember = "CBANKNAME"
                                .ShowPopupShadow = False
                                ' HideTextEditor lets the user choose only from the popup list, so
                                ' a cell can hold only a value from the list or the seeded blank.
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwsslcheckentry.Columns("CBANKNAME").ColumnEdit = repoleldsslbankname
                        End If
                    End If

                Case "repoleldsslbankacnumber"
                    dt = Nothing
                    lcSQL = ""
                    lcSQL += " select trim(CBANKCODE) as ""CBANKCODE"" , trim(CBANKNAME) as ""CBANKNAME"" , CBANKACCOUNTNUMBER "
                    lcSQL += " from tblldclbankdetails "
                    lcSQL += " where ncommonclientnumber = " & lncomclno
                    lcSQL += " And cfirmnumber = '" & Replace(lcfirmcode, "'", "''") & "'"
                    dt = LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstring)

                    If dt Is Nothing = False Then
                        If dt.Rows.Count > 0 Then
                            With repoleldsslbankacnumber
                                .DataSource = GetDataTable(lcSQL)
                                .DisplayMember = "CBANKACCOUNTNUMBER"
                                .ValueMember = "CBANKACCOUNTNUMBER"
                                .ShowPopupShadow = False
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwsslcheckentry.Columns("CBANKACCOUNTNUMBER").ColumnEdit = repoleldsslbankacnumber
                        End If
                    End If


                Case "repoleldsslcbseries"
                    dt = Nothing
                    lcSQL = ""
                    ' Series and other names ending in @cmldlink are read through an Oracle
                    ' database link; only series tagged 'RE' are listed.
                    lcSQL += " Select Series.Seriescode   as CBSERIESCODE,Series.Bankcode  as CDEPOSITBANKCODE From Series@cmldlink Series "
                    lcSQL += "  Where Series.Firmnumber = '" & Replace(lcfirmcode, "'", "''") & "' "
                    lcSQL += " and Series.SeriesTag='RE' "
                    lcSQL += " And Series.BRCODE IN   (select tblcommonbrmast.cldbranchcode "
                    lcSQL += "       from tblcommonbrmast,tblccmiesubbranch"
                    ' A branch login limits the series to branches whose sub-branch operator
                    ' equals the current user id. Other logins see every branch with callowdplogin
                    ' = 'Y'. Both branches close the IN subquery's parenthesis.
                    If gLoginType = LoginType.Branch Then
                        lcSQL += "  where upper(trim(tblccmiesubbranch.coperator)) = '" & Replace(gcUserId.Trim, "'", "''") & "'"
                        lcSQL += "  and upper(trim(tblcommonbrmast.ccommonbranchcode)) = upper(trim(tblccmiesubbranch.cbranchcode))  "
                        lcSQL += "   and tblccmiesubbranch.callowdplogin = 'Y') "
                    Else
                        lcSQL += "  where upper(trim(tblcommonbrmast.ccommonbranchcode)) = upper(trim(tblccmiesubbranch.cbranchcode))  "
                        lcSQL += "   and tblccmiesubbranch.callowdplogin = 'Y') "
                    End If

                    dt = LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstring)

                    If dt Is Nothing = False Then
                        If dt.Rows.Count > 0 Then
                            With repoleldsslcbseries
                                .DataSource = GetDataTable(lcSQL)
                                .DisplayMember = "CBSERIESCODE"
                                .ValueMember = "CBSERIESCODE"
                                .ShowPopupShadow = False
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwsslcheckentry.Columns("CBSERIESCODE").ColumnEdit = repoleldsslcbseries
                        End If
                    End If

            End Select
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the deposit bank code for one series code, using the same firm, tag and branch
    ''' filters as the series lookup so a chosen series always meets the same conditions here.
    ''' </summary>
    Private Function getDepositBankCode(ByVal cbseriescode As String) As String
        Dim lcSQL As String = ""
        Dim lcresult As String = ""
        lcSQL = ""
        lcSQL += " Select Series.Bankcode  as CDEPOSITBANKCODE From Series@cmldlink Series "
        lcSQL += "  Where Series.Firmnumber = '" & Replace(frmClmastModification.CurrentFirmNumber, "'", "''") & "' "
        lcSQL += " and Series.SeriesTag='RE' "
        lcSQL += " And Series.BRCODE IN   (select tblcommonbrmast.cldbranchcode "
        lcSQL += "       from tblcommonbrmast,tblccmiesubbranch"
        If gLoginType = LoginType.Branch Then
            lcSQL += "  where upper(trim(tblccmiesubbranch.coperator)) = '" & Replace(gcUserId.Trim, "'", "''") & "'"
            lcSQL += "  and upper(trim(tblcommonbrmast.ccommonbranchcode)) = upper(trim(tblccmiesubbranch.cbranchcode))  "
            lcSQL += "   and tblccmiesubbranch.callowdplogin = 'Y') "
        Else
            lcSQL += "  where upper(trim(tblcommonbrmast.ccommonbranchcode)) = upper(trim(tblccmiesubbranch.cbranchcode))  "
            lcSQL += "   and tblccmiesubbranch.callowdplogin = 'Y') "
        End If
        ' Narrows the filtered set to the series just chosen in the grid.
        lcSQL += "  and  Series.Seriescode = '" & Replace(cbseriescode, "'", "''") & "' "
        lcresult = movalidate.GetRecord(lcSQL)

        Return lcresult
    End Function
    ''' <summary>
    ''' Finds the bank code whose trimmed FIBSACCT equals the chosen bank name, within the current
    ''' firm; if several match, the ORDER BY decides the order GetRecord sees.
    ''' </summary>
    Private Function getBankCode(ByVal lcbankname As String) As String
        Dim lcSQL As String = ""
        Dim lcresult As String = ""
        lcSQL = ""
        lcSQL = ""
        lcSQL += "Select  LDBO.BANKACCTS.OOWNCODE AS ""CBANKCODE""  "
        lcSQL += "FROM LDBO.BANKACCTS@CMLDLINK WHERE LDBO.BANKACCTS.FIRMNUMBER ='" & Replace(frmClmastModification.CurrentFirmNumber, "'", "''") & "' "
        lcSQL += "and trim(LDBO.BANKACCTS.FIBSACCT) = trim('" & Replace(lcbankname, "'", "''") & "') "
        lcSQL += "order by LDBO.BANKACCTS.FIBSACCT"
        lcresult = movalidate.GetRecord(lcSQL)

        Return lcresult
    End Function

    ''' <summary>
    ''' Sets up the grid only when the company setting at index 16 equals "0035"; otherwise the grid
    ''' is left untouched. The query against dual yields one template row whose column names and
    ''' blank values fix the grid's columns, including CBSERIESCODE and CDEPOSITBANKCODE that the
    ''' lookups and events rely on.
    ''' </summary>
    Public Sub SetStockHoldetails()

        Dim lcerrstring As String = ""
        Dim lcSQL As String = ""
        Dim lnnum As Int32 = 2
        Try

            If gCompanyinfo(16) = "0035" Then
                lcSQL = ""
                lcSQL += "Select ' ' as NTRANSACTIONNO , ' ' as ""CDESCRIPTION"" , 0 as ""NAMOUNT"",'0' as ""CCHEQUENUMBER"" , "
                lcSQL += " '' as ""DCHEQUEDATE"",' ' as ""CBANKMICRCODE"",'' as ""CBANKNAME"" ,'' as ""CBANKCODE"" ,' ' AS ""CBANKACCOUNTNUMBER"" ,' ' as CBSERIESCODE , ' ' as CDEPOSITBANKCODE ,'N' as ""CCHECKBOUNCE""  "
                lcSQL += "from dual "
                Dim dtclentry As DataTable = LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstring)

                If gCompanyinfo(16) = "0035" Then
                    ' The lookups are filled before the grid is bound, with the firm and client
                    ' currently selected on frmClmastModification.
                    SetRepoGridLookupEdit("repoleldsslbankname", frmClmastModification.CurrentFirmNumber, frmClmastModification.CurrentCommonClientNumber)
                    SetRepoGridLookupEdit("repoleldsslbankacnumber", frmClmastModification.CurrentFirmNumber, frmClmastModification.CurrentCommonClientNumber)
                    SetRepoGridLookupEdit("repoleldsslcbseries", frmClmastModification.CurrentFirmNumber, frmClmastModification.CurrentCommonClientNumber)

                    grconsslcheckentry.DataSource = dtclentry.DefaultView
                    grvwsslcheckentry.OptionsBehavior.Editable = True

                    With grvwsslcheckentry
                        .Columns("CBANKNAME").ColumnEdit = repoleldsslbankname
                        .Columns("CBANKACCOUNTNUMBER").ColumnEdit = repoleldsslbankacnumber
                        .Columns("CBSERIESCODE").ColumnEdit = repoleldsslcbseries
                    End With

                    ' lnnum is the last row handle used: 3 when the margin cheque row is needed,
                    ' else 2. The loop below calls AddNewRow lnnum + 1 times, four or three.
                    If frmClmastModification.chkSchemecode.Checked Then
                        lnnum = 3
                    Else
                        lnnum = 2
                    End If
                    For i = 0 To lnnum
                        grvwsslcheckentry.AddNewRow()
                    Next
                End If

                ' The descriptions written here are the keys that ShowingEditor, FocusedRowChanged
                ' and FocusedColumnChanged match on, so renaming one means changing those
                ' comparisons too.
                grvwsslcheckentry.SetRowCellValue(0, "CDESCRIPTION", "Stamp Duty")
                grvwsslcheckentry.SetRowCellValue(1, "CDESCRIPTION", "Proxy Stamp Duty")
                grvwsslcheckentry.SetRowCellValue(2, "CDESCRIPTION", "Margin Trading")

                If frmClmastModification.chkSchemecode.Checked Then
                    grvwsslcheckentry.SetRowCellValue(3, "CDESCRIPTION", "Margin Cheque Details")
                End If

                ' Resets each row to the same blank values as the template: amount 0, cheque
                ' number "0", single spaces for the text fields, and bounce flag "N".
                For i = 0 To lnnum
                    grvwsslcheckentry.SetRowCellValue(i, "NAMOUNT", 0)
                    grvwsslcheckentry.SetRowCellValue(i, "CCHEQUENUMBER", "0")
                    grvwsslcheckentry.SetRowCellValue(i, "CBANKMICRCODE", " ")
                    grvwsslcheckentry.SetRowCellValue(i, "CBANKNAME", " ")
                    grvwsslcheckentry.SetRowCellValue(i, "CBANKCODE", " ")
                    grvwsslcheckentry.SetRowCellValue(i, "CBANKACCOUNTNUMBER", " ")
                    grvwsslcheckentry.SetRowCellValue(i, "CBSERIESCODE", " ")
                    grvwsslcheckentry.SetRowCellValue(i, "CDEPOSITBANKCODE", " ")
                    grvwsslcheckentry.SetRowCellValue(i, "CCHECKBOUNCE", "N")
                Next
                grvwsslcheckentry.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Fires after focus leaves a column, so e.PrevFocusedColumn is the column just edited; this is
    ''' where values derived from an edit are filled in.
    ''' </summary>
    Private Sub grvwsslcheckentry_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwsslcheckentry.FocusedColumnChanged
        Dim lnRowClick As Integer = grvwsslcheckentry.FocusedRowHandle
        Dim lcseriescode As String
        Try

            If lnRowClick < 0 Then
                Exit Sub
            End If

            ' Only the margin cheque row checks its amount, and only while the scheme box is
            ' checked. The text goes through Val and then CInt, so "1500.6" is checked as 1501.
            If e.PrevFocusedColumn.FieldName = "NAMOUNT" Then
                If frmClmastModification.chkSchemecode.Checked = True And grvwsslcheckentry.GetRowCellValue(lnRowClick, "CDESCRIPTION") = "Margin Cheque Details" Then
                    If frmClmastModification.checkstockmarginmoneymod(frmClmastModification.lousrOtherDetails.ctxtSchemeCode.Text.Trim, frmClmastModification.CurrentFirmNumber, CInt(Val(grvwsslcheckentry.GetRowCellValue(lnRowClick, "NAMOUNT")))) = False Then
                        ' A rejected amount is reset to 0 and focus goes back to the amount
                        ' column, so the user must enter a new value there.
                        grvwsslcheckentry.SetRowCellValue(lnRowClick, "NAMOUNT", 0)
                        grvwsslcheckentry.GetFocusedRow()
                        grvwsslcheckentry.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "CBSERIESCODE" Then
                lcseriescode = ""
                ' A series cell seeded with " " is passed through as is, so the deposit bank code
                ' gets whatever the lookup returns for that value.
                lcseriescode = grvwsslcheckentry.GetRowCellValue(lnRowClick, "CBSERIESCODE").ToString
                grvwsslcheckentry.SetRowCellValue(lnRowClick, "CDEPOSITBANKCODE", getDepositBankCode(lcseriescode))

            ElseIf e.PrevFocusedColumn.FieldName = "CBANKNAME" Then
                ' Keeps CBANKCODE in step with the bank name the user just picked.
                grvwsslcheckentry.SetRowCellValue(lnRowClick, "CBANKCODE", getBankCode(grvwsslcheckentry.GetRowCellValue(lnRowClick, "CBANKNAME").ToString))

            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before an editor opens in any cell. It first reads the highest franking charge
    ''' configured for the state of the current branch and firm, a single value used as the default
    ''' amount for the three stamp-duty-style rows.
    ''' </summary>
    Private Sub grvwsslcheckentry_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwsslcheckentry.ShowingEditor
        Dim lcerrstring As String = ""
        Dim lcSQL As String = ""
        Dim lnRowClick As Integer = grvwsslcheckentry.FocusedRowHandle
        Dim dtclentry As DataTable = Nothing
        Dim lcHoldTransaction As Boolean
        Dim lcdesc As String
        Try

            If lnRowClick < 0 Then
                Exit Sub
            End If
            lcHoldTransaction = True
            ' ToString turns a DBNull description into "", which matches no case below, so such
            ' rows are left alone.
            lcdesc = grvwsslcheckentry.GetRowCellValue(lnRowClick, "CDESCRIPTION").ToString.Trim
            lcSQL = ""
            lcSQL += " select MAX(NFRANKINGCHARGES) AS STAMPDUTYCHARGES from  Tblstatestampduty@cmldlink "
            lcSQL += " where cstate = ( SELECT CSTATE FROM LDBO.BRANCHHO@CMLDLINK "
            lcSQL += " WHERE BRANCHCODE ='" & Replace(frmClmastModification.CurrentBranchCode, "'", "''") & "' and FIRMNUMBER = '" & Replace(frmClmastModification.CurrentFirmNumber, "'", "''") & "' ) "
            lcSQL += " and CFIRMNUMBER = '" & Replace(frmClmastModification.CurrentFirmNumber, "'", "''") & "' "

            dtclentry = LD_DataTable(lcSQL, gcUserId, gcUserPass, gcDataString(0), lcerrstring)

            ' For each row, editing is blocked when the matching record already exists on the form
            ' and its check-entry flag is "N". Otherwise, if the related checkbox is ticked, the
            ' amount is overwritten with the charge on every open, so a manually typed amount does
            ' not survive.
            Select Case lcdesc
                Case "Stamp Duty"
                    If frmClmastModification.poaExist = True And frmClmastModification.poachkentry = "N" Then
                        e.Cancel = True
                    Else
                        If frmClmastModification.chkDpDetails.Checked Then
                            ' An aggregate MAX query returns one row even when nothing matches, so
                            ' Rows(0) exists; its value is then DBNull, which ToString turns into
                            ' "".
                            grvwsslcheckentry.SetRowCellValue(lnRowClick, "NAMOUNT", dtclentry.Rows(0).Item("STAMPDUTYCHARGES").ToString.Trim)
                        End If
                    End If
                Case "Proxy Stamp Duty"
                    If frmClmastModification.proxyExist = True And frmClmastModification.proxychkentry = "N" Then
                        e.Cancel = True
                    Else
                        If frmClmastModification.chkProxyDetails.Checked Then
                            grvwsslcheckentry.SetRowCellValue(lnRowClick, "NAMOUNT", dtclentry.Rows(0).Item("STAMPDUTYCHARGES").ToString.Trim)
                        End If
                    End If

                ' The margin cheque row has no case here, so opening its editor never changes its
                ' amount.
                Case "Margin Trading"

                    If frmClmastModification.MarginExist = True And frmClmastModification.Marginchkentry = "N" Then
                        e.Cancel = True
                    Else
                        If frmClmastModification.chkMarginTrading.Checked Then
                            grvwsslcheckentry.SetRowCellValue(lnRowClick, "NAMOUNT", dtclentry.Rows(0).Item("STAMPDUTYCHARGES").ToString.Trim)
                        End If
                    End If
            End Select
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sets per-column AllowEdit each time a row gains focus, because the option belongs to the
    ''' column and not the row. A row whose description matches none of the four branches keeps the
    ''' settings left by the previous row.
    ''' </summary>
    Private Sub grvwsslcheckentry_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvwsslcheckentry.FocusedRowChanged
        Dim lnRowClick As Integer = grvwsslcheckentry.FocusedRowHandle
        Try

            If lnRowClick < 0 Then
                Exit Sub
            End If

            If IsDBNull(grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "CDESCRIPTION")) Then Exit Sub

            If grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "CDESCRIPTION") = "Stamp Duty" Then
                If frmClmastModification.poachkentry = "Y" Then
                    ' When the check-entry flag is "Y", every column but the amount becomes
                    ' editable; the amount stays locked because ShowingEditor supplies it. Any
                    ' other flag value locks every column.
                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = True
                        grvwsslcheckentry.Columns("NAMOUNT").OptionsColumn.AllowEdit = False
                    Next
                Else
                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = False
                    Next
                End If

            ElseIf grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "CDESCRIPTION") = "Proxy Stamp Duty" Then
                If frmClmastModification.proxychkentry = "Y" Then
                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = True
                        grvwsslcheckentry.Columns("NAMOUNT").OptionsColumn.AllowEdit = False
                    Next
                Else
                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = False
                    Next
                End If

            ElseIf grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "CDESCRIPTION") = "Margin Trading" Then
                If frmClmastModification.Marginchkentry = "Y" Then
                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = True
                        grvwsslcheckentry.Columns("NAMOUNT").OptionsColumn.AllowEdit = False
                    Next
                Else
                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = False
                    Next
                End If

            ElseIf grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "CDESCRIPTION") = "Margin Cheque Details" Then
                ' The margin cheque row is the only one whose amount can be typed, and only while
                ' the scheme box is checked; FocusedColumnChanged then validates that amount.
                If frmClmastModification.chkSchemecode.Checked Then

                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = True
                    Next
                Else
                    For lncnt As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns(lncnt).OptionsColumn.AllowEdit = False
                    Next
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class
