' Fetches firm numbers through the service client and binds them to a grid and to a lookup combo
' that shows and stores the FirmNumber column. FillGridInt builds the query from stored query 163
' and, when gb.Uses is set, extends and encrypts it before the fetch. Errors go to
' gb.HandleException.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Utils
Imports DevExpress.Utils
Imports CCMService.Common

Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Holds the first fetch's table, which is the grid's data source.
    ''' </summary>
    Private dsConFirmNumber As DataTable

    Private Event FormEvent1 As FormEvent1EventHandler
    Private Event FormEvent2 As FormEvent2EventHandler
    Private Event FormEvent3 As FormEvent3EventHandler
    Private Event FormEvent4 As FormEvent4EventHandler
    Private Event FormEvent5 As FormEvent5EventHandler
    Private Event FormEvent6 As FormEvent6EventHandler
    Private Event FormEvent7 As FormEvent7EventHandler
    Private Event FormEvent8 As FormEvent8EventHandler

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMain.mnuCTCLTermMast
        End Get
    End Property

    Private Sub FillGridInt()

        Try
            Dim SqlQry As String = ""
            Dim ReturnMessage As String = ""
            SqlQry = LookUpEditValues.GetSQLQuery(163)

            ' Option Compare Text makes this match case-insensitive, so "true" also qualifies.
            If gb.Uses = "True" Then
                gb.rnd = Rnd()
                ' The random value is appended after query 164's text and also kept in gb.rnd.
                SqlQry = SqlQry & " union all " & LookUpEditValues.GetSQLQuery(164) & gb.rnd
                Logger.WriteLog(LogCategory.Debug, "SQL Query Rm : " & SqlQry)
                ' The query is logged both before and after encryption.
                SqlQry = CommonCryptoEngine.EncryptSql(SqlQry, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "SQL Query Ld : " & SqlQry)
            End If


            dsConFirmNumber = wcfserviceclient.GetDataSet(SqlQry, gb.Factory, gb.Projectcode, gb.Companycode(0), ReturnMessage, gb.Uses)

            grConFirmNumber.DataSource = dsConFirmNumber

            With CmboFirmNumber
                ' The combo is filled by a second service call with the same query, not from
                ' dsConFirmNumber.
                .Properties.DataSource = wcfserviceclient.GetDataSet(SqlQry, gb.Factory, gb.Projectcode, gb.Companycode(0), ReturnMessage, gb.Uses)
                .Properties.DisplayMember = "FirmNumber"
                .Properties.ValueMember = "FirmNumber"
            End With

        Catch ex As Exception
            gb.HandleException(ex, Me)

        End Try

    End Sub

End Class
