' Fills a firm lookup from tables reached over the CMLDLINK database link and, when a firm is
' chosen, loads four brokerage grids for it: delivery, jobbing, extra charges and turnover.
' leFirm_HandleCreated binds the lookup, leFirm_Validating passes the selected firm code to
' SetLDFirmRecord, and that method first reads the firm's product-separate-brokerage flag and then
' runs one query per grid. Option Compare Text makes string comparisons such as the "Y" flag test
' and the blank check case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet

Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Data.DataRowCollection
Imports System.Data.DataRow

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports CCMService.Entity

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Binds the firm lookup the first time its handle is created. The DataSource check stops a
    ''' later handle re-creation from querying again and adding the two columns a second time.
    ''' </summary>
    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Dim lcquery As String = "", lcret As String = ""

        Try
            ' sender is typed Object, so every Properties member below is resolved late-bound at
            ' run time against the lookup editor.
            If sender.Properties.DataSource Is Nothing Then

                ' The quoted aliases fix the result column names in upper case, so they match the
                ' names used by the LookUpColumnInfo entries, DisplayMember and ValueMember below.
                lcquery = lcquery & "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                lcquery = lcquery & "order by ldbo.tblfirmcreation.CFIRMNAME "
                sender.Properties.DataSource = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcret).DefaultView
                ' With AutoComplete search and the drop-down never shown, typing completes a firm
                ' name in place instead of opening a list.
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                sender.Properties.ShowPopupShadow = False
                sender.Properties.Columns.Add(New LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                sender.Properties.Columns.Add(New LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                sender.Properties.DisplayMember = "CFIRMNAME"
                ' The value member is the firm code, so EditValue holds the code, not the name,
                ' and that code is what Validating passes on.
                sender.Properties.ValueMember = "CFIRMNUMBER"
                sender.Properties.Columns("CFIRMNUMBER").Visible = False

            End If
        Catch ex As Exception
            ' Errors are reported through CatchOperations with this form, and the lookup is left
            ' unbound.
            CatchOperations(ex, Me)
        End Try

    End Sub

#Region "private part"

    ''' <summary>
    ''' Convert.ToString turns a Nothing EditValue into an empty string, so clearing the lookup
    ''' skips the reload and the grids keep their current contents.
    ''' </summary>
    Private Sub leFirm_Validating(sender As Object, e As CancelEventArgs) Handles leFirm.Validating
        If Convert.ToString(leFirm.EditValue).Trim <> "" Then
            SetLDFirmRecord(leFirm.EditValue.ToString.Trim, "N")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the four brokerage grids for mcFirmcode. For each grid it runs a query over
    ''' exchange groups and product information. When rows come back it binds their DefaultView and
    ''' calls setLDGrids with that grid's key. When no rows come back it unbinds the grid.
    ''' </summary>
    Private Sub SetLDFirmRecord(ByVal mcFirmcode As String, ByRef mccallfrommultifirm As String)

        Dim lcquery As String = "", lcvaltran As String = "", lcret As String = "", mcprodbrokflg As String = ""
        Dim ldTbl As DataTable
        Dim lcNR As Integer = 0, lcNR1 As Integer = 0

        Try
            '-----make all grid editable because LD brok sch does not contain any default row
            DirectCast(grvwldjobbingbrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = True
            DirectCast(grvwlddeliverybrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = True
            DirectCast(grvwextrabrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = True
            DirectCast(grvwldturnoverbrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = True


            lcquery = ""
            lcquery = lcquery & "SELECT LDBO.TBLSETUPPARAMETERS.CPRODUCTSEPERATEBROKERAGE "
            lcquery = lcquery & "FROM LDBO.TBLSETUPPARAMETERS@CMLDLINK "
            ' The flag is read for the firm currently in leFirm.EditValue, not for mcFirmcode.
            ' Replace doubles any single quote so the code stays inside the SQL literal: A'B
            ' becomes A''B.
            lcquery = lcquery & "where cfirmnumber='" & Replace(Convert.ToString(leFirm.EditValue), "'", "''") & "' "
            ldTbl = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcret)
            ' If the firm has no setup row, the flag stays empty and every grid takes the Else
            ' branch, which limits it to product code 0.
            If ldTbl.Rows.Count > 0 Then
                mcprodbrokflg = ldTbl.Rows(0).Item("CPRODUCTSEPERATEBROKERAGE").ToString.Trim
            End If
            ldTbl = Nothing

            ' Because of Option Compare Text, a stored "y" also counts as Y.
            If mcprodbrokflg = "Y" Then
                'LD Delivery Brokerage Records
                lcquery = ""
                ' Every row starts with the same padded 'NIL' code, the same constant validity
                ' date and a crowid of '0'. The grid shows one default row per combination for the
                ' user to edit.
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CDELIVERYBROKCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY')  AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                ' The two tables are joined only on firm number, so each exchange group is paired
                ' with each product of the firm. For example, 3 groups and 2 products give 6 rows.
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            Else
                lcquery = ""
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CDELIVERYBROKCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY')  AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
                ' Keeping only product code 0 gives at most one row per exchange group when
                ' products share no separate brokerage. For example, 3 groups give 3 rows if the
                ' firm has a product 0, and none otherwise.
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            ' The ORDER BY is appended after either branch and uses the select aliases, including
            ' the NPROUCTCODE spelling, so an alias cannot be renamed without also changing this
            ' clause.
            lcquery = lcquery & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ldTbl = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcret)
            ' When no rows come back, the grid is cleared and its layout is left as it was
            ' before this call.
            If ldTbl.Rows.Count > 0 Then
                grconlddeliverybrokerage.DataSource = ldTbl.DefaultView
                ' setLDGrids runs only after the grid is bound to the new rows, and it receives
                ' the key for this grid.
                Call setLDGrids("LDDELIVERY")
            Else
                grconlddeliverybrokerage.DataSource = Nothing
            End If


            ' This runs after the delivery grid is loaded and before the jobbing grid, with the
            ' same firm code and "N".
            SetRepoGridLookupEdit("CyteVo", mcFirmcode, "N")
            ldTbl = Nothing

            '---------------LD Jobbing Brokerage Records----------------
            If mcprodbrokflg = "Y" Then
                lcquery = ""
                ' This query is the same as the delivery query except for the code column alias,
                ' CJOBBINGBROKCODE, so the two branches must be edited together.
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CJOBBINGBROKCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"" ,'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            Else
                lcquery = ""
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CJOBBINGBROKCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY') AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"" ,'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcquery = lcquery & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ' The result replaces whatever table the jobbing grid showed before.
            ldTbl = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcret)
            If ldTbl.Rows.Count > 0 Then
                grconldjobbingbrokerage.DataSource = ldTbl.DefaultView
                ' The "LDJOBBING" key tells setLDGrids which grid it is handling.
                Call setLDGrids("LDJOBBING")
            Else
                grconldjobbingbrokerage.DataSource = Nothing
            End If

            '-----------LD Extra Charges brokerage---------------
            If mcprodbrokflg = "Y" Then
                lcquery = ""
                ' The extra-charges grid uses the same row shape, with its code column named
                ' CEXTRACHARGESCODE.
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CEXTRACHARGESCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY')  AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"" ,'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            Else
                lcquery = ""
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CEXTRACHARGESCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY')  AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"",'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcquery = lcquery & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ' An empty result unbinds only the extra-charges grid. The grids already loaded above
            ' keep their new data.
            ldTbl = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcret)
            If ldTbl.Rows.Count > 0 Then
                grconldextrabrokerage.DataSource = ldTbl.DefaultView
                ' The "LDEXTRACHARGE" key tells setLDGrids which grid it is handling.
                Call setLDGrids("LDEXTRACHARGE")
            Else
                grconldextrabrokerage.DataSource = Nothing
            End If
            ldTbl = Nothing

            '------------LD Turnover Brokerage---------------------
            If mcprodbrokflg = "Y" Then
                lcquery = ""
                ' The turnover grid repeats the pattern, with its code column named
                ' CTURNOVERBROKCODE.
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CTURNOVERBROKCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY')  AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"" ,'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
            Else
                lcquery = ""
                lcquery = lcquery & "SELECT LDBO.EXCHGROUP.CODE AS ""CEXCHCODE"",LDBO.EXCHGROUP.BOOKTYPE as ""CBOOKTYPE"",'NIL       ' AS ""CTURNOVERBROKCODE"", "
                lcquery = lcquery & "TO_DATE('31/12/2999','DD/MM/YYYY')  AS ""DVALIDUPTO"", LDBO.TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION AS ""CPRODUCTDESCRIPTION"", "
                lcquery = lcquery & "LDBO.EXCHGROUP.GROUPCODE as ""CGROUPCODE"",LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE as ""NPROUCTCODE"" ,'0' as crowid "
                lcquery = lcquery & "FROM LDBO.EXCHGROUP@CMLDLINK,LDBO.TBLPRODUCTINFORMATION@CMLDLINK "
                lcquery = lcquery & "WHERE LDBO.EXCHGROUP.FIRMNUMBER = '" & Replace(mcFirmcode, "'", "''") & "' "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.CFIRMNUMBER = LDBO.EXCHGROUP.FIRMNUMBER "
                lcquery = lcquery & "AND LDBO.TBLPRODUCTINFORMATION.NPRODUCTCODE=0"
            End If
            lcquery = lcquery & " ORDER BY CEXCHCODE,CBOOKTYPE,NPROUCTCODE,DVALIDUPTO"
            ' This is the last of the four queries, so the turnover grid loads only if every
            ' earlier step succeeded.
            ldTbl = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcret)
            If ldTbl.Rows.Count > 0 Then
                grconldturnoverbrokerage.DataSource = ldTbl.DefaultView
                ' The "LDTURNOVER" key tells setLDGrids which grid it is handling.
                Call setLDGrids("LDTURNOVER")
            Else
                grconldturnoverbrokerage.DataSource = Nothing
            End If

        Catch ex As Exception
            ' A failure at any step skips the remaining grids. Grids loaded before the failure
            ' keep their new data, and the rest keep their old data. The error is passed to
            ' CatchOperations with Nothing instead of the form.
            CatchOperations(ex, Nothing)
        End Try

    End Sub

#End Region

End Class
