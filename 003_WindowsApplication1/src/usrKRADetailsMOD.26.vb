' Fills DevExpress lookup editors on the KRA details control with rows from mst_generalcode the
' first time each editor's window handle is created. Three handlers each serve one family of
' editors (risk category, father/spouse flag, father/spouse prefix) across several prefixed
' sections, telling them apart only through sender. Each builds a SELECT filtered by VCH_VALUE and
' an active status. Under the ORACLE setting, each query also gets a random trailer, is logged,
' and is passed through EncryptSql before DataModule.OraDtable runs it with the LDCOM connection
' settings. The result's DefaultView becomes the editor's data source, followed by column, value
' and display settings, and any exception goes to LDCOM.ErrHandler.
Option Compare Text
Imports CCMService.Entity
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LdSchil
Imports System.Net.WebRequestMethods
Imports CCMService.Common
Imports DevExpress.Utils

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Serves five risk-category editors; because sender is typed Object, .Properties is
    ''' late-bound, so a sender without that member throws and lands in the Catch.
    ''' </summary>
    Private Sub leRiskCategory_HandleCreated(sender As Object, e As EventArgs) Handles leRiskCategory.HandleCreated, leshRiskCategory.HandleCreated, lethRiskCategory.HandleCreated, leckpoaRiskCategory.HandleCreated, leckgurRiskCategory.HandleCreated
        Dim strQuery As String = ""
        Dim stropNo As String = ""
        Try
            With sender
                ' Loading only while no data source is bound keeps a re-created handle from
                ' re-querying and from appending duplicate lookup columns.
                If .Properties.DataSource Is Nothing Then
                    strQuery = " SELECT VCH_DESCRIPTION RiskCategory,VCH_CODE,	NUM_RANKNO FROM	mst_generalcode "
                    strQuery += " WHERE VCH_VALUE ='RiskRating'"
                    strQuery += " AND numstatusid = '1'  order by NUM_RANKNO"
                    ' Option Compare Text makes this match case-insensitive, so "oracle" also
                    ' takes this branch; the Rnd value follows "--", an SQL line comment, so it
                    ' changes the query text without changing the rows returned.
                    If LDCOM.SYSPARA = "ORACLE" Then
                        LDCOM.strRisK = CStr(Rnd())
                        strQuery = strQuery & " --" & LDCOM.strRisK
                        Logger.WriteLog(LogCategory.Sql, "Query : " & strQuery)
                        strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "c1")
                        Logger.WriteLog(LogCategory.Sql, "Encrypted Query : " & strQuery)
                    End If

                    .Properties.DataSource = DataModule.OraDtable(strQuery, LDCOM.dBUSER, LDCOM.dBPASS, LDCOM.dBNAME(0), stropNo, LDCOM.SYSPARA).DefaultView
                    ' Code is added first, so it is Columns(0) and gets hidden below; the list
                    ' then shows only the description while the edit value stays VCH_CODE.
                    .Properties.Columns.Add(New LookUpColumnInfo("VCH_CODE", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("RiskCategory", 10, "Description"))
                    .Properties.ValueMember = "VCH_CODE"
                    .Properties.DisplayMember = "RiskCategory"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            ' If OraDtable throws, DataSource is still Nothing, so the next handle creation for
            ' that editor tries the load again.
            LDCOM.ErrHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub leFatherSpouseFlag_HandleCreated(sender As Object, e As EventArgs) Handles leshFatherSpouseFlag.HandleCreated, lethFatherSpouseFlag.HandleCreated, leckpoaFatherSpouseFlag.HandleCreated, leckgurFatherSpouseFlag.HandleCreated
        Dim strQuery As String = ""
        Dim stropNo As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strQuery = " SELECT VCH_DESCRIPTION FatherSpouseFlag,	VCH_CODE "
                    strQuery += " FROM	mst_generalcode  WHERE VCH_VALUE ='NomineeSpouseFlag' AND numstatusid = '1' order by num_rankno "
                    If LDCOM.SYSPARA = "ORACLE" Then
                        LDCOM.strRisK = CStr(Rnd())
                        strQuery = strQuery & " --" & LDCOM.strRisK
                        Logger.WriteLog(LogCategory.Sql, "Query : " & strQuery)
                        strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "c1")
                        Logger.WriteLog(LogCategory.Sql, "Encrypted Query : " & strQuery)
                    End If

                    ' Same layout as the risk list: the hidden code column is the value, and rows
                    ' come ordered by num_rankno.
                    .Properties.DataSource = DataModule.OraDtable(strQuery, LDCOM.dBUSER, LDCOM.dBPASS, LDCOM.dBNAME(0), stropNo, LDCOM.SYSPARA).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("VCH_CODE", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("FatherSpouseFlag", 10, "Description"))
                    .Properties.ValueMember = "VCH_CODE"
                    .Properties.DisplayMember = "FatherSpouseFlag"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            LDCOM.ErrHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub leFatherSpousePrefix_HandleCreated(sender As Object, e As EventArgs) Handles leshFatherSpousePrefix.HandleCreated, lethFatherSpousePrefix.HandleCreated, leckpoaFatherSpousePrefix.HandleCreated, leckgurFatherSpousePrefix.HandleCreated
        Dim strQuery As String = ""
        Dim stropNo As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' VCH_CODE is selected but gets no lookup column, and without ORDER BY the row
                    ' order is whatever the database returns.
                    strQuery += " SELECT  VCH_CODE,VcH_DESCRIPTION  FatherSpousePrefix FROM	mst_generalcode "
                    strQuery += " WHERE VCH_VALUE ='NomineePrefix' AND numstatusid = '1' "
                    If LDCOM.SYSPARA = "ORACLE" Then
                        LDCOM.strRisK = CStr(Rnd())
                        strQuery = strQuery & " --" & LDCOM.strRisK
                        Logger.WriteLog(LogCategory.Sql, "Query : " & strQuery)
                        strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "c1")
                        Logger.WriteLog(LogCategory.Sql, "Encrypted Query : " & strQuery)
                    End If

                    .Properties.DataSource = DataModule.OraDtable(strQuery, LDCOM.dBUSER, LDCOM.dBPASS, LDCOM.dBNAME(0), stropNo, LDCOM.SYSPARA).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("FatherSpousePrefix", 10, "Prefix"))
                    .Properties.DisplayMember = "FatherSpousePrefix"
                    ' Value and display both use the description, so the editor's EditValue is the
                    ' prefix text itself rather than a code.
                    .Properties.ValueMember = "FatherSpousePrefix"
                    ' With the text editor disabled, a prefix can only be picked from the list,
                    ' not typed.
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LDCOM.ErrHandler(ex, Nothing)
        End Try
    End Sub
End Class
