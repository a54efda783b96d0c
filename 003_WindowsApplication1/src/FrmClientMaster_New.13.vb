' Loads two client-detail grids on the user-specific details control, each from its own query.
' Each query is built by joining text fragments returned by ENFN and inserting the company code.
' When strSqlEncryptFlag is 1, a random token is appended and the query is encrypted before
' GetDataTable runs it. Column editors, display formats and read-only or hidden flags are applied
' only when rows come back. Both loads share one Try block, so an exception in the first load
' stops the second grid from loading at all.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Entity
Imports WindowsApplication1.ClientSetting
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports WindowsApplication1.M_ClientRepoLookUp
Imports CCMService.Authentication
Imports TORVEDOR
Imports WindowsApplication1.CRR


Imports ChilkatNet = Chilkat
Imports GarmeLio
Imports System.Net.Mail
Imports DevExpress.XtraReports.UI
Imports DevExpress.Printing.Preview
Imports System.ServiceModel
Imports DevExpress.Emf
Imports DevExpress.Skins
Imports CCMService.Common


Partial Public Class FrmClientMaster_New
    Inherits XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Fills grConcdd and then grConcddother in that fixed order, reusing the same local table and
    ''' query variables for both. Any exception goes to ShowErrorMessage rather than to the caller.
    ''' </summary>
    Friend Sub LoadConcddGrids()
        Dim CLmastTbl As DataTable
        Dim strsql As String = ""
        Dim strResult As String = ""

        Try
            strsql = String.Empty
            CLmastTbl = Nothing

            ' The query is assembled from fixed ENFN fragments in a set order; moving or dropping
            ' a fragment changes the statement sent to GetDataTable.
            strsql = ENFN(1988845)
            strsql = strsql & ENFN(1988948)
            strsql = strsql & ENFN(1989071)
            strsql = strsql & ENFN(1989194)
            strsql = strsql & ENFN(1989326)
            strsql = strsql & ENFN(1989538)
            strsql = strsql & ENFN(1989712)
            strsql = strsql & ENFN(1989848)
            strsql = strsql & ENFN(1989967)
            strsql = strsql & ENFN(1990149)
            strsql = strsql & ENFN(1990268)
            strsql = strsql & ENFN(1990400)
            strsql = strsql & ENFN(1990540)
            strsql = strsql & ENFN(1990672)
            strsql = strsql & ENFN(1990888)
            strsql = strsql & ENFN(1991090)
            strsql = strsql & ENFN(1991276)
            strsql = strsql & ENFN(1991446)
            ' Single quotes in gsCompanyCode are doubled so the value stays inside its quoted
            ' literal; for example, a code of A'B is inserted as A''B.
            strsql = strsql & ENFN(1991493) & Replace(gsCompanyCode, "'", "''") & ENFN(4414)
            strsql = strsql & ENFN(1991538)

            ' CDbl throws if strSqlEncryptFlag is not numeric text. The Catch block then reports
            ' the error and neither grid is loaded.
            If CDbl(strSqlEncryptFlag) = 1 Then
                ' strSqlToken is a shared field, so each encrypted query overwrites the token left
                ' by the one before it.
                strSqlToken = CStr(Rnd())
                strsql = strsql & ENFN(38018) & strSqlToken
                ' The debug log is written before EncryptSql runs, so it records the query text in
                ' readable form together with its token.
                Logger.WriteLog(LogCategory.Debug, ENFN(38023) & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, ENFN(38056))
            End If

            ' strSqlEncryptFlag is passed along with the query so GetDataTable receives the same
            ' flag that decided whether the text was encrypted.
            CLmastTbl = GetDataTable(strsql, strDbConnection, strDbSchema, strQueryTimeOut(0), strResult, strSqlEncryptFlag)

            ' The table itself is bound here, while the second grid is bound to the table's
            ' DefaultView. A Nothing result clears the grid's data source.
            loUsrSpecDetails.grConcdd.DataSource = CLmastTbl

            If Not CLmastTbl Is Nothing Then
                ' With zero rows the grid stays bound but keeps its default columns. None of the
                ' editors or formats below are applied.
                If CLmastTbl.Rows.Count > 0 Then
                    Call SetCLmastGridFeatures(loUsrSpecDetails.grConcdd.DefaultView)
                    ' Ten lookup editors are set up through SetRepoGridLookupEdit with the same
                    ' second, third and fourth arguments, differing only in the first.
                    Call SetRepoGridLookupEdit(ENFN(1987593), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987616), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987651), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987700), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987731), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987768), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987797), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987824), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987851), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987884), "", ENFN(2193), "")

                    ' Each Columns(...) lookup needs a column with that name in the returned
                    ' table. A name the query does not return makes the indexer give Nothing, and
                    ' the property set then throws into the Catch block.
                    With loUsrSpecDetails.grvwcdd
                        .Columns(ENFN(1987528)).ColumnEdit = Me.repotxtkrapan
                        .Columns(ENFN(1987549)).ColumnEdit = Me.clmastbarett
                        .Columns(ENFN(1497928)).ColumnEdit = Me.repochkitmpri
                        .Columns(ENFN(1709717)).ColumnEdit = Me.repochkhuc
                        .Columns(ENFN(1783400)).ColumnEdit = Me.repochkctc
                        .Columns(ENFN(1987923)).ColumnEdit = Me.repoGridLkpEdt
                        .Columns(ENFN(1987948)).ColumnEdit = Me.repoGridLkpEdt
                        .Columns(ENFN(1987973)).ColumnEdit = Me.repochkctc
                        .Columns(ENFN(1487119)).ColumnEdit = Me.repoItemEdit1
                        .Columns(ENFN(1988000)).ColumnEdit = Me.repoItemEdit2
                        .Columns(ENFN(1713153)).ColumnEdit = Me.repoItemEdit3
                        .Columns(ENFN(1988041)).ColumnEdit = Me.clmastchkto
                        ' Several columns share the clmastchkto editor and the same ENFN(1238486)
                        ' display format string.
                        .Columns(ENFN(1988041)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1988068)).ColumnEdit = Me.clmastchkto
                        ' Only this grid sets FormatType to DateTime for this column. The matching
                        ' column in grConcddother gets the format string without it.
                        .Columns(ENFN(1988068)).DisplayFormat.FormatType = FormatType.DateTime
                        .Columns(ENFN(1988068)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1783189)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1783189)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1783550)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1783550)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1988099)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1988099)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1988126)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1988126)).DisplayFormat.FormatString = ENFN(1238486)
                        ' This grid uses repoLkpEdtuser for this column, while grConcddother uses
                        ' rpolkpdtuserct.
                        .Columns(ENFN(1988149)).ColumnEdit = Me.repoLkpEdtuser
                        ' These two columns are made read-only here; the other columns keep their
                        ' default edit setting.
                        .Columns(ENFN(1988178)).OptionsColumn.AllowEdit = False
                        .Columns(ENFN(1988203)).OptionsColumn.AllowEdit = False
                        ' This column is given the repoGridLkpEdt editor above but is then hidden
                        ' from view.
                        .Columns(ENFN(1987948)).Visible = False
                    End With
                End If

                ' Dispose runs whenever a table came back, whether or not it had rows, after the
                ' grid has been bound to it.
                CLmastTbl.Dispose()
            End If

            ' Resetting both variables keeps the second load from reusing the first query or
            ' table.
            strsql = String.Empty
            CLmastTbl = Nothing

            ' The second query starts with the same opening fragment and shares some middle
            ' fragments with the first, but it has its own company-code fragment and its own
            ' closing fragment.
            strsql = ENFN(1988845)
            strsql = strsql & ENFN(1991583)
            strsql = strsql & ENFN(1991761)
            strsql = strsql & ENFN(1991888)
            strsql = strsql & ENFN(1992040)
            strsql = strsql & ENFN(1989538)
            strsql = strsql & ENFN(1989712)
            strsql = strsql & ENFN(1989848)
            strsql = strsql & ENFN(1992174)
            strsql = strsql & ENFN(1992310)
            strsql = strsql & ENFN(1990268)
            strsql = strsql & ENFN(1990400)
            strsql = strsql & ENFN(1990540)
            strsql = strsql & ENFN(1992476)
            strsql = strsql & ENFN(1992581)
            strsql = strsql & ENFN(1992706)
            strsql = strsql & ENFN(1992819)
            strsql = strsql & ENFN(1992987)
            strsql = strsql & ENFN(1991276)
            strsql = strsql & ENFN(1993106)
            ' The company code is quote-escaped in the same way as in the first query.
            strsql = strsql & ENFN(1993151) & Replace(gsCompanyCode, "'", "''") & ENFN(4414)
            strsql = strsql & ENFN(1993196)

            ' The token, log and encryption steps repeat here, so strSqlToken is replaced with a
            ' new value before this query runs.
            If CDbl(strSqlEncryptFlag) = 1 Then
                strSqlToken = CStr(Rnd())
                strsql = strsql & ENFN(38018) & strSqlToken
                Logger.WriteLog(LogCategory.Debug, ENFN(38023) & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, ENFN(38056))
            End If

            ' strResult is passed again after the first call, so it may still hold whatever the
            ' earlier GetDataTable call left in it.
            CLmastTbl = GetDataTable(strsql, strDbConnection, strDbSchema, strQueryTimeOut(0), strResult, strSqlEncryptFlag)

            ' The If operator avoids reading DefaultView on a Nothing table and clears the grid in
            ' that case.
            loUsrSpecDetails.grConcddother.DataSource = If(CLmastTbl Is Nothing, Nothing, CLmastTbl.DefaultView)

            If Not CLmastTbl Is Nothing Then
                If CLmastTbl.Rows.Count > 0 Then
                    Call SetCLmastGridFeatures(loUsrSpecDetails.grConcddother.DefaultView)
                    Call SetRepoGridLookupEdit(ENFN(1987593), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987616), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987651), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987700), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987731), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987768), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987797), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987824), "", ENFN(2193), "")
                    ' This is the only lookup setup that differs from the first grid's list, using
                    ' ENFN(1988611) in place of ENFN(1987851).
                    Call SetRepoGridLookupEdit(ENFN(1988611), "", ENFN(2193), "")
                    Call SetRepoGridLookupEdit(ENFN(1987884), "", ENFN(2193), "")

                    ' The column setup mirrors grvwcdd except for the DateTime format type and the
                    ' editor on the ENFN(1988149) column.
                    With loUsrSpecDetails.grvwcddother
                        .Columns(ENFN(1987528)).ColumnEdit = Me.repotxtkrapan
                        .Columns(ENFN(1987549)).ColumnEdit = Me.clmastbarett
                        .Columns(ENFN(1497928)).ColumnEdit = Me.repochkitmpri
                        .Columns(ENFN(1709717)).ColumnEdit = Me.repochkhuc
                        .Columns(ENFN(1783400)).ColumnEdit = Me.repochkctc
                        .Columns(ENFN(1987923)).ColumnEdit = Me.repoGridLkpEdt
                        .Columns(ENFN(1987948)).ColumnEdit = Me.repoGridLkpEdt
                        .Columns(ENFN(1987973)).ColumnEdit = Me.repochkctc
                        .Columns(ENFN(1487119)).ColumnEdit = Me.repoItemEdit1
                        .Columns(ENFN(1988000)).ColumnEdit = Me.repoItemEdit2
                        .Columns(ENFN(1713153)).ColumnEdit = Me.repoItemEdit3
                        .Columns(ENFN(1988041)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1988041)).DisplayFormat.FormatString = ENFN(1238486)

                        .Columns(ENFN(1988068)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1988068)).DisplayFormat.FormatString = ENFN(1238486)

                        .Columns(ENFN(1783189)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1783189)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1783550)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1783550)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1988099)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1988099)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1988126)).ColumnEdit = Me.clmastchkto
                        .Columns(ENFN(1988126)).DisplayFormat.FormatString = ENFN(1238486)
                        .Columns(ENFN(1988149)).ColumnEdit = Me.rpolkpdtuserct
                        .Columns(ENFN(1988178)).OptionsColumn.AllowEdit = False
                        .Columns(ENFN(1988203)).OptionsColumn.AllowEdit = False
                        .Columns(ENFN(1987948)).Visible = False

                    End With
                End If

                ' As with the first grid, the table is disposed after binding, whether or not it
                ' held rows.
                CLmastTbl.Dispose()
            End If

        Catch ex As Exception
            ' ShowErrorMessage receives Nothing as its second argument, and the method returns
            ' normally after reporting the error.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
