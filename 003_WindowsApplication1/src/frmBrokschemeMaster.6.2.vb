' Loads brokerage scheme rows into four grids (jobbing, delivery, turnover and extra charges),
' fills their code drop-downs, and checks valid-upto dates. ShowLDGridData reads the firm from
' leFirm and one setup flag. For each grid it then runs a query that joins the scheme's saved rows
' with default rows for exchange group and product pairs not yet saved, binds the result and calls
' setLDGrids. After the jobbing grid, SetRepoGridLookupEdit sets the code drop-down of all four
' views from firm-filtered master lists. Searchbrok checks one row's valid-upto date against the
' other rows of a grid. Option Compare Text makes every = and Select Case string comparison here
' case-insensitive.
Option Compare Text

Imports CCMService
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress


Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Repo Gridlookup edit"

    'repo grid lookup edit for Deafulting the row into view



    ''' <summary>
    ''' Only "CyteVo" is handled. Any other name returns without changes.
    ''' </summary>
    Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, _
                            ByRef lcfirmcode As String, _
                            ByRef lccalledfromMultifirm As String)


        Dim lcsql As String = ""
        Dim lcerrormessage As String = ""
        Dim lcinsud As String = ""
        Dim lcfirm As String = ""
        Dim ldtable As DataTable
        Dim lnUsercode As Integer = 0

        'initialise repo combo
        repoleYorN.CloseUpKey = New KeyShortcut(Keys.Space)
        ' repoleYorN is set up before the Select Case, so this runs on every call, even when
        ' Repositoryname does not match. Space closes its drop-down and the cell shows no typing
        ' box.
        repoleYorN.TextEditStyle = TextEditStyles.HideTextEditor

        Dim lorepojobbing As New RepositoryItemGridLookUpEdit
        Dim lorepodelivery As New RepositoryItemGridLookUpEdit
        Dim lorepoturnover As New RepositoryItemGridLookUpEdit



        Try

            ' Under Option Compare Text, a name such as "cytevo" also reaches this case.
            Select Case Repositoryname

                Case "CyteVo"

                    ' Doubling each single quote keeps an apostrophe in the firm number inside the
                    ' SQL string literal. If leFirm.EditValue is Nothing, ToString throws and
                    ' control goes to the Catch block, so none of the four lookups is set.
                    lcfirm = Replace(leFirm.EditValue.ToString.Trim, "'", "''")

repoleldjobbing:
                    ' Each of the four blocks resets the table, queries one master list for the
                    ' firm, and binds it only when the result is not Nothing and has rows.
                    ' Otherwise the repository item and the column editor keep what they held
                    ' before, so a list from an earlier firm can stay in the drop-down.
                    ldtable = Nothing
                    lcsql = ""
                    lcsql += "SELECT LDBO.JOBMAST.BROKCODE as ""CJOBBINGBROKCODE"" "
                    lcsql += "FROM LDBO.JOBMAST@CMLDLINK "
                    lcsql += "WHERE LDBO.JOBMAST.FIRMNUMBER = '" & lcfirm & "' "
                    lcsql += "ORDER BY LDBO.JOBMAST.BROKCODE"
                    ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
                    If Not ldtable Is Nothing Then
                        If ldtable.Rows.Count > 0 Then
                            With repoleldjobbbrok
                                ' Value and display both use the alias from the SELECT above. The
                                ' cell therefore stores and shows the same code, and this string
                                ' must match the alias exactly.
                                .ValueMember = Trim("CJOBBINGBROKCODE")
                                .DisplayMember = Trim("CJOBBINGBROKCODE")
                                .DataSource = ldtable.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                ' An empty NullText leaves a cell with no value blank rather than
                                ' showing placeholder text.
                                .NullText = ""
                            End With

                            ' The editor goes on the view's third column (index 2). An exception
                            ' here, for example with fewer columns, skips the blocks that follow.
                            grvwldjobbingbrokerage.Columns.Item(2).ColumnEdit = repoleldjobbbrok
                        End If
                    End If
LDdeliverybrok:
                    ldtable = Nothing
                    lcsql = ""
                    ' This is the same pattern as the jobbing block, reading delivery codes from
                    ' DELMAST into repolelddelbrok for the delivery view.
                    lcsql += "SELECT LDBO.DELMAST.BROKCODE  AS ""CDELIVERYBROKCODE"" "
                    lcsql += "FROM LDBO.DELMAST@CMLDLINK "
                    lcsql += "WHERE LDBO.DELMAST.FIRMNUMBER = '" & lcfirm & "' "
                    lcsql += "ORDER BY LDBO.DELMAST.BROKCODE"
                    ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
                    If Not ldtable Is Nothing Then
                        If ldtable.Rows.Count > 0 Then
                            With repolelddelbrok
                                .ValueMember = Trim("CDELIVERYBROKCODE")
                                .DisplayMember = Trim("CDELIVERYBROKCODE")
                                .DataSource = ldtable.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwlddeliverybrokerage.Columns.Item(2).ColumnEdit = repolelddelbrok
                        End If
                    End If
LDturnoverbrok:
                    ldtable = Nothing
                    lcsql = ""
                    ' This is the same pattern, reading turnover codes from TURNOVERBROKMAST into
                    ' repoleldturnbrok for the turnover view.
                    lcsql += "SELECT LDBO.TURNOVERBROKMAST.BROKCODE AS ""CTURNOVERBROKCODE"" "
                    lcsql += "FROM LDBO.TURNOVERBROKMAST@CMLDLINK "
                    lcsql += "WHERE LDBO.TURNOVERBROKMAST.FIRMNUMBER = '" & lcfirm & "' "
                    lcsql += "ORDER BY LDBO.TURNOVERBROKMAST.BROKCODE"
                    ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
                    If Not ldtable Is Nothing Then
                        If ldtable.Rows.Count > 0 Then
                            With repoleldturnbrok
                                .ValueMember = Trim("CTURNOVERBROKCODE")
                                .DisplayMember = Trim("CTURNOVERBROKCODE")
                                .DataSource = ldtable.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwldturnoverbrokerage.Columns.Item(2).ColumnEdit = repoleldturnbrok
                        End If
                    End If
LDextrabrok:
                    ldtable = Nothing
                    lcsql = ""
                    ' Extra-charge codes come from CCHARGECODE, and the firm filter uses
                    ' CFIRMNUMBER rather than FIRMNUMBER as in the other three masters.
                    lcsql += "SELECT LDBO.TBLCLIENTCHARGESMASTER.CCHARGECODE AS ""CEXTRACHARGESCODE"" "
                    lcsql += "FROM LDBO.TBLCLIENTCHARGESMASTER@CMLDLINK "
                    lcsql += "WHERE LDBO.TBLCLIENTCHARGESMASTER.CFIRMNUMBER = '" & lcfirm & "' "
                    lcsql += "ORDER BY LDBO.TBLCLIENTCHARGESMASTER.CCHARGECODE"
                    ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
                    If Not ldtable Is Nothing Then
                        If ldtable.Rows.Count > 0 Then
                            With repoleldextrabrok
                                .ValueMember = Trim("CEXTRACHARGESCODE")
                                .DisplayMember = Trim("CEXTRACHARGESCODE")
                                .DataSource = ldtable.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            grvwextrabrokerage.Columns.Item(2).ColumnEdit = repoleldextrabrok
                        End If
                    End If
                    ldtable = Nothing
            End Select


        Catch ex As Exception
            ' SetRepoGridLookupEdit passes Nothing to CatchOperations, where ShowLDGridData passes
            ' Me.
            CatchOperations(ex, Nothing)

        End Try

    End Sub

#End Region








#Region "show CyteVo grids"

    ''' <summary>
    ''' The four grids are filled in a fixed order: jobbing, delivery, turnover, extra. Each query
    ''' has two parts. The first part gives the saved rows of lcSchemecode for the firm, each with
    ''' its Oracle rowid as text in crowid. The second part gives default rows, each with crowid
    ''' '0', so the two kinds of row can be told apart later.
    ''' </summary>
    Private Sub ShowLDGridData(ByVal lcSchemecode As String)

        Dim lcerrormessage As String = ""
        Dim lcsql As String = ""
        Dim lcinsudbroker As String = ""
        Dim lcproseperatebroker As String = ""
        Dim lcfirm As String = ""

        Dim lnrowcount As Integer = 0
        Dim lnrowcountO As Integer = 0

        Dim ldtable As DataTable
        Dim ldtable1 As New DataTable

        Try

            'Brokerage Grid

            'Admin/Broker_Exchnage Grid    
            '------------------------------

            lcSchemecode = Replace(lcSchemecode, "'", "''")
            ' Unlike SetRepoGridLookupEdit, this does not trim the firm value, so any surrounding
            ' spaces stay in every firm filter below.
            lcfirm = Replace(leFirm.EditValue.ToString, "'", "''")

            lcsql = ""
            lcsql += "SELECT LDBO.TBLSETUPPARAMETERS.CPRODUCTSEPERATEBROKERAGE "
            lcsql += "FROM LDBO.TBLSETUPPARAMETERS@CMLDLINK where cfirmnumber='" & lcfirm & "' "

            ' Only the first row's CPRODUCTSEPERATEBROKERAGE is read. With no row the flag stays
            ' empty, and the product filter further down is not added.
            ldtable1 = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
            If ldtable1.Rows.Count > 0 Then
                lcproseperatebroker = ldtable1.Rows(0)("CPRODUCTSEPERATEBROKERAGE").ToString.Trim
            End If
            ldtable1 = Nothing

            '////Jobbing Brokerage tab

            lcsql = ""

            ' The saved jobbing rows are joined to the product table on product code. Both sides
            ' are limited to the same firm, which supplies the product description.
            lcsql += "select tblbrokschemejob.cexchcode,tblbrokschemejob.CBOOKTYPE,tblbrokschemejob.CJOBBINGBROKCODE,tblbrokschemejob.DVALIDUPTO, "
            lcsql += "ldbo.tblproductinformation.cproductdescription,tblbrokschemejob.Cgroupcode,tblbrokschemejob.nprouctcode,rowidtochar(tblbrokschemejob.rowid) as crowid "
            lcsql += "from tblbrokschemejob,ldbo.tblproductinformation@cmldlink "
            lcsql += "where tblbrokschemejob.nprouctcode=ldbo.tblproductinformation.nproductcode "
            lcsql += "and ldbo.tblproductinformation.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemejob.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemejob.cschemecode = '" & lcSchemecode & "' "

            ' For every exchange group and product pair of the firm (a cross join of EXCHGROUP and
            ' TBLPRODUCTINFORMATION), a default row is built. It carries the code 'NIL       ', a
            ' valid-upto of 31/12/2999 and crowid '0'.
            lcsql += " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CJOBBINGBROKCODE"", "
            lcsql += "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql += "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid "
            lcsql += "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql += "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & lcfirm & "' "
            lcsql += "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            ' A pair is left out when its key is already used by a saved row. The key is the
            ' trimmed exchange code, then the trimmed group code, then the product code. For
            ' exchange "X1", group "G " and product 5, the key is "X1G5".
            lcsql += "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql += "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from tblbrokschemejob "
            lcsql += "where tblbrokschemejob.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemejob.cschemecode = '" & lcSchemecode & "' )"
            ' When the flag is "N" (or "n", under Option Compare Text), only default rows for
            ' product 0 are added. The condition joins the second part of the union, right after
            ' its closing bracket, and saved rows are not filtered by product.
            If lcproseperatebroker = "N" Then ''added for bug id:2204 
                lcsql += "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            ' The ORDER BY sorts the whole union by the first part's column names. Within one
            ' exchange, book type and product, earlier dates come first, and the 31/12/2999 rows
            ' sort after them.
            lcsql += " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
            If Not ldtable Is Nothing Then
                If ldtable.Rows.Count > 0 Then
                    ' If the query gives no rows, the grid's DataSource is not touched, so it
                    ' keeps whatever it showed before. ClearGrids is the method that empties all
                    ' four.
                    grconldjobbingbrokerage.DataSource = ldtable.DefaultView
                    grvwldjobbingbrokerage.BestFitColumns()
                End If
            End If

            setLDGrids("LDJOBBING")
            ' This sets the column editors of all four views here, before the delivery, turnover
            ' and extra grids receive their data below.
            SetRepoGridLookupEdit("CyteVo", leFirm.EditValue.ToString, "N")
            ldtable = Nothing

            '//////Delivery Brokerage tab
            lcsql = ""
            ' The delivery query repeats the jobbing query against tblbrokschemedel, with
            ' CDELIVERYBROKCODE as the code column.
            lcsql += "Select tblbrokschemedel.CEXCHCODE,tblbrokschemedel.CBOOKTYPE,tblbrokschemedel.CDELIVERYBROKCODE,tblbrokschemedel.DVALIDUPTO, "
            lcsql += "ldbo.tblproductinformation.cproductdescription,tblbrokschemedel.Cgroupcode,tblbrokschemedel.nprouctcode,rowidtochar(tblbrokschemedel.rowid) as crowid "
            lcsql += "from tblbrokschemedel,ldbo.tblproductinformation@cmldlink "
            lcsql += "where tblbrokschemedel.nprouctcode=ldbo.tblproductinformation.nproductcode "
            lcsql += "and ldbo.tblproductinformation.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemedel.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemedel.cschemecode = '" & lcSchemecode & "' "

            lcsql += " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CDELIVERYBROKCODE"", "
            lcsql += "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql += "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid  "
            lcsql += "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql += "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & lcfirm & "' "
            lcsql += "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            lcsql += "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql += "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from tblbrokschemedel "
            lcsql += "where tblbrokschemedel.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemedel.cschemecode = '" & lcSchemecode & "' )"
            If lcproseperatebroker = "N" Then ''added for bug id:2204 
                lcsql += "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcsql += " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
            If Not ldtable Is Nothing Then
                If ldtable.Rows.Count > 0 Then
                    grconlddeliverybrokerage.DataSource = ldtable.DefaultView
                    grvwlddeliverybrokerage.BestFitColumns()
                End If
            End If
            setLDGrids("LDDELIVERY")
            ldtable = Nothing

            '//////Turnover Brokerage tab

            lcsql = ""
            ' The turnover query repeats the pattern against tblbrokschemeturn. Only the order of
            ' the scheme and firm filters differs.
            lcsql += "select tblbrokschemeturn.CEXCHCODE,tblbrokschemeturn.CBOOKTYPE,tblbrokschemeturn.CturnoverbrokCODE,tblbrokschemeturn.DVALIDUPTO, "
            lcsql += "ldbo.tblproductinformation.cproductdescription,tblbrokschemeturn.Cgroupcode ,tblbrokschemeturn.nprouctcode,rowidtochar(tblbrokschemeturn.rowid) as crowid "
            lcsql += "from tblbrokschemeturn,ldbo.tblproductinformation@cmldlink "
            lcsql += "where tblbrokschemeturn.nprouctcode = ldbo.tblproductinformation.nproductcode "
            lcsql += "and ldbo.tblproductinformation.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemeturn.cschemecode = '" & lcSchemecode & "' "
            lcsql += "and tblbrokschemeturn.cfirmnumber='" & lcfirm & "' "

            lcsql += " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CTURNOVERBROKCODE"", "
            lcsql += "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql += "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"" ,'0' as crowid "
            lcsql += "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql += "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & lcfirm & "' "
            lcsql += "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            lcsql += "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql += "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from tblbrokschemeturn "
            lcsql += "where tblbrokschemeturn.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemeturn.cschemecode = '" & lcSchemecode & "' )"
            If lcproseperatebroker = "N" Then ''added for bug id:2204 
                lcsql += "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcsql += " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
            If Not ldtable Is Nothing Then
                If ldtable.Rows.Count > 0 Then
                    grconldturnoverbrokerage.DataSource = ldtable.DefaultView
                    grvwldturnoverbrokerage.BestFitColumns()
                End If
            End If

            setLDGrids("LDTURNOVER")
            ldtable = Nothing


            '//////Extra Brokerage Tab

            lcsql = ""
            ' The extra-charges query repeats the pattern against tblbrokschemeextra, with
            ' CEXTRACHARGESCODE as the code column.
            lcsql += "SELECT tblbrokschemeextra.CEXCHCODE,tblbrokschemeextra.CBOOKTYPE,tblbrokschemeextra.CEXTRACHARGESCODE,tblbrokschemeextra.DVALIDUPTO,"
            lcsql += "LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION,tblbrokschemeextra.CGROUPCODE,tblbrokschemeextra.NPROUCTCODE ,rowidtochar(tblbrokschemeextra.rowid) as crowid "
            lcsql += "FROM tblbrokschemeextra,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql += "WHERE tblbrokschemeextra.NPROUCTCODE=LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql += "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER='" & lcfirm & "' "
            lcsql += "AND tblbrokschemeextra.cschemecode = '" & lcSchemecode & "' "
            lcsql += "AND tblbrokschemeextra.cfirmnumber='" & lcfirm & "' "

            lcsql += " Union All SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CEXTRACHARGESCODE"", "
            lcsql += "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
            lcsql += "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid  "
            lcsql += "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
            lcsql += "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & lcfirm & "' "
            lcsql += "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            lcsql += "AND  trim(LDBO.EXCHGROUP.CODE)|| trim(LDBO.EXCHGROUP.groupcode)||TBLPRODUCTINFORMATION.NPRODUCTCODE "
            lcsql += "not in (select trim(cexchcode)||trim(Cgroupcode) ||Nprouctcode from tblbrokschemeextra "
            lcsql += "where tblbrokschemeextra.cfirmnumber='" & lcfirm & "' "
            lcsql += "and tblbrokschemeextra.cschemecode = '" & lcSchemecode & "' )"
            If lcproseperatebroker = "N" Then ''added for bug id:2204 
                lcsql += "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcsql += " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldtable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrormessage)
            If Not ldtable Is Nothing Then
                If ldtable.Rows.Count > 0 Then
                    grconldextrabrokerage.DataSource = ldtable.DefaultView
                    grvwextrabrokerage.BestFitColumns()
                End If
            End If
            setLDGrids("LDEXTRACHARGE")
            ldtable = Nothing

        Catch ex As Exception
            ' An exception in any tab ends the method, so the tabs after it keep their earlier
            ' data and setLDGrids is not called for them.
            CatchOperations(ex, Me)

        End Try

    End Sub
#End Region

#Region "Clear Gridcontrol"

    ''' <summary>
    ''' Detaching all four data sources stops an earlier scheme's rows from showing. ShowLDGridData
    ''' leaves a grid unchanged when its query returns no rows.
    ''' </summary>
    Private Sub ClearGrids()

        Try

            grconldjobbingbrokerage.DataSource = Nothing
            grconlddeliverybrokerage.DataSource = Nothing
            grconldturnoverbrokerage.DataSource = Nothing
            grconldextrabrokerage.DataSource = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

#End Region


#Region "searchbrokerage"
    ''' <summary>
    ''' Returns True when the row being checked conflicts with rows already in logrid. All matching
    ''' uses the CEXCHCODE, CBOOKTYPE and NPROUCTCODE cells, and string matches are case-insensitive
    ''' under Option Compare Text. lcbrokcode and lcbrokfield are used only in the dated branch.
    ''' </summary>
    Private Function Searchbrok(ByRef lcexch As String, ByRef lcBooktype As String, ByRef logrid As GridView, _
                               ByVal lncurrentrow As Integer, ByRef ldvalidupto As Date, ByVal lnprod As Integer, _
                               ByVal lcbrokcode As String, ByVal lcbrokfield As String) As Boolean


        Dim i As Integer = 0
        Dim lcret As Boolean = False


        ' A valid-upto of 31/12/2999 marks the open-ended entry. This branch asks whether any row,
        ' lncurrentrow included, already holds that date for the same exchange, book type and
        ' product. It shows no message, so the caller must act on the True result.
        If Format(ldvalidupto, "dd/MM/yyyy") = "31/12/2999" Then
            For i = 0 To logrid.RowCount - 1
                If logrid.GetRowCellValue(i, "CEXCHCODE") = lcexch Then
                    If logrid.GetRowCellValue(i, "CBOOKTYPE") = lcBooktype Then
                        If logrid.GetRowCellValue(i, "NPROUCTCODE") = lnprod Then
                            ' The cell value is formatted as yyyyMMdd, so only the date part is
                            ' compared against 29991231.
                            If Format(logrid.GetRowCellValue(i, "DVALIDUPTO"), "yyyyMMdd") = "29991231" Then
                                lcret = True
                            End If
                        End If
                    End If

                End If

            Next
        Else
            ' For a specific date, only rows above lncurrentrow are checked, and they must also
            ' hold lcbrokcode in the column named by lcbrokfield. Example: an earlier row with the
            ' same keys and code is dated later than ldvalidupto, so the row being checked gives
            ' True.
            For i = 0 To logrid.RowCount - 1
                If i < lncurrentrow Then
                    If logrid.GetRowCellValue(i, "CEXCHCODE") = lcexch Then
                        If logrid.GetRowCellValue(i, "CBOOKTYPE") = lcBooktype Then
                            If logrid.GetRowCellValue(i, "NPROUCTCODE") = lnprod Then
                                If logrid.GetRowCellValue(i, lcbrokfield) = lcbrokcode Then
                                    ' An earlier row whose date is equal to or greater
                                    ' than ldvalidupto raises the message. A message appears once
                                    ' for each such row, so several conflicts show several boxes.
                                    If CDate(logrid.GetRowCellValue(i, "DVALIDUPTO")).Date >= ldvalidupto Then
                                        XtraMessageBox.Show("Brokerage valid upto date can not smaller than previously assigned date", "ZENSATRO -  Brokerage Validation")
                                        lcret = True
                                    End If
                                End If
                            End If

                        End If

                    End If

                End If
            Next
        End If


        ' lcret only moves from False to True, so the first conflict fixes the result. The loop
        ' still runs to the end.
        Return lcret
    End Function
#End Region


End Class
