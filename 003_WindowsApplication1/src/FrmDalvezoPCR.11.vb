Option Compare Text

Imports System.IO
Imports CCMService.Common

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nothing here assigns this value. BtnRifiuta_Click compares it with a fixed string and, on a
    ''' mismatch, puts it inside the message it shows.
    ''' </summary>
    Private cdb4d123adf204f0eacd3dbce5cb93e3a As String
    ''' <summary>
    ''' When this is Nothing, BtnRevoca_Click shows a message and stops before asking for
    ''' confirmation.
    ''' </summary>
    Friend c6566f0577c754867980115681ee25f98 As A.cf5e2b497c750420e8f04aaef809ff321

    ''' <summary>
    ''' The StreamWriter creates the file or overwrites it. Using closes the writer even when the
    ''' write fails. The result is True on success and False after the exception is reported.
    ''' </summary>
    Private Function S_Scrivi(ByVal FILE As String, ByVal VALUE As String)
        Try
            Using sw As New StreamWriter(FILE)
                sw.Write(VALUE)
            End Using
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function Genera_IDSessione() As String
        Try
            Dim vSQL As String = ""
            vSQL = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1263411)
            If A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                ' The Rnd() value is kept as text in a shared member and appended to the query, so
                ' the query text differs between calls. For example, 0.7055475 becomes
                ' "0.7055475".
                A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d = CStr(Rnd())
                vSQL = vSQL & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                Logger.WriteLog(5, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & vSQL)
                vSQL = CommonCryptoEngine.EncryptSql(vSQL, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                Logger.WriteLog(5, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & vSQL)
            End If
            ' Only the first cell of the first row is used, converted to String. The function
            ' returns an empty string when no table or no rows come back.
            Dim dt As DataTable = A.c7f04194d4a9fa2e68032f4981205acf0.cb3efc40e45ffad5f666e90c52d97d08e(vSQL, A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    Return CStr(A.c7f04194d4a9fa2e68032f4981205acf0.c7a75dc0c1071a600595808be92e65722(Of String)(dt.Rows(0)(0)))
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            ' After the report, the function ends without a Return, so a caller receives Nothing
            ' rather than String.Empty.
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Function

    Private Function BtnRevoca_Click() As Boolean
        Try
            ' Both handlers begin with this call, passing True. A False result ends the handler
            ' before any dialog is shown.
            If Not c2eb754e2cdd850a8b1dc1176126b9c12(True) Then
                Return False
            End If
            If c6566f0577c754867980115681ee25f98 Is Nothing Then
                A.c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6215084), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            Dim result As DialogResult = A.c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6215153), Me.ParentForm.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
            If result = DialogResult.Yes Then
                Dim LogInfo As String = String.Empty
                ' A False result returns False with no message and no reload. Otherwise the text
                ' in LogInfo is shown to the user.
                If Not cf54d0374152c712258344b3db501f124(LogInfo, FrmDalvezoPCR.c87fdd4f1ef5e5ff22c958a6c38287f01.c95ebb482044c892da9ca81179f4a1be6, Nothing, Nothing, Nothing) Then
                    Return False
                End If
                A.c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(LogInfo, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                OnLoad()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Function

    Private Function BtnRifiuta_Click() As Boolean
        Try
            If Not c2eb754e2cdd850a8b1dc1176126b9c12(True) Then
                Return False
            End If
            ' Refusal continues only when the field matches the fixed string, ignoring case.
            ' Otherwise the user is told the field's current value and False is returned.
            If Not (cdb4d123adf204f0eacd3dbce5cb93e3a = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1256348)) Then
                Dim result As DialogResult = A.c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6215260) & cdb4d123adf204f0eacd3dbce5cb93e3a & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(70626), Me.ParentForm.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            Dim result2 As DialogResult = A.c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6215311), Me.ParentForm.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
            If result2 = DialogResult.Yes Then
                Dim frm As New FrmDalvezoRejectReason()
                ' Only a Yes result from the reason dialog leads to the reload and to True. Any
                ' other result returns False.
                If frm.ShowDialog(Me) = DialogResult.Yes Then

                Else
                    Return False
                End If
                OnLoad()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Function

End Class
