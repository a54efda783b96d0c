' Loads the agent master list and binds it to the DNFillDisplay navigator. GetAgentMaster asks
' objcspec for the records as XML, converts them into Dt_Trans, checks the two-character status
' code, and then binds the table's default view. Option Compare Text makes string comparisons here
' ignore case, including the status check.
Option Compare Text
Imports System.Data
Imports System.Data.Odbc
Imports CVTS
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Imports System.IO.Path
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports CCMService.Entity
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' This must be set before GetAgentMaster runs, or the exception goes to the Catch block.
    ''' </summary>
    Dim objcspec As TORVEDOR.clsCompanySpecificMaster
    Dim Dt_Trans As DataTable

    Private Event MenuEvent1 As MenuEvent1EventHandler
    Private Event MenuEvent2 As MenuEvent2EventHandler
    Private Event MenuEvent3 As MenuEvent3EventHandler
    Private Event MenuEvent4 As MenuEvent4EventHandler
    Private Event MenuEvent5 As MenuEvent5EventHandler
    Private Event MenuEvent6 As MenuEvent6EventHandler
    Private Event MenuEvent7 As MenuEvent7EventHandler
    Private Event MenuEvent8 As MenuEvent8EventHandler

#Region "Methods"
    Private Sub GetAgentMaster()
        Try
            Dim strErr As String = ""
            Dim XmlRes As String
            XmlRes = CStr(objcspec.getAgentMaster(CVTS.Callstored_Procedure, 1, "", "", "", CVTS.gn_CallFrom))
            ' strErr is read after this call as the status: a two-character code followed by
            ' message text.
            Dt_Trans = CCMUTIL.clsCCMUtil.ConvetXMLToDataTable(XmlRes, CVTS.gs_MasterTable, CVTS.gs_MasterDetailsTable, CVTS.gn_SysDate(0), strErr, CVTS.gn_CallFrom)
            ' For example, with a status of "XXSome message", the code "XX" is compared and "Some
            ' message" is shown.
            If strErr.Trim.Substring(0, 2) <> TORVEDOR.Common.gn_Err_SucessCode Then
                DevExpress.XtraEditors.XtraMessageBox.Show(strErr.Substring(2).Trim, "Warning" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The result is bound even when it has no rows, so the navigator never goes on
            ' showing codes that are no longer stored.
            If Dt_Trans IsNot Nothing Then
                DNFillDisplay.DataSource = Dt_Trans.DefaultView
            End If
        Catch ex As Exception
            ' Errors from the fetch, the conversion or the binding are all reported here, and the
            ' previous binding stays in place.
            CVTS.ShowMessage(ex, Me)

        End Try
    End Sub

#End Region
End Class
