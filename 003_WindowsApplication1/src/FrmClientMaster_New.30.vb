' Loads the guardian rows for the current client into the CDSL guardian grid on the client master
' form. ShowcdslnmguardianRecord builds a SQL string from fragments returned by
' ClsLdDataTypeHelper.fetch, with the form's mnpcommonclientnumber spliced in. When
' gs_databasename matches a fetched value, it appends a random suffix and encrypts the text before
' running it through oSDataRead. It then binds the result to loUsrCDSLDetails, calls setCDSLGrids
' and applies one format to each of the listed guardian columns. Option Compare Text makes every
' plain string comparison here, such as the database-name test, case-insensitive.
Option Compare Text

Imports CommonAPI
Imports DevExpress.Utils
Imports DevExpress.Utils.Commands.CommandCore
Imports DevExpress.Utils.Behaviors
Imports System.Data.OleDb
Imports DevExpress.XtraReports
Imports DevExpress.Spreadsheet
Imports System.Text.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports CCMService.ClientDataContract
Imports DevExpress.Export.Xl
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet.Export
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraScheduler.Native
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.XtraSplashScreen
Imports DevExpress.CodeParser
Imports CCMService.Utility
Imports CCMService.Authentication

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Reads shared form state (mnpcommonclientnumber, gs_databasename, gsLDDataUserName,
    ''' gsCoreUserScheme) and writes the form field rnd1. It must run after mnpcommonclientnumber
    ''' holds the client to show and after loUsrCDSLDetails exists, because both are used without
    ''' checks.
    ''' </summary>
    Sub ShowcdslnmguardianRecord()

        Dim loSerial As Integer = 0
        Dim lsSql As String = ""
        Dim lsWhere As String = String.Empty
        Dim loCommonFunction As New LDcommonFunctions
        Dim loDt As New DataTable()
        loDt = Nothing
        Try
            ' The query text is only the concatenation of the fetched fragments in this order.
            ' Reordering or dropping a fetch call changes the SQL that is sent.
            lsSql = ""
            lsSql += ClsLdDataTypeHelper.fetch(2338575)
            lsSql += ClsLdDataTypeHelper.fetch(2338821)
            lsSql += ClsLdDataTypeHelper.fetch(2338977)
            lsSql += ClsLdDataTypeHelper.fetch(2339137)
            lsSql += ClsLdDataTypeHelper.fetch(2339289)
            lsSql += ClsLdDataTypeHelper.fetch(2339441)
            lsSql += ClsLdDataTypeHelper.fetch(2339593)
            lsSql += ClsLdDataTypeHelper.fetch(2339745)
            lsSql += ClsLdDataTypeHelper.fetch(2339891)
            lsSql += ClsLdDataTypeHelper.fetch(2340021)
            lsSql += ClsLdDataTypeHelper.fetch(2340159)
            lsSql += ClsLdDataTypeHelper.fetch(2340293)
            lsSql += ClsLdDataTypeHelper.fetch(2340423)
            lsSql += ClsLdDataTypeHelper.fetch(2340561)
            lsSql += ClsLdDataTypeHelper.fetch(2340691)
            lsSql += ClsLdDataTypeHelper.fetch(2340816)
            lsSql += ClsLdDataTypeHelper.fetch(2340954)
            lsSql += ClsLdDataTypeHelper.fetch(2341086)
            lsSql += ClsLdDataTypeHelper.fetch(2341322)
            lsSql += ClsLdDataTypeHelper.fetch(2341441)
            lsSql += ClsLdDataTypeHelper.fetch(2341589)
            lsSql += ClsLdDataTypeHelper.fetch(2341749)
            lsSql += ClsLdDataTypeHelper.fetch(2341883)
            lsSql += ClsLdDataTypeHelper.fetch(2342023)
            lsSql += ClsLdDataTypeHelper.fetch(2342159)
            lsSql += ClsLdDataTypeHelper.fetch(2342289)
            ' The client number is inserted as raw text between two fragments, with no parameter.
            ' Any value in mnpcommonclientnumber becomes part of the statement exactly as written.
            lsSql += ClsLdDataTypeHelper.fetch(2342465) & mnpcommonclientnumber & ClsLdDataTypeHelper.fetch(2342562)
            lsSql += ClsLdDataTypeHelper.fetch(2342643)
            lsSql += ClsLdDataTypeHelper.fetch(2342752)
            ' Because of Option Compare Text, a database name that differs from the fetched value
            ' only in letter case still takes this branch.
            If gs_databasename = ClsLdDataTypeHelper.fetch(38015) Then
                ' Rnd returns a Single of at least 0 and below 1, for example 0.7055475. Its text
                ' form is appended after another fetched fragment, so each run sends different SQL
                ' text.
                rnd1 = Rnd()
                lsSql += ClsLdDataTypeHelper.fetch(38018) & rnd1
                Logger.WriteLog(LogCategory.Info, ClsLdDataTypeHelper.fetch(38023) & lsSql)
                ' The query is logged in plain form before encryption and again afterwards. The
                ' key passed to EncryptSql is itself a fetched value.
                lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, ClsLdDataTypeHelper.fetch(1253026))
                Logger.WriteLog(LogCategory.Info, ClsLdDataTypeHelper.fetch(38089) & lsSql)
            End If


            ' gsLDDataUserName is passed for both user arguments, the first entry of
            ' gsCoreUserScheme supplies the scheme, and lsWhere is empty, so no extra filter comes
            ' from here.
            loDt = oSDataRead(lsSql, gsLDDataUserName, gsLDDataUserName, gsCoreUserScheme(0), lsWhere, gs_databasename)

            ' There are three outcomes. With rows, the grid is bound to the table's DefaultView
            ' and made read-only. With zero rows, the grid is cleared. With Nothing, the grid
            ' keeps whatever DataSource it already had.
            If loDt IsNot Nothing Then
                If loDt.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslnmguardian.DataSource = loDt.DefaultView
                    loUsrCDSLDetails.grvwcdslnmguardian.OptionsBehavior.Editable = False
                Else
                    loUsrCDSLDetails.grconcdslnmguardian.DataSource = Nothing
                End If
            End If
            If loDt IsNot Nothing Then loDt.Dispose()
            ' setCDSLGrids runs on every path that reaches this line, whether the grid was bound,
            ' cleared or left unchanged.
            setCDSLGrids(ClsLdDataTypeHelper.fetch(2342835))

            ' The formats are applied whenever the grid has any DataSource. After a Nothing
            ' result, that can be the binding left from an earlier call.
            If loUsrCDSLDetails.grconcdslnmguardian.DataSource IsNot Nothing Then
                ' Each of these calls passes the same second fetched value. Only the first
                ' argument, the column selector, changes, so every listed guardian column receives
                ' one shared format.
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2249106), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2249176), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338314), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338331), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338348), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(1253637), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(1253652), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(1253667), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2246239), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2246268), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(1253703), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(1253720), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2246281), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(1253807), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338390), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(1253843), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338407), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2246370), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338446), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2246393), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338473), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2246410), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2246671), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338486), ClsLdDataTypeHelper.fetch(2246215))
                SetGuardianColumnFormat(ClsLdDataTypeHelper.fetch(2338517), ClsLdDataTypeHelper.fetch(2246215))
            End If
        Catch ex As Exception
            ' Any exception from the fetches, the encryption, the read or the grid calls stops the
            ' remaining steps. ErrorHandler then receives it with Nothing as its second argument.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
