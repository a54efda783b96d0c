' Handles three actions on the global modification form. A checkbox marks or clears every row of
' the selection grid, and a button exports the import-data grid to Excel. A link runs a
' master-list query chosen by the field list and shows the result. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraSpreadsheet.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports System.Security.Cryptography
Imports CCMService.Common


Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub nchkSelectAllClient_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkSelectAllClient.CheckStateChanged
        Try
            ' Writes 1 or 0 into the Selected column of each current row. Unchecked and
            ' Indeterminate both clear, since any state other than Checked takes the Else branch,
            ' and with zero rows neither loop runs.
            If nchkSelectAllClient.CheckState = CheckState.Checked Then
                For i As Integer = 0 To grvwselect.RowCount - 1
                    grvwselect.SetRowCellValue(i, "Selected", 1)
                Next
                Exit Sub
            Else
                For i As Integer = 0 To grvwselect.RowCount - 1
                    grvwselect.SetRowCellValue(i, "Selected", 0)
                Next
                Exit Sub
            End If
        Catch ex As Exception
            gs.showerror(ex, Me)
        End Try
    End Sub


    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        gc.ToExcel(grVwImportData, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub hylnkMaster_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles hylnkMaster.OpenLink
        Try
            Dim MasterTabel As String = ""
            Dim DtMasterImp As New DataTable
            Dim str_Select As String = ""
            Dim strCaption As String = ""
            ' Only codes 71, 72, 76 and 77 choose a query and caption; any other value leaves both
            ' strings empty. For 71 the chosen firm name is spliced between gs.SqlEncryptFirm and
            ' gs.SqlEncrypt.
            Select Case leFieldList.EditValue
                Case 71
                    str_Select = gs.SqlEncryptFirm & leldfirmname.EditValue & gs.SqlEncrypt
                    strCaption = "Empresas"
                Case 72
                    str_Select = gs.CRM_AddlInfo_View
                    strCaption = "Items de classificação"
                Case 76
                    str_Select = gs.CRM_Product_Type_Cla_View
                    strCaption = "Tipos de Produto/Serviço"
                Case 77

                    str_Select = gs.CRM_Product_Cla_View
                    strCaption = "Produto/Serviços"
            End Select
            ' When gs.Encriptar equals gs.No, an open SQL comment holding a Rnd() value is
            ' appended, so successive calls usually encrypt differing text. The query is then
            ' encrypted with gs.PasswordSQL, and it is logged before and after.
            If gs.Encriptar = gs.No Then
                Dim Random As String = Rnd()
                str_Select += " /*" + Random
                Logger.WriteLog(LogCategory.Debug, " str_Select2 " + str_Select)
                str_Select = CommonCryptoEngine.EncryptSql(str_Select, gs.PasswordSQL)
                Logger.WriteLog(LogCategory.Debug, " str_Select2 " + str_Select)
            End If
            DtMasterImp = gdb.exQuery(str_Select, gs.ODB, gs.conString, gs.DataBase(0), MasterTabel, Nothing)
            ' The returned table is displayed under strCaption.
            gc.Show_DM(DtMasterImp, Me, True, strCaption, Nothing, False, True, False)
        Catch ex As Exception
            gs.showerror(ex, Me)
        End Try
    End Sub
End Class
