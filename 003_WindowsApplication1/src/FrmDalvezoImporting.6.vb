' Imports client signature images and shows the import and auto-delete logs. The signature import
' runs in order: the user picks a file, every file in its folder must pass an image-size check,
' and then a stored procedure imports it. The procedure's result string starts with a
' two-character status code. After a successful import, a query built by clsMaster loads the
' front-end status grid. Option Compare Text makes the = and <> string tests here
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports TORVEDOR.clsClientMaster
Imports DevExpress.XtraBars
Imports System.IO
Imports CCMService.Entity
Imports Chilkat
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars.Ribbon
Imports System.Web.Script.Serialization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider.Native

Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Set by the signature import from the chosen file and used to work out strfoldername.
    ''' </summary>
    Private strFullfilename As String
    Private strfoldername As String
    Private clsMaster As TORVEDOR.clsClientMaster

    Private Enum ImportKind As Integer
        Client = 0
        Signature = 1
    End Enum

    Private Sub btnSignatureImport_Click(sender As Object, e As EventArgs) Handles btnSignatureImport.Click
        Try
            If My.Forms.MainForm.Cmdlg.ShowDialog() = DialogResult.OK Then
                If My.Forms.MainForm.Cmdlg.FileName = "" Then
                    Return
                End If
                strfilename = My.Forms.MainForm.Cmdlg.SafeFileName
                If strfilename = "" Then Return
                strFullfilename = My.Forms.MainForm.Cmdlg.FileName
                ' The folder is what remains of the full path once the Consentforlder text plus
                ' the file name is removed; if that text is not in the path, nothing is removed.
                strfoldername = Replace(strFullfilename, CCMService.Common.Consentforlder & strfilename, "")

                ' Every file in the folder is checked, not just the chosen one; the first one that
                ' fails stops the import before any database call.
                For Each filePaths As String In System.IO.Directory.GetFiles(strfoldername)
                    If Not CheckImageSize(filePaths, Common.MinProfileImageWidth, Nothing, Nothing, CInt(Common.MinProfileImageHeight), "Signature") Then
                        ShowMessage("Image size is not valid.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        Return
                    End If
                Next
            Else
                Return
            End If
            Dim parameters As ArrayList = New ArrayList
            With parameters
                .Add("FILEPATH")
                ' Passes the Consentforlder-prefixed file name rather than the full local path.
                .Add(CCMService.Common.Consentforlder & strfilename)
                .Add("RECORDSTATUS")
            End With
            Dim importerror As String = ""
            importerror = CStr(Execute("CCM_DALVEZOCLIENTSIGNIMPORT", parameters, Common.DBUserId, Common.DBPassword, Common.DBServers(0), 1L))
            ' The first two characters are a status code and the rest is the message, so "00Done"
            ' shows "Done". A result shorter than two characters throws and goes to
            ' ExceptionHandler.
            If importerror.Substring(0, 2) <> "00" Then
                XtraMessageBox.Show(importerror.Substring(2), "Error : " & Text, MessageBoxButtons.OK)
                Return
            Else
                Dim result As DialogResult = XtraMessageBox.Show(importerror.Substring(2), "Error : " & Text, MessageBoxButtons.OK)
            End If
            parameters.Clear()

            Dim resultforfrontend As String
            Dim numresult As String = Nothing
            ' Mode 6 with SENDFORFRONTEND builds the query text, which GetDataTable then runs to
            ' fill the status grid.
            resultforfrontend = clsMaster.getcytavikimport(Common.pCustomerid, 6, "", "SENDFORFRONTEND", "", "", "", "", "", "", "", Common.DB_CONNECTION_NAME)
            Dim dt As DataTable = GetDataTable(resultforfrontend, Common.DBUserId, Common.DBPassword, Common.DBServers(0), numresult, Common.DB_CONNECTION_NAME)
            GrconSignstatus.DataSource = dt
            tabctrl_Stats.SelectedTabPage = tabSignGrid
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub cmdRefreshAutoDelLog_Click(sender As Object, e As EventArgs) Handles cmdRefreshAutoDelLog.Click
        Try
            Dim result As String = String.Empty
            ' Mode 7 filters by the date pickers' text as displayed.
            result = clsMaster.getcytavikimport(Common.pCustomerid, 7, "", "", ddpfromdt.Text, ddptodt.Text, "", "", "", "", "", Common.DB_CONNECTION_NAME)
            Dim dt As DataTable = DataAccess(result, Common.DB_CONNECTION_NAME)
            grconAutoDeleteLog.DataSource = dt
            FormatGridColumns(grvwAutoDeleteLog)
            grvwAutoDeleteLog.BestFitColumns()
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub cmdExcelAutoDellog_Click(sender As Object, e As EventArgs) Handles cmdExcelAutoDellog.Click
        ' Exports only what the grid currently holds, so refresh first to get current rows.
        ExportDXGrid(grvwAutoDeleteLog, Me, True, Nothing, Nothing, False, False, False)
    End Sub
End Class
