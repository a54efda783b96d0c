' Builds report queries by joining fixed SQL fragments with class-level fields and optional date
' filters. Each query is optionally wrapped with a random key and encrypted, then run through
' ExecuteQuery. The result table is added to the shared dsQuery, which is returned. StrSQL,
' dtQuery and dsQuery are reused by each method, so calls on one instance write to the same state.
' Option Compare Text makes comparisons such as gEncryption = "1" case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity
Imports System.Data.OleDb
Imports DevExpress.XtraEditors


Partial Public Class clsquery

    ''' <summary>
    ''' dtQuery holds only the latest result, while dsQuery collects every table the report methods
    ''' add and is the object they return.
    ''' </summary>
    Private dtQuery As DataTable
    Private dsQuery As DataSet
    ''' <summary>
    ''' These three strings are joined verbatim into the statement, unlike the date parameters,
    ''' whose quotes are doubled.
    ''' </summary>
    Private strElement As String
    Private StrTable As String
    Private StrColumn As String

#Region " DP Bank Modify Report "
    ''' <summary>
    ''' A p_EntireDate of 0 adds a from/to range in three places in the statement; any other value
    ''' leaves all three out, so the dates are ignored.
    ''' </summary>
    Public Function comrptBankModify(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet

        StrSQL = ""
        StrSQL = StrSQL & strElement
        StrSQL = StrSQL & "<SQL_PART_1>"
        StrSQL = StrSQL & "<SQL_PART_2>"
        StrSQL = StrSQL & "<SQL_PART_3>"
        StrSQL = StrSQL & "<SQL_PART_4>"
        StrSQL = StrSQL & "<SQL_PART_5>"
        StrSQL = StrSQL & "<SQL_PART_6>"
        StrSQL = StrSQL & "<SQL_PART_7>"
        StrSQL = StrSQL & "<SQL_PART_8>"
        StrSQL = StrSQL & "<SQL_PART_9>"
        StrSQL = StrSQL & "<SQL_PART_10>"
        StrSQL = StrSQL & "<SQL_PART_11>"
        StrSQL = StrSQL & "<SQL_PART_12>"
        ' Doubling single quotes keeps a value inside its SQL literal, so a'b becomes a''b.
        If p_EntireDate = 0 Then
            StrSQL = StrSQL & "<SQL_PART_13>" & Replace(p_FromDate, "'", "''") & "<SQL_PART_14>"
            StrSQL = StrSQL & "<SQL_PART_15>" & Replace(p_ToDate, "'", "''") & "<SQL_PART_16>"
        End If
        StrSQL = StrSQL & "<SQL_PART_17>"
        StrSQL = StrSQL & "<SQL_PART_18>"
        StrSQL = StrSQL & "<SQL_PART_19>"
        StrSQL = StrSQL & "<SQL_PART_20>"
        StrSQL = StrSQL & "<SQL_PART_21>"
        StrSQL = StrSQL & "<SQL_PART_22>"
        StrSQL = StrSQL & "<SQL_PART_23>"
        StrSQL = StrSQL & "<SQL_PART_24>"
        StrSQL = StrSQL & "<SQL_PART_25>"
        StrSQL = StrSQL & "<SQL_PART_26>"
        StrSQL = StrSQL & "<SQL_PART_27>"
        StrSQL = StrSQL & "<SQL_PART_28>"
        StrSQL = StrSQL & "<SQL_PART_29>"
        StrSQL = StrSQL & "<SQL_PART_30>"
        StrSQL = StrSQL & "<SQL_PART_31>"
        ' This second range pair must change in step with the first and third, or the parts of the
        ' statement filter different periods.
        If p_EntireDate = 0 Then
            StrSQL = StrSQL & "<SQL_PART_32>" & Replace(p_FromDate, "'", "''") & "<SQL_PART_14>"
            StrSQL = StrSQL & "<SQL_PART_33>" & Replace(p_ToDate, "'", "''") & "<SQL_PART_16>"
        End If
        StrSQL = StrSQL & "<SQL_PART_34>"
        StrSQL = StrSQL & "<SQL_PART_35>"
        StrSQL = StrSQL & "<SQL_PART_36>"
        StrSQL = StrSQL & "<SQL_PART_37>"
        StrSQL = StrSQL & "<SQL_PART_38>"
        StrSQL = StrSQL & "<SQL_PART_39>"
        StrSQL = StrSQL & "<SQL_PART_40>"
        StrSQL = StrSQL & "<SQL_PART_41>"
        StrSQL = StrSQL & "<SQL_PART_42>"
        StrSQL = StrSQL & "<SQL_PART_43>"
        If p_EntireDate = 0 Then
            StrSQL = StrSQL & "<SQL_PART_44>" & Replace(p_FromDate, "'", "''") & "<SQL_PART_45>"
            StrSQL = StrSQL & "<SQL_PART_46>" & Replace(p_ToDate, "'", "''") & "<SQL_PART_16>"
        End If
        StrSQL = StrSQL & "<SQL_PART_47>"
        StrSQL = StrSQL & StrTable
        StrSQL = StrSQL & "<SQL_PART_48>" & StrColumn
        StrSQL = StrSQL & "<SQL_PART_49>"
        StrSQL = StrSQL & "<SQL_PART_50>"
        StrSQL = StrSQL & "<SQL_PART_51>"

        ' p_condition comes from class scope, not the parameters, and is appended after every
        ' fixed fragment.
        StrSQL = StrSQL & p_condition

        ' With encryption on, a Rnd value in the range 0 to under 1 becomes gStrDecryptKey and is
        ' appended after a separator. It is encrypted with the statement, and the global keeps it
        ' readable afterwards.
        If clsMain.gEncryption = "1" Then
            clsMain.gStrDecryptKey = CStr(Rnd())
            StrSQL = StrSQL & "<KEY_SEPARATOR>" & clsMain.gStrDecryptKey
            Logger.WriteLog(LogCategory.Trace, "gStrDecryptKey:, " & StrSQL)

            StrSQL = CommonCryptoEngine.EncryptSql(StrSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Trace, "gEncryption2, " & StrSQL)
        End If


        ' The flag is passed along so ExecuteQuery can tell whether the text is encrypted.
        dtQuery = ExecuteQuery(StrSQL, clsMain.gEncryption)
        ' Nothing here empties dsQuery first, so each call adds another table beside the earlier
        ' ones.
        dsQuery.Tables.Add(dtQuery)

        Return dsQuery

    End Function
#End Region

#Region " DP Recovery Details "
    ''' <summary>
    ''' This takes the same path as the bank report, but its text uses neither the date parameters
    ''' nor p_condition.
    ''' </summary>
    Public Function comRptDpRecovery(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet

        StrSQL = ""

        StrSQL = StrSQL & strElement
        StrSQL = StrSQL & "<SQL_PART_52>"
        StrSQL = StrSQL & "<SQL_PART_53>"
        StrSQL = StrSQL & "<SQL_PART_54>"
        StrSQL = StrSQL & "<SQL_PART_55>"
        StrSQL = StrSQL & "<SQL_PART_56>"
        StrSQL = StrSQL & "<SQL_PART_4>" & StrTable
        StrSQL = StrSQL & "<SQL_PART_57>"
        StrSQL = StrSQL & "<SQL_PART_48>" & StrColumn
        StrSQL = StrSQL & "<SQL_PART_58>"
        StrSQL = StrSQL & "<SQL_PART_59>"

        If clsMain.gEncryption = "1" Then
            clsMain.gStrDecryptKey = CStr(Rnd())
            StrSQL = StrSQL & "<KEY_SEPARATOR>" & clsMain.gStrDecryptKey
            Logger.WriteLog(LogCategory.Trace, "gStrDecryptKey:, " & StrSQL)

            StrSQL = CommonCryptoEngine.EncryptSql(StrSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Trace, "gEncryption2, " & StrSQL)
        End If


        dtQuery = ExecuteQuery(StrSQL, clsMain.gEncryption)
        ' This table lands in the same dsQuery that comrptBankModify fills.
        dsQuery.Tables.Add(dtQuery)

        Return dsQuery

    End Function
#End Region

End Class
