' Fills five pairs of lookup editors with code and description lists from the cms_wfmc_mstdtl
' master-detail table: account holder type flags for one group and KRA account categories for the
' other. Each handler runs when an editor's window handle is created and reaches the editor's
' properties through late binding on sender, which Option Strict Off allows. An editor is loaded
' only while its DataSource is still Nothing. When the database vendor flag is 1, the SQL gets a
' random suffix, is logged, and is encrypted before CommonFunctions.GetGridData runs it.
Option Strict Off

Imports CCMService.Common
Imports CCMService.Common.WebRequestHelper
Imports CCMService.Entity
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports System.IO.Compression
Imports System.Net.WebRequestMethods
Imports System.Text.Json
Imports System.Security
Imports DevExpress.Utils

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' One handler serves all five editors, so each editor sets up its own data source, columns and
    ''' display settings independently.
    ''' </summary>
    Private Sub LookupEditTotalNomineesForCategoryInSuccession_QueryPopUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles lekraAcHolderTypeFlag.HandleCreated, leshkraAcHolderTypeFlag.HandleCreated, lethkraAcHolderTypeFlag.HandleCreated, leckpoakraAcHolderTypeFlag.HandleCreated, leckgurkraAcHolderTypeFlag.HandleCreated
        Dim strSql As String = ""
        Dim Err As String = ""
        Try
            With sender
                If (.Properties.DataSource Is Nothing) Then

                    strSql = "      SELECT dtd_code Acholdtflg   , dtd_code || ' - ' || dtd_desc Actflgdesc"
                    strSql += "       FROM cms_wfmc_mstdtl"
                    ' Codes '0' and '1' are filtered out of the list.
                    strSql += "      Where dtd_dtm_code ='KRAAcHolderTypeFlag' and DTD_CODE not in('0','1') "
                    If CommonData.m_Dbvendor = 1 Then
                        ' Rnd gives a Single in [0,1), which is kept in CommonData.SingleGL and
                        ' joined after a '~'. The query is logged before EncryptSql with the
                        ' "Login" key, so the log holds the readable text.
                        CommonData.SingleGL = CStr(Rnd())
                        strSql += "~" & CommonData.SingleGL
                        Logger.WriteLog(LogCategory.Security, "SQL : " & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "Login")
                    End If

                    ' The query runs against the first entry of m_DbServers, and its DefaultView
                    ' becomes the editor's data source.
                    .Properties.DataSource = CommonFunctions.GetGridData(strSql, CommonData.m_ConnectionString, CommonData.m_Schema, CommonData.m_DbServers(0), Err, CommonData.m_Dbvendor).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("Acholdtflg", 10, "Actflgdesc"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Actflgdesc", 10, "Actflgdesc"))
                    .Properties.ValueMember = "Acholdtflg" : .Properties.DisplayMember = "Actflgdesc"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Column 0 holds the code and is hidden, so the list shows only the "code -
                    ' description" text while EditValue still returns the code.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As System.Exception
            ' Any exception is reported through ShowError instead of being rethrown, and the
            ' editor is left as it was.
            CommonData.ShowError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' This follows the same load-once pattern, here for the KRAAcCategory list.
    ''' </summary>
    Private Sub LookupEditTotalNomineesForCategoryInSuccession1_QueryPopUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcTypeCentralKyc.HandleCreated, leshAcTypeCentralKyc.HandleCreated, lethAcTypeCentralKyc.HandleCreated, leckpoaAcTypeCentralKyc.HandleCreated, leckgurAcTypeCentralKyc.HandleCreated
        Dim strSql As String = ""
        Dim Err As String = ""
        Try
            With sender
                If (.Properties.DataSource Is Nothing) Then

                    strSql = "      Select Distinct DTD_PRM_BCM Asset_Catg  , dtd_code Asset_SUBCatg, DTD_PRM_BCM ||' - '||dtd_desc Assetdesc"
                    strSql += "       FROM cms_wfmc_mstdtl"
                    strSql += "      Where dtd_dtm_code ='KRAAcCategory' and DTD_CODE not in('0','1') "
                    ' This adds a second exclusion, so codes 0, 1, 2 and 31 never appear.
                    strSql += " and DTD_CODE not in  ('2','31') "
                    strSql += "      order by 1"
                    If CommonData.m_Dbvendor = 1 Then
                        CommonData.SingleGL = CStr(Rnd())
                        strSql += "~" & CommonData.SingleGL
                        Logger.WriteLog(LogCategory.Security, "SQL : " & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "Login")
                    End If

                    .Properties.DataSource = CommonFunctions.GetGridData(strSql, CommonData.m_ConnectionString, CommonData.m_Schema, CommonData.m_DbServers(0), Err, CommonData.m_Dbvendor).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("Asset_SUBCatg", 10, "Asset_SUBCatg"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Assetdesc", 10, "Assetdesc"))
                    ' The stored value is dtd_code, while the visible text starts with
                    ' DTD_PRM_BCM. For example, a row shows "DTD_PRM_BCM - dtd_desc" but saves
                    ' dtd_code.
                    .Properties.ValueMember = "Asset_SUBCatg" : .Properties.DisplayMember = "Assetdesc"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As System.Exception
            CommonData.ShowError(ex, Nothing)
        End Try

    End Sub

End Class
