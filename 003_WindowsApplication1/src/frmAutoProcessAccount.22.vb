' Loads the automatic account-processing log for the date range in the two date pickers, shows it
' read-only in a grid and exports that grid on request. The log XML comes from the client-settings
' field and is parsed into a table that is bound to the grid. A helper also turns a chosen XML
' record element into a DataSet table.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports clientlevel.clsTools
Imports TORVEDOR.clsMasterClientsetting
Imports TORVEDOR
Imports System.Linq
Imports System.Drawing.Imaging
Imports DevExpress.Spreadsheet

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variable"

    ''' <summary>
    ''' Client-settings object whose getAutoProcessAccount call supplies the log XML on refresh.
    ''' </summary>
    Dim oZENSATRO As TORVEDOR.clsMasterClientsetting
#End Region


#Region "Log Tab"
    'Function for Convert Xml to DataSet'
    Public Function XElementToDataSet(xeRecordsList As XElement, ByVal lctagname As String) As DataSet
        Dim ds As New DataSet(clsAppMsg.cLDCMsg19)
        Dim dt As DataTable

        '''Get Log Data
        For Each item As XElement In xeRecordsList.Descendants()

            ' Only the first element with the tag name is used; if none matches, the returned
            ' DataSet has no tables.
            If item.Name = lctagname Then
                dt = New DataTable
                Dim xithread As XElement = item
                For Each xitem As XElement In xithread.Descendants()
                    ' Columns come from every descendant of that first record, nested ones
                    ' included, so a repeated child name makes Columns.Add throw.
                    Dim column As New DataColumn(xitem.Name.ToString, GetType(String))
                    dt.Columns.Add(column)
                Next
                ' Rows are built from every element with the tag name anywhere in the tree, not
                ' just siblings of the first one.
                For Each xele As XElement In xeRecordsList.Descendants(xithread.Name.ToString).Select(Function(c) c)

                    Dim dr As DataRow = dt.NewRow
                    For Each xeledtl As XElement In xele.Descendants()
                        Dim Columnname As Boolean = False

                        For Each clmname As DataColumn In dt.Columns
                            ' Under Option Compare Text this match ignores case, so a child named
                            ' "id" fills a column named "ID"; children with no matching column are
                            ' dropped.
                            If clmname.ColumnName = xeledtl.Name.ToString Then
                                Columnname = True
                                Exit For
                            End If

                        Next
                        If Columnname = True Then
                            dr(xeledtl.Name.ToString) = xeledtl.Value
                        End If


                    Next
                    dt.Rows.Add(dr)
                Next

                dt.TableName = lctagname

                ds.Tables.Add(dt)
                Exit For
            End If

        Next

        Return ds

    End Function


    Private Sub cmdRefreshLog_Click(sender As Object, e As EventArgs) Handles cmdRefreshLog.Click

        Try

            Dim strXMLReturn As String = String.Empty

            ' The date pickers' text goes straight into the request.
            strXMLReturn = CStr(oZENSATRO.getAutoProcessAccount(clsAppMsg.cLDCMsg18, 18, "", "", "", "", "", "", "", ddpfromdt.Text, ddptodt.Text, clsAppMsg.cLDCMsg14))
            ''Parse Log Xml'
            Dim dtLog As DataTable = clsTools.ParseXmlString(strXMLReturn, clsAppMsg.cLDCMsg14)

            grConAutoProcessLog.DataSource = dtLog
            GrvwAutoProcessLog.OptionsBehavior.Editable = False
            clsTools.setGridDesing(GrvwAutoProcessLog)
            GrvwAutoProcessLog.BestFitColumns()

        Catch ex As Exception
            ' On any failure the error is shown and the grid keeps its previous data.
            clsTools.ShowMSGERR(ex, Me)

        End Try

    End Sub
#End Region

    Private Sub CmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        clsTools.ExportToExcelOrPDF(GrvwAutoProcessLog, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub grvwClientList_RowCountChanged(sender As Object, e As EventArgs) Handles grvwClientList.RowCountChanged
        Dim rowCount As Integer = grvwClientList.RowCount
    End Sub
End Class
