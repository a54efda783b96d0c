' Lets the user browse for a client and loads the chosen client into this form. If the client code
' box is filled and the company and database settings match, it first looks up the matching
' client's number. It then builds a browse query according to gsqlversion and shows it in a modal
' browse dialog. A non-empty selection is used to read the client row, set the shared
' current-record globals and refresh the form and its grid. In developer mode each query is tagged
' with a random value, logged and then encrypted before it runs.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Common

Partial Public Class FrmClientMaster_New

    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs when this form raises ClientBrowseRequested. The pre-lookup block sits outside the Try,
    ''' so its errors do not reach exceptionhandlingButtonClick.
    ''' </summary>
    Private Sub BrowseClient() Handles Me.ClientBrowseRequested

        Dim pcFORMSCOUNTRYBROWSE As New FrmCommonBrowse_new
        Dim commonclassfunctions As New LDcommonFunctions

        Dim pcBrowQuery As String = ""
        Dim pcError As String = ""
        ' Stays 0 when no client matches, so the follow-up query then asks for csclientnumber = 0.
        Dim csclientnumber As Integer = 0

        ' Uses And rather than AndAlso, so all three conditions are evaluated. Under Option
        ' Compare Text the string comparisons here ignore case.
        If gCompanySettings(16) = gInIndia And gPrimaryDb = DatabaseType.SQL And ctxtClientCode.Text <> "" Then

            ' The % on both sides matches the typed code anywhere within cscode. Single quotes are
            ' doubled so the text stays inside the literal, e.g. O'Neil becomes O''Neil.
            pcBrowQuery &= "select * from csclient where cscode LIKE  " & csq & "%" & ctxtClientCode.Text.Replace("'", "''") & "%" & csq & ""

            Dim dtTemp As New DataTable

            If gDeveloperMode = 1 Then

                ' The query is logged before EncryptSql, so the log holds the readable text and
                ' only the encrypted form is executed.
                p_RndNumber = Rnd()
                pcBrowQuery = pcBrowQuery & " and cmprowguid<> '" & p_RndNumber

                'append logger category before the main query if developer mode
                Logger.WriteLog(LogCategory.SQL, "pcBrowQuery = " & vbCrLf & pcBrowQuery)
                pcBrowQuery = CommonCryptoEngine.EncryptSql(pcBrowQuery, "pcBrowQuery")
            End If

            dtTemp = getDataTable(pcBrowQuery, gConnectionString, gConnection, gTransaction(0), pcError, gDeveloperMode)

            With dtTemp
                If .Rows.Count > 0 Then
                    ' Only the first row's number is taken when the pattern matches several
                    ' clients.
                    csclientnumber = CInt(dtTemp.Rows(0)("csclientnumber").ToString()) 'csclientnumber
                End If
            End With

            dtTemp.Dispose()

            pcBrowQuery = String.Empty
            ' Re-selects the number just found. The result of executeDataTableQuery is not read in
            ' this method.
            pcBrowQuery &= "select csclientnumber from csclient  where csclientnumber = " & csclientnumber

            If gDeveloperMode = 1 Then

                p_RndNumber = Rnd()
                pcBrowQuery = pcBrowQuery & " and cmprowguid<> '" & p_RndNumber

                'append logger category before the main query if developer mode
                Logger.WriteLog(LogCategory.SQL, "pcBrowQuery = " & vbCrLf & pcBrowQuery)
                pcBrowQuery = CommonCryptoEngine.EncryptSql(pcBrowQuery, "pcBrowQuery")
            End If

            executeDataTableQuery(pcBrowQuery, gDeveloperMode)

        End If

        ' The Finally disposes the browse dialog on every path, including the Exit Sub taken when
        ' no row is found.
        Try

            ' An empty gsqlversion takes the same branch as SqlServer2000.
            If gsqlversion = SqlServer2000 Or gsqlversion = "" Then

                pcBrowQuery = String.Empty
                ' Client Code joins the code and up to 25 characters of the parent client's name,
                ' separated by two spaces. The 2008 branch also trims the parent name before
                ' cutting it.
                pcBrowQuery &= "select csclientnumber,LTRIM(left(csCode,100)) + space(2) + left(pa.cmpname,25) as 'Client Code',  "
                pcBrowQuery &= "LTRIM(left(cmc.cmpname,100)) as 'Client Name',LTRIM(cs.csName) as 'Branch Name',LTRIM(co.id_value) as 'Inv setup' "
                ' LEFT JOINs keep clients that lack an invoice setup or a parent, and leave those
                ' columns null.
                pcBrowQuery &= "FROM CSCLIENT cs LEFT JOIN commonterms co on co.id_code = cs.csinvoicesetup and co.coa_code = '00209' "
                pcBrowQuery &= "LEFT JOIN commonclient cmc on cmc.cmprowguid = cs.csorgcmprowguid "
                pcBrowQuery &= "LEFT JOIN commonclient pa on pa.cmprowguid = cs.csparentguid "
                pcBrowQuery &= ""
                pcBrowQuery &= ""

                If gCompanySettings(16) = "" Then
                    pcBrowQuery &= ""
                ElseIf gCompanySettings(16) = "" Then
                    pcBrowQuery &= ""
                End If

                pcBrowQuery &= ""
                pcBrowQuery &= ""
                pcBrowQuery &= ""

                ' Only Access databases get the extra clause from pubGetDbClause.
                If gPrimaryDb = DatabaseType.Access Then
                    pcBrowQuery &= pubGetDbClause("", "")
                End If

            ElseIf gsqlversion = SqlServer2008 Then

                pcBrowQuery = String.Empty
                pcBrowQuery &= "select csclientnumber,LTRIM(left(csCode,100)) + space(2) + left(LTRIM(pa.cmpname),25) as 'Client Code',  "
                pcBrowQuery &= "LTRIM(left(cmc.cmpname,100)) as 'Client Name',LTRIM(cs.csName) as 'Branch Name',LTRIM(co.id_value) as 'Inv setup' "
                pcBrowQuery &= "FROM CSCLIENT cs LEFT JOIN commonterms co on co.id_code = cs.csinvoicesetup and co.coa_code = '00209' "
                pcBrowQuery &= "LEFT JOIN commonclient cmc on cmc.cmprowguid = cs.csorgcmprowguid "
                pcBrowQuery &= "LEFT JOIN commonclient pa on pa.cmprowguid = cs.csparentguid "
                pcBrowQuery &= ""
                pcBrowQuery &= ""

                If gCompanySettings(16) = "" Then
                    pcBrowQuery &= ""
                End If

                pcBrowQuery &= ""
                pcBrowQuery &= ""
                pcBrowQuery &= ""
                pcBrowQuery &= ""

                If gPrimaryDb = DatabaseType.Access Then
                    pcBrowQuery &= pubGetDbClause("", "")
                End If

            End If

            If gDeveloperMode = 1 Then

                p_RndNumber = Rnd()
                pcBrowQuery = pcBrowQuery & " and cmprowguid<> '" & p_RndNumber

                'Append Logger category before the main query if developer mode 
                Logger.WriteLog(LogCategory.SQL, "pcBrowQuery = " & vbCrLf & pcBrowQuery)
                pcBrowQuery = CommonCryptoEngine.EncryptSql(pcBrowQuery, "pcBrowQuery")
            End If

            ' ShowDialog blocks until the dialog closes, so pcBrowRetString is read only after the
            ' user has finished.
            With pcFORMSCOUNTRYBROWSE

                .pcBrowFormCap = "Client Browse"
                .pcColWidth = "400,0,0,500,150"
                .pcBrowQuery = pcBrowQuery
                .pcBrowseInputString = "1900"
                .ShowDialog(Me)

            End With

            ' An empty return means nothing was chosen, so no client is loaded.
            If pcFORMSCOUNTRYBROWSE.pcBrowRetString <> "" Then

                pcBrowQuery = String.Empty

                pcBrowQuery &= "Select bid.*,"
                pcBrowQuery &= "join1,join2,join3,join4,term8,term9 "
                pcBrowQuery &= "FROM (Select "
                ' The selected value is matched against bid.csrowguid with its quotes doubled.
                pcBrowQuery &= "where bid.csrowguid= " & csq & pcFORMSCOUNTRYBROWSE.pcBrowRetString.Replace("'", "''") & csq & " "

                If gDeveloperMode = 1 Then

                    p_RndNumber = Rnd()
                    pcBrowQuery = pcBrowQuery & " and cmprowguid<> '" & p_RndNumber

                    'append logger category before the main query if developer mode
                    Logger.WriteLog(LogCategory.SQL, "pcBrowQuery = " & vbCrLf & pcBrowQuery)
                    pcBrowQuery = CommonCryptoEngine.EncryptSql(pcBrowQuery, "pcBrowQuery")
                End If

                Dim dtTemp As DataTable

                dtTemp = getDataTable(pcBrowQuery, gConnectionString, gConnection, gTransaction(0), pcError, gDeveloperMode)

                If dtTemp IsNot Nothing Then

                    ' No matching row ends the method before the cursor or any global state
                    ' changes.
                    If dtTemp.Rows.Count = 0 Then
                        Exit Sub
                    End If

                    Me.Cursor = Cursors.WaitCursor

                    ' The globals are set before the refresh calls below run. gCurrRecPrimaryKey
                    ' keeps the raw dialog return, not the value read from the row.
                    gGridFormID = dtTemp.Rows(0)("csrowguid")
                    gCurrRecPrimaryKey = pcFORMSCOUNTRYBROWSE.pcBrowRetString

                    mnpcommonclientnumber = dtTemp.Rows(0)("csclientnumber")
                    gActiveParentNode = dtTemp.Rows(0)("cspaddedguid")

                    pubIsofClickButton(Me)

                    UDFParentCmprowguid()

                    ShowGeneralinfo()

                    ' The grid is filled using the client number read from the loaded row.
                    Call Fil_grd_NewClientNumber_new(mnpcommonclientnumber)
                    Me.Cursor = Cursors.Arrow

                    dtTemp.Dispose()

                End If

            End If

            ' Runs whether or not a client was chosen, but is skipped after an exception or the
            ' early Exit Sub.
            SetLookAndFeel()

        Catch ex As Exception
            ' Errors from the dialog and the load are passed on with Nothing as the second
            ' argument.
            exceptionhandlingButtonClick(ex, Nothing)
        Finally
            pcFORMSCOUNTRYBROWSE.Dispose()
        End Try

    End Sub

End Class
