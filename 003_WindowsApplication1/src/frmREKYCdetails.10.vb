' Builds two demat queries from the same client number, mobile number, level and firm, runs each
' one, and binds the second result to the demat control's grid with read-only, 80-wide columns.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System.Linq
Imports DevExpress.Utils


Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mlLevelClient As Integer
    ''' <summary>
    ''' This field and mlLevelClient are passed to both query builds by showDematDetails, so they
    ''' take whatever values are set before it runs.
    ''' </summary>
    Dim mcClientMobileNo As String

    Sub showDematDetails()
        Try
            Dim mcUpdation As String = ""
            Dim newvar As String = ""
            Dim oldds As New DataTable
            Dim newds As New DataTable

            mcUpdation = m_clsRekycdetails.showdematdetails(1, mncommonclientnumber, mcClientMobileNo, mlLevelClient, mcfirmnumber, gInstanceName)
            oldds = pXn.GetRecordInNumber(mcUpdation, gconInteract, gTimeOut, gDatabaseType(0), newvar, gInstanceName)

            mcUpdation = ""
            mcUpdation = m_clsRekycdetails.showdematdetails(2, mncommonclientnumber, mcClientMobileNo, mlLevelClient, mcfirmnumber, gInstanceName)
            newds = pXn.GetRecordInNumber(mcUpdation, gconInteract, gTimeOut, gDatabaseType(0), newvar, gInstanceName)

            ' The same table is kept in newdpdt and used as the grid's data source.
            lousrEkycDemat.newdpdt = newds
            lousrEkycDemat.GrConMain.DataSource = newds
            ' Runs after binding, so it covers the columns the view has at that point.
            For ctr = 0 To lousrEkycDemat.GrVwMain.Columns.Count - 1
                lousrEkycDemat.GrVwMain.Columns(ctr).OptionsColumn.ReadOnly = True
                lousrEkycDemat.GrVwMain.Columns(ctr).OptionsColumn.AllowEdit = False
                lousrEkycDemat.GrVwMain.Columns(ctr).Width = 80
            Next ctr
        Catch ex As Exception
            pErrorHandling(ex, Me)
        End Try
    End Sub
End Class
