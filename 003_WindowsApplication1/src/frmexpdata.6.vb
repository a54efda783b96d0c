' Builds the export-data grid for the program code held in strpgmcode. A first Select Case sets
' the checker expression chkckrnumbr, and for some codes chkpgmid and gridtype, then gets a
' program id from excelexp.setExportNewGrid using a numeric variant. That id, the form's current
' filter condition, its search text and the first selectedrepay entry are passed to
' set_filtergriddata_ccm_data, whose result fills grConMain. A second Select Case then sets column
' widths or opens only the REMARKS column for editing. Option Compare Text makes string
' comparisons in this file case-insensitive, including both Select Case blocks and the "MS" check.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.CodeParser
Imports DevExpress.Utils.CommonDialogs.Internal
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.Layout
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.DXErrorProvider
Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Runs the whole load inside one Try, so a failure in the lookups, the data query or the
    ''' column setup ends in SetError. The grid is rebound only after the query reports success.
    ''' </summary>
    Private Sub loadgrid_new()
        Dim dtexpenew As New DataTable
        ' Stays empty when strpgmcode matches no case, and that empty id is then passed to the
        ' data query unchanged.
        Dim pgmidn As String = ""
        Dim msg As String = ""

        Try
            ' Each branch maps a program code to a variant number for setExportNewGrid, and
            ' several codes share one. For example, DMT00029, DMT00030 and DMT00032 all use 1,
            ' DMT00076 and DMT00138 use 7, DMT00028 and DMT00110 use 10, and DMT00005 and DMT00088
            ' use 12.
            Select Case strpgmcode
                Case "DMT00029"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 1, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00030", "DMT00050", "DMT00051", "DMT00078", "DMT00033"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 1, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00034"
                    ' Uses MAX over KYC_NUM instead of the plain column that the other KYC_NUM
                    ' branches set.
                    chkckrnumbr = "MAX(CCM_KYC.KYC_NUM)"
                    chkpgmid = "N"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 1, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00035"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    chkpgmid = "N"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 1, "", "", "", con)
                    gridtype = "DMT00042"
                ' The application-number branches disable the ledpcode editor, while DMT00028 and
                ' DMT00110 below enable it. Every other branch leaves its state as it was.
                Case "DMT00126", "DMT00126_2"
                    ledpcode.Enabled = False
                    chkckrnumbr = "CCM_KYC.APP_NUM"
                    chkpgmid = "N"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 2, "", "", "", con)
                    gridtype = "DMT00126"
                Case "DMT00125"
                    ledpcode.Enabled = False
                    chkckrnumbr = "CCM_KYC.APP_NUM"
                    chkpgmid = "N"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 3, "", "", "", con)
                    gridtype = "DMT00126"
                Case "DMT00018", "DMT00004", "DMT00007", "DMT00131"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    ' Only this group passes real arguments: the trimmed KYC option text, "ALL"
                    ' when S_As_On(16) is "ALL" and "AS_ON" otherwise, and the program code
                    ' itself. Because comparisons are text-based, a value of "all" also yields
                    ' "ALL".
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 4, cmbckycoption.Text.Trim, IIf(S_As_On(16) = "ALL", "ALL", "AS_ON"), strpgmcode, con)
                    gridtype = "DMT00018"
                Case "DMT00042"
                    ' DMT00042 sets an empty checker expression rather than a column.
                    chkckrnumbr = ""
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 5, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00047"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 6, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00076"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 7, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00072"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 8, "", "", "", con)
                    gridtype = "DMT00018"
                Case "DMT00077"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 9, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00028"
                    ledpcode.Enabled = True
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 10, "", "", "", con)
                    gridtype = "DMT00018"
                Case "DMT00110"
                    ledpcode.Enabled = True
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 10, "", "", "", con)
                    gridtype = "DMT00018"
                Case "DMT00079"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 11, "", "", "", con)
                    gridtype = "DMT00042"
                ' DMT00138 sets no gridtype, so whatever value gridtype already held stays in
                ' place.
                Case "DMT00138"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 7, "", "", "", con)
                Case "DMT00005"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    chkpgmid = "DMT00005"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 12, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00088"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    chkpgmid = "DMT00088"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 12, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00091"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    chkpgmid = "DMT00091"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 13, "", "", "", con)
                    gridtype = "DMT00042"
                ' DMT00096 sets neither chkckrnumbr nor chkpgmid, so their earlier values carry
                ' over.
                Case "DMT00096"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 14, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00100"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 15, "", "", "", con)
                    gridtype = "DMT00100"
                Case "DMT00139"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 16, "", "", "", con)
                    gridtype = "DMT00100"
                Case "DMT00104"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 17, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00108"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 18, "", "", "", con)
                    gridtype = "DMT00108"
                Case "DMT00032"
                    chkckrnumbr = "CCM_KYC.KYC_NUM"
                    chkpgmid = "N"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 1, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00147"
                    ' For DMT00147 and DMT00150_2, chkckrnumbr holds the program code itself
                    ' rather than a column expression.
                    chkckrnumbr = "DMT00147"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 19, "", "", "", con)
                    gridtype = "DMT00042"
                Case "DMT00150_2"
                    chkckrnumbr = "DMT00150_2"
                    pgmidn = excelexp.setExportNewGrid(idtbexpe, 20, "", "", "", con)
                    gridtype = "DMT00042"
            End Select


            dtexpenew = New DataTable()
            ' msg starts empty here and is inspected after this call. The grid is bound only when
            ' msg then begins with "MS".
            dtexpenew = set_filtergriddata_ccm_data(pgmidn, pgridcondtion, pgridsearchtext, selectedrepay(0), msg, con)

            ' Any msg not starting with "MS" counts as an error. Its text from the fourth
            ' character on is shown, and the grid keeps its previous data. A msg shorter than two
            ' characters makes Substring throw, and the Catch below reports that through SetError.
            If msg.Substring(0, 2) <> "MS" Then
                ' The caption joins "Error" directly to the form title with no separator; the
                ' dialog result is not used.
                Dim dronew As DialogResult = XtraMessageBox.Show(Me, msg.Substring(3), "Error" + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Binds the table's DefaultView, then makes the whole view read-only and hides the
            ' group panel. Only later branches turn editing back on.
            grConMain.DataSource = dtexpenew.DefaultView
            grVwMain.OptionsBehavior.Editable = False
            grVwMain.OptionsView.ShowGroupPanel = False


            With grVwMain
                ' Numeric indexes here are column positions in the returned result. Changing a
                ' program's column order therefore shifts which column each width or lock applies
                ' to.
                Select Case strpgmcode

                    Case "DMT00029", "DMT00034", "DMT00035", "DMT00030", "DMT00033", "DMT00032"
                        .Columns(0).Width = 60
                        .Columns(1).Width = 100
                        .Columns(2).Width = 100
                    Case "DMT00042"
                        .Columns(0).Width = 60
                        .Columns(1).Width = 60
                        .Columns(2).Width = 100
                        .Columns(3).Width = 100
                    Case "DMT00126", "DMT00126_2"
                        .Columns(0).Width = 90
                        .Columns(1).Width = 100
                        .Columns(2).Width = 60
                        .Columns(3).Width = 60
                        .Columns(4).Width = 70
                        .Columns(5).Width = 80
                        .Columns(6).Width = 70
                        .Columns(7).Width = 80
                        .Columns(8).Width = 70
                        .Columns(9).Width = 80
                    Case "DMT00125"
                        .Columns(0).Width = 90
                        .Columns(1).Width = 100
                        .Columns(2).Width = 60
                        .Columns(3).Width = 60
                        .Columns(4).Width = 70
                        .Columns(5).Width = 80
                        .Columns(6).Width = 70
                        .Columns(7).Width = 80
                        .Columns(8).Width = 70
                    ' The whole view becomes editable, REMARKS gets the GREdite editor, and the
                    ' loop locks columns 0 through 6 by position. REMARKS stays editable only if
                    ' it sits after those seven columns.
                    Case "DMT00018", "DMT00004", "DMT00007", "DMT00072", "DMT00031"
                        .OptionsBehavior.Editable = True
                        .Columns("REMARKS").ColumnEdit = GREdite
                        For i As Integer = 0 To 6
                            .Columns(i).OptionsColumn.AllowEdit = False
                        Next

                    Case "DMT00131"
                        .OptionsBehavior.Editable = True
                        .Columns("REMARKS").ColumnEdit = GREdite
                        ' DMT00131 locks one more leading column than the group above, indexes 0
                        ' through 7.
                        For i As Integer = 0 To 7
                            .Columns(i).OptionsColumn.AllowEdit = False
                        Next
                    Case "DMT00047"
                        .OptionsBehavior.Editable = True
                        .Columns("REMARKS").ColumnEdit = GREdite
                        ' STATUS is hidden only for DMT00047, and only columns 0 to 2 are locked.
                        .Columns("STATUS").Visible = False
                        For i As Integer = 0 To 2
                            .Columns(i).OptionsColumn.AllowEdit = False
                        Next
                    Case "DMT00076"

                        .Columns(0).Width = 60

                        .Columns(1).Width = 60
                    Case "DMT00028"
                        .Columns(0).Width = 90
                        .Columns(1).Width = 100
                        .Columns(2).Width = 60
                    Case "DMT00110"
                        .Columns(0).Width = 90
                        .Columns(1).Width = 100
                        .Columns(2).Width = 60
                    Case "DMT00138"

                        .Columns(0).Width = 90
                        .Columns(1).Width = 100

                    Case "DMT00104"
                        .OptionsBehavior.Editable = True
                        .Columns("REMARKS").ColumnEdit = GREdite
                        For i As Integer = 0 To 4
                            .Columns(i).OptionsColumn.AllowEdit = False
                        Next
                    Case "DMT00139"
                        .OptionsBehavior.Editable = True
                        .Columns("REMARKS").ColumnEdit = GREdite
                        ' For DMT00139 the first seventeen columns, indexes 0 to 16, are locked.
                        For i As Integer = 0 To 16
                            .Columns(i).OptionsColumn.AllowEdit = False
                        Next
                    Case "DMT00108"
                        .OptionsBehavior.Editable = True
                        .Columns("REMARKS").ColumnEdit = GREdite
                        ' KYC_NUM is locked by name as well as the first two positions, so it
                        ' stays read-only wherever it falls in the result.
                        .Columns("KYC_NUM").OptionsColumn.AllowEdit = False
                        For i As Integer = 0 To 1
                            .Columns(i).OptionsColumn.AllowEdit = False
                        Next
                    Case "DMT00147"
                        .OptionsBehavior.Editable = True
                        .Columns("REMARKS").ColumnEdit = GREdite
                        Dim index As Integer
                        ' Locks every column, and the next step then reopens REMARKS. Reversing
                        ' that order would leave REMARKS locked as well.
                        For index = 0 To .Columns.Count - 1
                            .Columns(index).OptionsColumn.AllowEdit = False
                        Next
                        .Columns("REMARKS").OptionsColumn.AllowEdit = True
                End Select

            End With

        Catch ex2 As Exception

            ' Reports any exception from this method through SetError, with this form as the
            ' owner.
            SetError(ex2, Me)
        End Try
    End Sub

End Class
