' Collects the employer numbers of the checked rows in the verify grid and builds a select
' statement from them. When that statement starts with "SE", it runs a fixed query and shows any
' rows in a modal grid dialog. When ConDevice is 1, the query gets a random suffix and is
' encrypted first. The form also starts an external reports program, and private Object-typed
' properties wrap four cross-reference string fields. Option Compare Text makes string comparisons
' here case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils.Svg.CommonSvgImages
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraSpellChecker.Parser

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    ''' <summary>
    ''' These four fields back the Object-typed properties below, so every set converts the incoming
    ''' Object to String at runtime.
    ''' </summary>
    Private ClnXrefEmployerNumb As String
    Private ClnXrefFirstName As String
    Private ClnXrefLastName As String
    Private ClnXrefClientNumb As String
#Region ""

    Private Sub OpenCrystalReportsViewer2(ByVal Args As String)
        ' If the configured reports executable is missing, only a message box appears and no
        ' process starts.
        If IO.File.Exists(clsInfo.NotesReportsExe) = False Then
            Dim r As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Reports Not Loaded...Please Call I.T.", Me.Text)
        Else
            ' Using disposes this Process handle once Start returns, while the started program
            ' keeps running on its own.
            Using myprocess As New Process()
                myprocess.StartInfo.FileName = clsInfo.NotesReportsExe
                myprocess.StartInfo.Arguments = Args
                myprocess.Start()
            End Using
        End If
    End Sub

#End Region

#End Region


#Region "Form"
    Private Function grVwVerifyClient_RowStyle() As Object
        Dim NoOpenItemCount As String = ""
        Dim BalDue As String = ""
        Dim dtVwClient As New DataTable
        Dim dtClient As New DataTable
        Dim dtFinalVerify As New DataTable
        Dim sqlst As String
        Dim values As System.Collections.ArrayList
        Dim EMPNUMB As String
        ' Rows whose CHECK cell equals 1 add their trimmed EMPNUMB and a comma, so checked rows
        ' 101 and 205 give "101,205,".
        For cur As Integer = 0 To grVwVerifyClient.RowCount - 1
            If grVwVerifyClient.GetRowCellValue(cur, "CHECK") = 1 Then
                EMPNUMB = EMPNUMB & grVwVerifyClient.GetRowCellValue(cur, "EMPNUMB").ToString.Trim & ","
            End If
        Next
        values = New System.Collections.ArrayList
        With values
            .Add("EMPNUMB")
            .Add("'" & EMPNUMB)
        End With
        sqlst = BuildSql.SqlSelect("MVClientInfoVerifyTransmit", values, clsInfo.lblServer_Text, clsInfo.lblDatabase_Text, clsInfo.txtPoolUsr_Text(0), 1)

        ' Under Option Compare Text this prefix check is case-insensitive, so "se" or "Se" also
        ' passes.
        If sqlst.Substring(0, 2) = "SE" Then
            NoOpenItemCount = "FRVWConClientTransmitSelect"
            ' Rnd yields a random Single, stored in ConNonPoolString and appended after a space
            ' and quote, and the query is logged before and after encryption.
            If clsInfo.ConDevice = 1 Then
                clsInfo.ConNonPoolString = Rnd()
                NoOpenItemCount = NoOpenItemCount & " '" & clsInfo.ConNonPoolString
                Logger.WriteLog(LogCategory.Memo, "ClassInfo SQLST = " & NoOpenItemCount)
                NoOpenItemCount = CommonCryptoEngine.EncryptSql(NoOpenItemCount, "OneDynamicKey")
                Logger.WriteLog(LogCategory.Memo, "After Encrypt SQLST = " & NoOpenItemCount)

            End If
            ' If nothing or no rows come back, the dialog is skipped and the function returns
            ' True.
            dtFinalVerify = clsInfo.SqlFillDataTable(NoOpenItemCount, clsInfo.ConDevice)
            If dtFinalVerify IsNot Nothing Then
                If dtFinalVerify.Rows.Count > 0 Then
                    Dim frmDisplayMyData As New frmdisplaygrid
                    frmDisplayMyData.Text = "View CLients To Be Transmited"
                    frmDisplayMyData.grConClient.DataSource = dtFinalVerify
                    frmDisplayMyData.StartPosition = FormStartPosition.CenterParent
                    frmDisplayMyData.ShowDialog(Me)
                    ' Leaving here without a return value gives the caller Nothing rather than
                    ' True once the dialog closes.
                    Exit Function
                End If
            End If
        End If

        Return True

    End Function
#End Region

#Region ""

    ''' <summary>
    ''' The property name differs from its backing field ClnXrefEmployerNumb, and callers can pass
    ''' any Object.
    ''' </summary>
    Private Property ClnXrefEmployeNumb As Object
        Get
            Return ClnXrefEmployerNumb
        End Get
        Set(ByVal value As Object)
            ClnXrefEmployerNumb = value
        End Set
    End Property

    Private Property ClnXrefFirsName As Object
        Get
            Return ClnXrefFirstName
        End Get
        Set(ByVal value As Object)
            ClnXrefFirstName = value
        End Set
    End Property

    Private Property ClnXrefLastNm As Object
        Get
            Return ClnXrefLastName
        End Get
        Set(ByVal value As Object)
            ClnXrefLastName = value
        End Set
    End Property

    Private Property ClnXrefClientNo As Object
        Get
            Return ClnXrefClientNumb
        End Get
        Set(ByVal value As Object)
            ClnXrefClientNumb = value
        End Set
    End Property
#End Region
End Class
