' Opens an external viewer for a file, and sends the accounts checked in the verification grid to
' a transmission routine. fnGetChkBoAccount builds a quoted account list from the grid and passes
' it to ExecuteSub_Or_Function_Or_ProcedureWithVFP. Only when the result begins "00" does it run a
' SQL command through fnDisplayResults and show any returned rows in a modal grid. Private Object
' properties wrap the four form-level string fields.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports System.DateTime
Imports CCMService.Common
Imports System.Windows.Forms
Imports System.IO

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ClientCode As String
    Dim StringBoHolder As String
    Dim CountryCode As String
    Dim CountryOrigin As String

    Private Sub DisplayCTRSCripRAFile(ByVal strfilepath As String)
        If Not File.Exists(AppPath) Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show("Viewer application not found.", Text)
        Else
            ' The Using block disposes the Process object straight after Start, which releases its
            ' handle without waiting for or closing the viewer.
            Using proc As New Process
                proc.StartInfo.FileName = AppPath
                proc.StartInfo.Arguments = strfilepath
                Dim result As Boolean = proc.Start
            End Using
        End If
    End Sub


    Private Function fnGetChkBoAccount() As Object
        Dim strClientName As String
        Dim strSql As String = ""
        Dim strCdsl As String = ""
        Dim dtbl As New DataTable
        Dim dtblResults As New DataTable
        Dim dtblFinalResults As New DataTable
        Dim arrList As ArrayList
        Dim strResults As String
        For k As Integer = 0 To grVwVerifyClient.RowCount - 1
            If grVwVerifyClient.GetRowCellValue(k, "Check") = 1 Then
                ' Each checked account is trimmed and followed by ',' so accounts A1 and B2 give
                ' A1','B2','. With nothing checked the value stays Nothing and the list argument
                ' is just ID Numbers '.
                strClientName = strClientName & grVwVerifyClient.GetRowCellValue(k, "AccountNumber").ToString().Trim() & "','"
            End If
        Next
        arrList = New ArrayList()
        With arrList
            .Add("CDSL")
            .Add("ID Numbers '" & strClientName)
        End With

        strResults = ExecuteSub_Or_Function_Or_ProcedureWithVFP("CDSLTransmission", arrList, GBL_VFPPath, GBL_UserID, GBL_CompanyCodes(0), 1)

        If strResults.Substring(0, 2) = "00" Then
            strSql = "EXEC ExecPrc_DMNU"
            ' When the connection string equals "9999", a random number is appended to the
            ' command, which is logged and then encrypted before execution. Otherwise the plain
            ' command is sent.
            If GBL_SqlServerConnectionString = "9999" Then
                GBL_RandomValue = CStr(Rnd())
                strSql = strSql & "," & GBL_RandomValue
                Logger.WriteLog(LogCategory.Debug, "SQL: " & strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "<encryption-key>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strSql)
            End If
            dtblFinalResults = fnDisplayResults(strSql, GBL_SqlServerConnectionString)
            If Not dtblFinalResults Is Nothing Then
                If dtblFinalResults.Rows.Count > 0 Then
                    Dim fdispgrid1 As New frmdisplaygrid
                    fdispgrid1.Text = "Show_Client_Validation "
                    fdispgrid1.grConClient.DataSource = dtblFinalResults
                    fdispgrid1.StartPosition = FormStartPosition.CenterParent
                    Dim dataresult As DialogResult = fdispgrid1.ShowDialog(Me)
                    ' Exit Function leaves the Object return value unset, so callers get Nothing
                    ' when rows were shown and True on every other path.
                    Exit Function
                End If
            End If
        End If
        Return True
    End Function

#Region " Columns "

    ''' <summary>
    ''' Each property reads and writes a field whose name differs from its own. Values pass as
    ''' Object and are converted to String implicitly on set.
    ''' </summary>
    Private Property code As Object
        Get
            Return StringBoHolder

        End Get
        Set(ByVal value As Object)
            StringBoHolder = value
        End Set
    End Property

    Private Property strcode As Object
        Get
            Return ClientCode
        End Get
        Set(ByVal value As Object)
            ClientCode = value
        End Set
    End Property

    Private Property Verified As Object
        Get
            Return CountryCode
        End Get
        Set(ByVal value As Object)
            CountryCode = value
        End Set
    End Property


    Private Property strClientType As Object
        Get
            Return CountryOrigin
        End Get
        Set(ByVal value As Object)
            CountryOrigin = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Both handlers are attached to control events but have empty bodies.
    ''' </summary>
    Private Sub XtraTabControl1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles XtraTabControl1.Click
    End Sub

    Private Sub RepVerify_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles RepVerify.DoubleClick
    End Sub
End Class
