' Fills four grids on the loUsrNSDLDetails control with the NSDL records of one entity: main
' details, accounts, fees and coparceners. Every section follows the same steps: build a SELECT
' filtered by ent_id and ordered by created_date_time, optionally tag, log and encrypt it, fetch
' it through DBEngine.GetDataTable, bind the DefaultView, then call setNSDLGrids for that grid.
' Each section runs in its own Try, and a failure in any of the first three ends the method.
' Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports CDS
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports System
Imports System.Data

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form mode, read by setConNSDLSMSDetails_New to choose how the main-details query is built.
    ''' </summary>
    Friend msFormMode As String
    ''' <summary>
    ''' Read together with msFormMode to pick the main-details query branch.
    ''' </summary>
    Friend mbDataExists As Boolean

    ''' <summary>
    ''' The sections run in a fixed order: main details, accounts, fees, coparceners; lsSQL and
    ''' lsErrMsg are reused across all of them.
    ''' </summary>
    Private Sub setConNSDLSMSDetails_New(ByVal liEntID As Integer, ByVal lsClientCode As String)

        Dim lsSQL As String = ""
        Dim lsErrMsg As String = ""
        Try

            ' Main Details
            Dim loDTMain As DataTable = Nothing
            ' Only this mode consults mbDataExists; any other mode always uses the
            ' client_nsdl_detail query built in the Else branch.
            If msFormMode = "" Then
                If Not mbDataExists Then
                    lsSQL = String.Empty
                    lsSQL += ""
                    lsSQL += ""
                    lsSQL += ""
                Else
                    lsSQL = String.Empty
                    lsSQL += " SELECT "
                    lsSQL += " 	d.ROWID, "
                    lsSQL += " 	   d.* "
                    ' liEntID is concatenated as an integer, so 42 yields "WHERE d.ent_id = 42
                    ' ORDER BY ...".
                    lsSQL = lsSQL & " FROM 	client_nsdl_detail d WHERE d.ent_id = " & liEntID & " ORDER BY d.created_date_time "
                End If
            Else
                lsSQL = String.Empty
                lsSQL += " SELECT "
                lsSQL += " 	d.ROWID, "
                lsSQL += " 	   d.* "
                lsSQL = lsSQL & " FROM 	client_nsdl_detail d WHERE d.ent_id = " & liEntID & " ORDER BY d.created_date_time "
            End If
            ' CDbl throws when mcCOMMON_CONSTANTS is not numeric, which sends control to the Catch
            ' and skips every later section.
            If CDbl(mcCOMMON_CONSTANTS) = 1 Then
                ' Rnd returns a Single in [0, 1), so text such as "0.7055475" is appended to the
                ' end of the statement before logging.
                mcEncryption = CStr(Rnd())
                lsSQL = lsSQL + "" + mcEncryption
                ' The log receives the plain statement, because encryption happens only on the
                ' next line.
                Logger.WriteLog(LogCategory.Sql, "" + lsSQL)
                lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "<SQL_ENCRYPTION_KEY>")
            End If
            ' The same connection, command and first data adapter (lscen_da(0)) are passed for
            ' every query in this method.
            loDTMain = DBEngine.GetDataTable(lsSQL, lscen_con, lscen_cmd, lscen_da(0), lsErrMsg, mcCOMMON_CONSTANTS)

            If loDTMain IsNot Nothing Then
                ' With zero rows the grid keeps whatever DataSource it already had, so old data
                ' can remain visible.
                If loDTMain.Rows.Count > 0 Then
                    loUsrNSDLDetails.grconnsdlsmsdetails.DataSource = loDTMain.DefaultView
                End If

                loDTMain.Dispose()
            End If

            setNSDLGrids("grconnsdlsmsdetails")

        Catch ex As Exception
            ' Exiting here means the account, fee and coparcener grids are not loaded when the
            ' main query fails.
            HandleException(ex, Nothing)
            Exit Sub
        End Try

        ' Child one
        Try

            Dim loDTChild As DataTable = Nothing
            lsSQL = String.Empty
            lsSQL = " SELECT "
            lsSQL += " 	a.rowid, "
            lsSQL += " 	   a.* "
            lsSQL += " FROM"
            ' The accounts query has the same shape as the main one: rowid plus all columns for
            ' ent_id, oldest first.
            If Not mbDataExists Then
                lsSQL += ""
            Else
                lsSQL += ""
            End If
            lsSQL += " 	client_nsdl_acc a"
            lsSQL += ""
            lsSQL = lsSQL & " WHERE a.ent_id = " & liEntID & ""
            lsSQL += ""
            lsSQL += ""
            lsSQL += " ORDER BY a.created_date_time "
            If CDbl(mcCOMMON_CONSTANTS) = 1 Then
                mcEncryption = CStr(Rnd())
                lsSQL = lsSQL + "" + mcEncryption
                Logger.WriteLog(LogCategory.Sql, "" + lsSQL)
                lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "<SQL_ENCRYPTION_KEY>")
            End If
            loDTChild = DBEngine.GetDataTable(lsSQL, lscen_con, lscen_cmd, lscen_da(0), lsErrMsg, mcCOMMON_CONSTANTS)

            If loDTChild IsNot Nothing Then
                If loDTChild.Rows.Count > 0 Then
                    loUsrNSDLDetails.grConnsdlpoadet.DataSource = loDTChild.DefaultView

                    ' The repository lookup editor is configured only when at least one account
                    ' row was bound.
                    SetRepoGridLookupEdit("", "", "", "")

                End If
                loDTChild.Dispose()
            End If

            setNSDLGrids("grConnsdlpoadet")

        Catch ex As Exception
            ' Exiting here skips the fee and coparcener sections.
            HandleException(ex, Nothing)
            Exit Sub
        End Try

        Try

            Dim loDTChild As DataTable = Nothing
            lsSQL = String.Empty
            lsSQL += " SELECT "
            lsSQL += " 	a.rowid, "
            lsSQL += " 	   a.* "
            lsSQL = lsSQL & " FROM 	client_nsdl_fees_dtls a WHERE a.ent_id = " & liEntID & ""
            lsSQL += " ORDER BY a.created_date_time "
            If CDbl(mcCOMMON_CONSTANTS) = 1 Then
                mcEncryption = CStr(Rnd())
                lsSQL = lsSQL + "" + mcEncryption
                Logger.WriteLog(LogCategory.Sql, "" + lsSQL)
                lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "<SQL_ENCRYPTION_KEY>")
            End If
            loDTChild = DBEngine.GetDataTable(lsSQL, lscen_con, lscen_cmd, lscen_da(0), lsErrMsg, mcCOMMON_CONSTANTS)

            ' The fallback in the Else runs only when GetDataTable returns Nothing, not when it
            ' returns an empty table.
            If loDTChild IsNot Nothing Then
                If loDTChild.Rows.Count > 0 Then
                    loUsrNSDLDetails.grconnsdlfeesdetails.DataSource = loDTChild.DefaultView
                End If
                loDTChild.Dispose()
            Else

                lsSQL = String.Empty
                ' Single quotes in gsBranchCode are doubled before embedding, so O'Neil becomes
                ' 'O''Neil' in the WHERE clause.
                lsSQL = lsSQL & " SELECT * FROM branch_epf e where e.branch_code = '" & Replace(CStr(gsBranchCode), "'", "''") & "' "
                If CDbl(mcCOMMON_CONSTANTS) = 1 Then
                    mcEncryption = CStr(Rnd())
                    lsSQL = lsSQL + "" + mcEncryption
                    Logger.WriteLog(LogCategory.Sql, "" + lsSQL)
                    lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "<SQL_ENCRYPTION_KEY>")
                End If
                loDTChild = DBEngine.GetDataTable(lsSQL, lscen_con, lscen_cmd, lscen_da(0), lsErrMsg, mcCOMMON_CONSTANTS)
                ' In this fallback the table is disposed only when it has rows; otherwise it is
                ' left as is.
                If loDTChild IsNot Nothing AndAlso loDTChild.Rows.Count > 0 Then
                    loUsrNSDLDetails.grconnsdlfeesdetails.DataSource = loDTChild.DefaultView
                    loDTChild.Dispose()
                End If
            End If

            ' setNSDLGrids runs for the fee grid whichever query filled it, or when neither query
            ' did.
            setNSDLGrids("grconnsdlfeesdetails")
            setNSDLGrids("")

        Catch ex As Exception
            ' Exiting here skips the coparcener section.
            HandleException(ex, Nothing)
            Exit Sub
        End Try

        Try

            Dim loDTChild As DataTable = Nothing
            lsSQL = String.Empty
            lsSQL += " SELECT "
            lsSQL += "     a.rowid,                                                        "
            lsSQL += "  	a.* "
            ' The coparcener query uses the same ent_id filter and created_date_time ordering as
            ' the other child tables.
            lsSQL = lsSQL & " FROM  client_nsdl_coparcener a  WHERE a.ent_id = " & liEntID & ""
            lsSQL += " ORDER BY a.created_date_time "
            If CDbl(mcCOMMON_CONSTANTS) = 1 Then
                mcEncryption = CStr(Rnd())
                lsSQL = lsSQL + "" + mcEncryption
                Logger.WriteLog(LogCategory.Sql, "" + lsSQL)
                lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "<SQL_ENCRYPTION_KEY>")
            End If
            loDTChild = DBEngine.GetDataTable(lsSQL, lscen_con, lscen_cmd, lscen_da(0), lsErrMsg, mcCOMMON_CONSTANTS)

            If loDTChild IsNot Nothing Then
                If loDTChild.Rows.Count > 0 Then
                    loUsrNSDLDetails.grconnsdlcoparcener.DataSource = loDTChild.DefaultView
                End If

                loDTChild.Dispose()
            End If

            setNSDLGrids("grconnsdlcoparcener")
            ' Because of Option Compare Text, this gcLotSize test ignores case.
            If gcLotSize = "" Then

                ' Columns(...) looks a column up by field name. If the lookup finds no column,
                ' setting Visible fails and control jumps to the Catch, skipping the lookup setup
                ' below.
                CType(loUsrNSDLDetails.grvwnsdlcoparcener, ColumnView).Columns("").Visible = False
                CType(loUsrNSDLDetails.grvwnsdlcoparcener, ColumnView).Columns("").Visible = False
                CType(loUsrNSDLDetails.grvwnsdlcoparcener, ColumnView).Columns("").Visible = False
                CType(loUsrNSDLDetails.grvwnsdlcoparcener, ColumnView).Columns("").Visible = False
                CType(loUsrNSDLDetails.grvwnsdlcoparcener, ColumnView).Columns("").Visible = False

            End If

            ' These six lookup-editor setups run whether or not any coparcener rows were bound.
            SetRepoGridLookupEdit("", "", "", "")

            SetRepoGridLookupEdit("", "", "", "")

            SetRepoGridLookupEdit("", "", "", "")

            SetRepoGridLookupEdit("", "", "", "")

            SetRepoGridLookupEdit("", "", "", "")

            SetRepoGridLookupEdit("", "", "", "")

        Catch ex As Exception
            ' As the last section, this handler needs no Exit Sub; control simply leaves the
            ' method.
            HandleException(ex, Nothing)
        End Try

    End Sub

End Class
