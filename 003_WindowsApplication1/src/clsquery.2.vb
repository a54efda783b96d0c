' Builds and runs Oracle-style SQL for two list reports over appraisal requests, properties and
' re-loan notices, and returns the rows in a DataSet. Each function assembles one statement in the
' shared strS buffer. It combines the class's common fragments (str_BasicSQL, str_StartSql,
' str_EndSql), fixed outer joins, an optional print-period filter and the caller's p_condition.
' For an ODBC connection, the statement gets a random trailing comment and is encrypted before it
' is sent. The result table is added to the shared dsData field, which is then returned.
Option Compare Text
Option Explicit On
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports CCMService.Common
Imports TORVEDOR
Partial Public Class clsquery
    ''' <summary>
    ''' Working buffer shared by the query builders; each function resets it to "" first, so its
    ''' content lasts for one call only.
    ''' </summary>
    Private strS As String
    Private dtTable As DataTable
    Private dsData As DataSet
    ''' <summary>
    ''' Placed ahead of the FROM list, so it has to supply the SELECT part of the statement.
    ''' </summary>
    Private str_BasicSQL As String
    ''' <summary>
    ''' Inserted between the table list and the first join condition, which starts with "AND", so it
    ''' must open a WHERE clause that these ANDs can extend.
    ''' </summary>
    Private str_StartSql As String
    ''' <summary>
    ''' Inserted after the fixed joins and before the notice-table join, which again starts with
    ''' "AND".
    ''' </summary>
    Private str_EndSql As String

#Region "再貸出該当通知書"
    '==========================================================
    '機能　　　　：一覧帳票の情報を取得
    '引き数　　　：p_EntireDate : 全期間（0:としない, 1:する）
    '作成　　　　：2013.09.03
    '==========================================================
    Public Function comrptreactivationletter(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet

        strS = ""
        strS = strS & str_BasicSQL                                      '共通SQL(外側)
        strS = strS & "   FROM tbc15d_鑑定依頼　鑑 , tbb01d_物件マスタ　物 " & vbCrLf
        strS = strS & "      , tba01d_都道府県マスタ　都" & vbCrLf
        strS = strS & "      , tbb06j_物件備考　物備 "
        strS = strS & "      , tbc04m_鑑定備考テーブル　鑑備 "
        strS = strS & "      , tbc17m_再借用該当通知書　該通 "
        ' Reduces loan history to one row per property number with its latest 貸出実行日, exposed here
        ' as 返却実行日 and joined as 昇順 on 物件番号.
        strS = strS & "      , (SELECT 貸出物件番号, MAX(貸出実行日) AS 返却実行日"
        strS = strS & "           FROM tbk01j_貸出履歴　貸歴 "
        strS = strS & "         GROUP BY 貸出物件番号)　昇順"
        strS = strS & "      , （SELECT 担当者テーブル.* FROM tbm01m_担当者　担当者テーブル "
        strS = strS & "             WHERE 削除区分 = 0 "
        strS = strS & "             AND 種別 = 1 ) 依頼者塔 " & vbCrLf
        strS = strS & "      , （SELECT 担当者テーブル.* FROM tbm01m_担当者　担当者テーブル "
        strS = strS & "             WHERE 削除区分 = 0 "
        strS = strS & "             AND 種別 = 2 ) 鑑定評価者"

        '2021/08/17 非稼働物件　追加 Start
        strS = strS & "     ,tbb07j_非稼動物件　非"
        '2021/08/17 非稼働物件　追加 End

        strS = strS & str_StartSql                                      '先頭のAND以降に条件を書くためのSQL1
        ' (+) marks Oracle outer joins, so requests are kept even when the property, prefecture,
        ' remark or person rows are missing.
        strS = strS & "   AND 鑑.物件CD = 物.識別CD(+)" & vbCrLf
        strS = strS & "   AND 物.国CD = 都.国CD(+) " & vbCrLf
        strS = strS & "   AND 物.都道府県CD = 都.都道府県CD(+) " & vbCrLf
        strS = strS & "   AND 物.物件番号 = 昇順.貸出物件番号(+)"
        strS = strS & "   AND 物.識別CD = 物備.識別CD(+) " & vbCrLf
        strS = strS & "   AND 物.識別CD = 鑑備.相手先CD(+) " & vbCrLf
        ' The same request number is matched to the requester subquery's 担当者CD and to the
        ' appraiser subquery's 鑑定書作成者CD.
        strS = strS & "   AND 鑑.依頼番号 = 依頼者塔.担当者CD(+) " & vbCrLf
        strS = strS & "   AND 鑑.依頼番号 = 鑑定評価者.鑑定書作成者CD(+) " & vbCrLf


        strS = strS & str_EndSql                                        '末尾のAND以降に条件を書くためのSQL1
        strS = strS & "   AND 物.識別CD = 該通.依頼番号(+) "
        strS = strS & "   AND 物.識別CD = 非.依頼番号(+) " & vbCrLf   '2021/08/17 非稼働物件　追加

        ' Only 0 applies the print period; any other value leaves 更新日時 unfiltered. Single quotes
        ' in the inputs are doubled to stay inside the literal. Each input must read as
        ' YYYY/MM/DD, since " 000000" or " 235959" is appended to cover the whole first and last
        ' day.
        If p_EntireDate = 0 Then
            strS = strS & "   AND ( 該通.更新日時  BETWEEN TO_DATE('" & Replace(p_FromDate, "'", "''") & " 000000', 'YYYY/MM/DD HH24MISS') " _
                        & "   AND TO_DATE('" & Replace(p_ToDate, "'", "''") & " 235959', 'YYYY/MM/DD HH24MISS')) "                         '印刷期間
        End If

        ' Extra conditions from the caller are appended verbatim; a non-empty value has to start
        ' with a connector such as AND.
        strS = strS & p_condition

        ' For ODBC, a random number after "--" makes the SQL text differ on each call without
        ' changing the query; the text is logged before and after EncryptSql with ENCRYPTKEY.
        If fn_DBKubun = fn_IsODBC Then
            g_RndComment = Rnd()
            strS = strS & " --" & g_RndComment
            LOGGER.WriteLog(LogCategory.Debug, "再貸出該当通知書暗号化前:" & strS)
            strS = CommonCryptoEngine.EncryptSql(strS, ENCRYPTKEY)
            LOGGER.WriteLog(LogCategory.Debug, "再貸出該当通知書暗号化後:" & strS)
        End If

        dtTable = ClsDbAccess.GetDataByTable(strS, fn_DBKubun)

        ' Adds to the shared DataSet, so tables accumulate across calls; the add can throw if a
        ' table with the same name is already there.
        dsData.Tables.Add(dtTable)

        Return dsData

    End Function
#End Region

#Region "未完了点検未完了一覧"
    '==========================================================
    '機能　　　　：一覧帳票の情報を取得
    '引き数　　　：p_EntireDate : 全期間（0:としない, 1:する）
    '作成　　　　：2013.10.02
    '==========================================================
    Public Function comrptContactModify(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet

        strS = ""
        strS = strS & str_BasicSQL                                      '共通SQL(外側)
        strS = strS & "   FROM tbc15d_鑑定依頼　鑑 , tbb01d_物件マスタ　物 " & vbCrLf
        strS = strS & "      , tba01d_都道府県マスタ　都" & vbCrLf
        strS = strS & "      , tbb06j_物件備考　物備 "
        strS = strS & "      , tbc04m_鑑定備考テーブル　鑑備 "
        strS = strS & "      , tbc17m_再借用該当通知書　該通 "
        ' The same latest-loan subquery as above, here keeping the column name 貸出実行日.
        strS = strS & "      , (SELECT 貸出物件番号, MAX(貸出実行日) AS 貸出実行日"
        strS = strS & "           FROM tbk01j_貸出履歴　貸歴 "
        strS = strS & "         GROUP BY 貸出物件番号)　昇順"
        strS = strS & "      , （SELECT 担当者テーブル.* FROM tbm01m_担当者　担当者テーブル "
        strS = strS & "             WHERE 削除区分 = 0 "
        strS = strS & "             AND 種別 = 1 ) 依頼者塔 " & vbCrLf
        strS = strS & "      , （SELECT 担当者テーブル.* FROM tbm01m_担当者　担当者テーブル "
        strS = strS & "             WHERE 削除区分 = 0 "
        strS = strS & "             AND 種別 = 2 ) 鑑定評価者"

        strS = strS & str_StartSql                                      '先頭のAND以降に条件を書くためのSQL1
        strS = strS & "   AND 鑑.物件CD = 物.識別CD(+)" & vbCrLf
        strS = strS & "   AND 物.国CD = 都.国CD(+) " & vbCrLf
        strS = strS & "   AND 物.都道府県CD = 都.都道府県CD(+) " & vbCrLf
        strS = strS & "   AND 物.物件番号 = 昇順.貸出物件番号(+)"
        strS = strS & "   AND 物.識別CD = 物備.識別CD(+) " & vbCrLf
        strS = strS & "   AND 物.識別CD = 鑑備.相手先CD(+) " & vbCrLf
        strS = strS & "   AND 鑑.依頼番号 = 依頼者塔.担当者CD(+) " & vbCrLf
        strS = strS & "   AND 鑑.依頼番号 = 鑑定評価者.鑑定書作成者CD(+) " & vbCrLf

        ' The notice join that follows also requires 関連削除 = 0 without (+), so only properties with
        ' a matching notice whose 関連削除 is 0 remain.
        strS = strS & str_EndSql                                        '末尾のAND以降に条件を書くためのSQL1
        '2019.6.10 upd start 
        strS = strS & "   AND ( 物.識別CD = 該通.依頼番号(+) AND 該通.関連削除 = 0) "
        '2019.6.10 upd end

        If p_EntireDate = 0 Then
            ' When the period applies, notices must also have an empty or null 関連依頼番号; the 更新日時
            ' range works as in the re-loan report.
            strS = strS & "   AND ( (該通.関連依頼番号 = '' or 該通.関連依頼番号 is null ) and 該通.更新日時  BETWEEN TO_DATE('" & Replace(p_FromDate, "'", "''") & " 000000', 'YYYY/MM/DD HH24MISS') " _
                        & "   AND TO_DATE('" & Replace(p_ToDate, "'", "''") & " 235959', 'YYYY/MM/DD HH24MISS')) "                         '印刷期間
        End If
        strS = strS & p_condition

        If fn_DBKubun = fn_IsODBC Then
            g_RndComment = Rnd()
            strS = strS & " --" & g_RndComment
            LOGGER.WriteLog(LogCategory.Debug, "再貸出該当通知書暗号化前:" & strS)
            strS = CommonCryptoEngine.EncryptSql(strS, ENCRYPTKEY)
            LOGGER.WriteLog(LogCategory.Debug, "再貸出該当通知書暗号化後:" & strS)
        End If

        dtTable = ClsDbAccess.GetDataByTable(strS, fn_DBKubun)

        ' Appends to the same dsData as the re-loan report, so calling both in turn can return one
        ' DataSet holding both tables.
        dsData.Tables.Add(dtTable)

        Return dsData

    End Function
#End Region

End Class
