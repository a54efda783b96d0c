' Double-clicking a client code in the verification grid loads that client's active contract rows
' into five read-only detail grids: jobbing, delivery, turnover, extra and carry forward. Each
' grid gets its own query, but all five SQL texts are built identically. For an Oracle database a
' random suffix is appended and the text is passed through CommonCryptoEngine.EncryptSql before
' ReadData runs it. The handler reads shared state (mcOption, gcDBChoice, BitKey,
' Iniatilizationvector, ConnectionStringValue) and overwrites gcRandomNo. A wait dialog covers the
' loading and is disposed before the last query runs, or in the Catch.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity
Imports CCMService
Imports CCMService.Common
Imports TORVEDOR
Imports System.Security.Cryptography
Imports DevExpress.Utils
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraSpellChecker.Native.Styles
Imports CCMService.Service
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Security
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Charts.Model
Imports DevExpress.Xpo.DB.Helpers
Partial Public Class frmLDBrokSlabClientverify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs only for a double-click on the clientcode column while the form is not in "NEW" mode.
    ''' The five grids are then filled in a fixed order, each with its own ReadData round trip.
    ''' </summary>
    Private Sub grVwBrokVerifyClient_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grVwBrokVerifyClient.DoubleClick
        ' Option Compare Text makes this comparison case-insensitive, so a field named
        ' "ClientCode" also passes. A double-click on any other column does nothing and shows no
        ' dialog.
        If grVwBrokVerifyClient.FocusedColumn.FieldName <> "clientcode" Then
            Exit Sub
        End If
        ' mcOption is form-level state set outside this handler. When it equals "NEW", with any
        ' letter case, no detail grid is touched, so they keep whatever they showed before.
        If mcOption = "NEW" Then
            Exit Sub
        End If
        ' Convert.ToString turns a Nothing or DBNull cell into an empty string, so the queries
        ' still run in that case rather than throwing here.
        Dim mcWhereCnd As String = Convert.ToString(grVwBrokVerifyClient.GetRowCellValue(grVwBrokVerifyClient.FocusedRowHandle, "clientcode"))
        Dim wait As WaitDialogForm = Nothing
        ' The dialog is created only after both guard checks, so neither early exit leaves a
        ' dialog open. Its caption shows the code being loaded.
        wait = New WaitDialogForm("Please Wait ..", "Loading Client Records " & mcWhereCnd)
        Try
            Dim DtT As New DataTable
            Dim lcSelectSql As String = ""
            Dim mcReturn As String = ""
            Dim lccategory As String = ""
            Dim lbretStat As Boolean = False
            lcSelectSql = ""
            ' Each row of SA_Contract with Status '01' for the client yields scheme, slab,
            ' effective date, exchange, segment and option. Correlated subqueries add three
            ' display columns: client name, exchange company name and category.
            lcSelectSql = lcSelectSql & "Select Scheme_name,Slab_code,AA.Effect_date, "
            ' The client name comes from the client table only when that client's Status is '01',
            ' with INITCAP applied. For any other status the column comes back null.
            lcSelectSql = lcSelectSql & "(Select INITCap(C.Clientname) From client C Where C.Status = '01' "
            lcSelectSql = lcSelectSql & "AND C.Clientcode = AA.Clientcode) Clientname,AA.Clientcode,Exchange,Segment,Option, "
            lcSelectSql = lcSelectSql & "(Select INITCAP(B.Exchgcompname) Exchgcompname From Exchange B Where B.Recstatus = '01'"
            lcSelectSql = lcSelectSql & " AND B.Exchange = AA.Exchange) Exchg_compName, "
            ' Category takes STENTEXTFIELD from the STENTLISTM row with TAXFIELDCODE 'CATFLAG'
            ' whose TAXENTRYDATE is the latest such date for this client. Older CATFLAG entries
            ' are ignored.
            lcSelectSql = lcSelectSql & "(Select STENTEXTFIELD From dbo.STENTLISTM ST Where ST.TAXFIELDCODE='CATFLAG'"
            lcSelectSql = lcSelectSql & " AND ST.TAXENTRYDATE=(SELECT MAX(XT.TAXENTRYDATE) FROM STENTLISTM XT "
            lcSelectSql = lcSelectSql & "WHERE XT.TAXFIELDCODE='CATFLAG' AND  XT.STENTCODE=AA.Clientcode ) AND ST.STENTCODE=AA.Clientcode) Category "
            ' Doubling single quotes keeps the code inside the string literal. A code such as
            ' AB'12 becomes AB''12 in the SQL.
            lcSelectSql = lcSelectSql & "From SA_Contract AA Where AA.Status = '01' AND AA.Clientcode = '" & mcWhereCnd.Replace("'", "''") & "' "
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            ' The trailing space after Segment separates the sort clause from the random suffix
            ' appended in the Oracle branch.
            lcSelectSql = lcSelectSql & "Order By Exchange,Segment "
            ' Also case-insensitive under Option Compare Text. For any other gcDBChoice value, the
            ' plain SQL text goes straight to ReadData.
            If gcDBChoice = "ORACLE" Then
                ' Rnd returns a Single in [0, 1), so the text gains a suffix such as 0.7055475
                ' after "Order By Exchange,Segment ". The value is stored in the shared
                ' gcRandomNo, which each of the five queries overwrites.
                gcRandomNo = CStr(Rnd())
                lcSelectSql = lcSelectSql & "" & gcRandomNo
                ' The statement is logged at Debug level twice, once before and once after
                ' EncryptSql, so both forms appear in the log.
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
                lcSelectSql = CommonCryptoEngine.EncryptSql(lcSelectSql, "")
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
            End If
            ' The same key, initialization vector and first connection string are used for all
            ' five reads. If ReadData returned Nothing, the .DefaultView access on the next line
            ' would throw and land in the Catch.
            DtT = ReadData(lcSelectSql, BitKey, Iniatilizationvector, ConnectionStringValue(0), mcReturn, gcDBChoice)
            ' Binding to DefaultView lets the grid sort and filter through the view without
            ' changing the table.
            grConJobbing.DataSource = DtT.DefaultView
            ' Editing is switched off on every detail grid, so rows shown here cannot be changed
            ' in place. ColumnAutoWidth fits the columns to the grid width.
            grVwJobbing.OptionsBehavior.Editable = False
            grVwJobbing.OptionsView.ColumnAutoWidth = True
            ' Clearing the local reference does not affect the grid, which still holds the view
            ' and through it the table.
            DtT = Nothing
            lcSelectSql = ""
            ' The delivery grid's query is the same text as the jobbing one, so both grids show
            ' the same contract rows for the client.
            lcSelectSql = lcSelectSql & "Select Scheme_name,Slab_code,AA.Effect_date, "
            lcSelectSql = lcSelectSql & "(Select INITCap(C.Clientname) From client C Where C.Status = '01' "
            lcSelectSql = lcSelectSql & "AND C.Clientcode = AA.Clientcode) Clientname,AA.Clientcode,Exchange,Segment,Option, "
            lcSelectSql = lcSelectSql & "(Select INITCAP(B.Exchgcompname) Exchgcompname From Exchange B Where B.Recstatus = '01'"
            lcSelectSql = lcSelectSql & " AND B.Exchange = AA.Exchange) Exchg_compName, "
            lcSelectSql = lcSelectSql & "(Select STENTEXTFIELD From dbo.STENTLISTM ST Where ST.TAXFIELDCODE='CATFLAG'"
            lcSelectSql = lcSelectSql & " AND ST.TAXENTRYDATE=(SELECT MAX(XT.TAXENTRYDATE) FROM STENTLISTM XT "
            lcSelectSql = lcSelectSql & "WHERE XT.TAXFIELDCODE='CATFLAG' AND  XT.STENTCODE=AA.Clientcode ) AND ST.STENTCODE=AA.Clientcode) Category "
            lcSelectSql = lcSelectSql & "From SA_Contract AA Where AA.Status = '01' AND AA.Clientcode = '" & mcWhereCnd.Replace("'", "''") & "' "
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & "Order By Exchange,Segment "
            If gcDBChoice = "ORACLE" Then
                gcRandomNo = CStr(Rnd())
                lcSelectSql = lcSelectSql & "" & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
                lcSelectSql = CommonCryptoEngine.EncryptSql(lcSelectSql, "")
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
            End If
            ' This is a second, independent read; it does not reuse the table bound to the jobbing
            ' grid.
            DtT = ReadData(lcSelectSql, BitKey, Iniatilizationvector, ConnectionStringValue(0), mcReturn, gcDBChoice)
            grConDelivery.DataSource = DtT.DefaultView
            grVwDelivery.OptionsBehavior.Editable = False
            grVwDelivery.OptionsView.ColumnAutoWidth = True
            DtT = Nothing
            lcSelectSql = ""
            ' The turnover grid's query repeats the same SELECT, filter and ordering.
            lcSelectSql = lcSelectSql & "Select Scheme_name,Slab_code,AA.Effect_date, "
            lcSelectSql = lcSelectSql & "(Select INITCap(C.Clientname) From client C Where C.Status = '01' "
            lcSelectSql = lcSelectSql & "AND C.Clientcode = AA.Clientcode) Clientname,AA.Clientcode,Exchange,Segment,Option, "
            lcSelectSql = lcSelectSql & "(Select INITCAP(B.Exchgcompname) Exchgcompname From Exchange B Where B.Recstatus = '01'"
            lcSelectSql = lcSelectSql & " AND B.Exchange = AA.Exchange) Exchg_compName, "
            lcSelectSql = lcSelectSql & "(Select STENTEXTFIELD From dbo.STENTLISTM ST Where ST.TAXFIELDCODE='CATFLAG'"
            lcSelectSql = lcSelectSql & " AND ST.TAXENTRYDATE=(SELECT MAX(XT.TAXENTRYDATE) FROM STENTLISTM XT "
            lcSelectSql = lcSelectSql & "WHERE XT.TAXFIELDCODE='CATFLAG' AND  XT.STENTCODE=AA.Clientcode ) AND ST.STENTCODE=AA.Clientcode) Category "
            lcSelectSql = lcSelectSql & "From SA_Contract AA Where AA.Status = '01' AND AA.Clientcode = '" & mcWhereCnd.Replace("'", "''") & "' "
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & "Order By Exchange,Segment "
            If gcDBChoice = "ORACLE" Then
                gcRandomNo = CStr(Rnd())
                lcSelectSql = lcSelectSql & "" & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
                lcSelectSql = CommonCryptoEngine.EncryptSql(lcSelectSql, "")
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
            End If
            ' Any failure here leaves the jobbing and delivery grids already rebound, while this
            ' and the later grids keep their previous data.
            DtT = ReadData(lcSelectSql, BitKey, Iniatilizationvector, ConnectionStringValue(0), mcReturn, gcDBChoice)
            grConTurnOverBrok.DataSource = DtT.DefaultView
            grVwTurnOverBrok.OptionsBehavior.Editable = False
            grVwTurnOverBrok.OptionsView.ColumnAutoWidth = True
            DtT = Nothing
            lcSelectSql = ""
            ' The extra grid's query repeats the same SELECT, filter and ordering.
            lcSelectSql = lcSelectSql & "Select Scheme_name,Slab_code,AA.Effect_date, "
            lcSelectSql = lcSelectSql & "(Select INITCap(C.Clientname) From client C Where C.Status = '01' "
            lcSelectSql = lcSelectSql & "AND C.Clientcode = AA.Clientcode) Clientname,AA.Clientcode,Exchange,Segment,Option, "
            lcSelectSql = lcSelectSql & "(Select INITCAP(B.Exchgcompname) Exchgcompname From Exchange B Where B.Recstatus = '01'"
            lcSelectSql = lcSelectSql & " AND B.Exchange = AA.Exchange) Exchg_compName, "
            lcSelectSql = lcSelectSql & "(Select STENTEXTFIELD From dbo.STENTLISTM ST Where ST.TAXFIELDCODE='CATFLAG'"
            lcSelectSql = lcSelectSql & " AND ST.TAXENTRYDATE=(SELECT MAX(XT.TAXENTRYDATE) FROM STENTLISTM XT "
            lcSelectSql = lcSelectSql & "WHERE XT.TAXFIELDCODE='CATFLAG' AND  XT.STENTCODE=AA.Clientcode ) AND ST.STENTCODE=AA.Clientcode) Category "
            lcSelectSql = lcSelectSql & "From SA_Contract AA Where AA.Status = '01' AND AA.Clientcode = '" & mcWhereCnd.Replace("'", "''") & "' "
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & "Order By Exchange,Segment "
            If gcDBChoice = "ORACLE" Then
                gcRandomNo = CStr(Rnd())
                lcSelectSql = lcSelectSql & "" & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
                lcSelectSql = CommonCryptoEngine.EncryptSql(lcSelectSql, "")
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
            End If
            DtT = ReadData(lcSelectSql, BitKey, Iniatilizationvector, ConnectionStringValue(0), mcReturn, gcDBChoice)
            ' The grid control is named grConExtraBrok but its view is grVwExtra. Both names are
            ' used as they stand.
            grConExtraBrok.DataSource = DtT.DefaultView
            grVwExtra.OptionsBehavior.Editable = False
            grVwExtra.OptionsView.ColumnAutoWidth = True
            DtT = Nothing
            lcSelectSql = ""
            ' The carry-forward grid's query repeats the same SELECT, filter and ordering.
            lcSelectSql = lcSelectSql & "Select Scheme_name,Slab_code,AA.Effect_date, "
            lcSelectSql = lcSelectSql & "(Select INITCap(C.Clientname) From client C Where C.Status = '01' "
            lcSelectSql = lcSelectSql & "AND C.Clientcode = AA.Clientcode) Clientname,AA.Clientcode,Exchange,Segment,Option, "
            lcSelectSql = lcSelectSql & "(Select INITCAP(B.Exchgcompname) Exchgcompname From Exchange B Where B.Recstatus = '01'"
            lcSelectSql = lcSelectSql & " AND B.Exchange = AA.Exchange) Exchg_compName, "
            lcSelectSql = lcSelectSql & "(Select STENTEXTFIELD From dbo.STENTLISTM ST Where ST.TAXFIELDCODE='CATFLAG'"
            lcSelectSql = lcSelectSql & " AND ST.TAXENTRYDATE=(SELECT MAX(XT.TAXENTRYDATE) FROM STENTLISTM XT "
            lcSelectSql = lcSelectSql & "WHERE XT.TAXFIELDCODE='CATFLAG' AND  XT.STENTCODE=AA.Clientcode ) AND ST.STENTCODE=AA.Clientcode) Category "
            lcSelectSql = lcSelectSql & "From SA_Contract AA Where AA.Status = '01' AND AA.Clientcode = '" & mcWhereCnd.Replace("'", "''") & "' "
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & ""
            lcSelectSql = lcSelectSql & "Order By Exchange,Segment "
            ' The dialog closes here, before the fifth query is encoded and read, so the
            ' carry-forward load runs with no wait dialog on screen.
            wait.Dispose()
            If gcDBChoice = "ORACLE" Then
                gcRandomNo = CStr(Rnd())
                lcSelectSql = lcSelectSql & "" & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
                lcSelectSql = CommonCryptoEngine.EncryptSql(lcSelectSql, "")
                Logger.WriteLog(LogCategory.Debug, "" & lcSelectSql)
            End If
            ' This is the last of the five reads and follows the same Oracle handling as the
            ' earlier ones.
            DtT = ReadData(lcSelectSql, BitKey, Iniatilizationvector, ConnectionStringValue(0), mcReturn, gcDBChoice)
            ' Unlike the other four, DtT is not cleared after this binding. The grid keeps its
            ' reference through the bound view either way.
            grConCarryForward.DataSource = DtT.DefaultView
            ' The carry-forward grid gets the same read-only, auto-width settings as the other
            ' four.
            grVwCarry.OptionsBehavior.Editable = False
            grVwCarry.OptionsView.ColumnAutoWidth = True

        Catch ex As Exception
            ' Disposing here ensures a failure in any query or binding does not leave the dialog
            ' on screen. The exception then goes to the shared handler together with this form.
            wait.Dispose()
            Unhandled_exception_Handling(ex, Me)
        End Try
    End Sub
End Class
