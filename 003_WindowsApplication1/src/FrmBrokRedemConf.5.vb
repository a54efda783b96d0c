' With text comparison on, every string = test here ignores case, including the DBA test and the
' errMessage prefix test. After the user confirms, the handler builds a filter string and, when
' DBA matches one particular value, salts and encrypts it. It then loads broker rows through
' funGridLDBrokerGenConf.GetBrokerGenConf and writes two text files in the start-up folder, one
' line per row for each comma-separated item of two lists. A second filter, prepared the same way,
' is passed to UpdateHReportGenerated. That update runs only after both files were written without
' an exception.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Math
Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService.Authentication

Partial Public Class FrmBrokRedemConf
    Inherits XtraForm

#Region "Method"

#Region "Generate Brok Redem Confirm"
    ''' <summary>
    ''' Asks for confirmation, then fetches broker rows, writes the two export files and finally
    ''' marks the report as generated. Any exception that reaches the outer Try is passed to
    ''' HandleException.
    ''' </summary>
    Private Sub cmdGenerate_Click(sender As Object, e As EventArgs) Handles cmdGenerate.Click
        Try
            ' Only a Yes answer goes on; any other answer ends the handler with nothing fetched or
            ' written.
            If XtraMessageBox.Show(ImoString(3666016), Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim _datafilter As String = String.Empty

                _datafilter = ""
                _datafilter &= ImoString(3670796)
                _datafilter &= ImoString(3670964)
                _datafilter &= ImoString(3671158)
                _datafilter &= ImoString(3671346)
                _datafilter &= ImoString(3671445)
                _datafilter &= ImoString(3671500)
                _datafilter &= ImoString(3671579)
                _datafilter &= ImoString(3671682)

                'Demo Mode
                If DBA = ImoString(38015) Then
                    ' Rnd gives a Single from 0 up to but not including 1, and it is appended to
                    ' the filter before encryption. The filter is logged both before and after
                    ' encryption.
                    myKey = Rnd()
                    _datafilter &= ImoString(38018) & myKey

                    Logger.WriteLog(LogCategory.Debug, ImoString(38023) & _datafilter)
                    _datafilter = CommonCryptoEngine.EncryptSql(_datafilter, ImoString(38056))
                    Logger.WriteLog(LogCategory.Debug, ImoString(38089) & _datafilter)
                End If

                Dim dtBrokRedem As New DataTable
                Dim errMessage As String = String.Empty
                ' The first two characters of errMessage decide success at the next check, and the
                ' rest is the text shown on failure.
                dtBrokRedem = funGridLDBrokerGenConf.GetBrokerGenConf(_datafilter, _acceptlanguage, iUnInvestCode, ivFMPort(0), errMessage, DBA)

                ' On failure the two-character prefix is dropped, the remainder is shown, and the
                ' handler exits before any file is created.
                If Not errMessage.Substring(0, 2) = ImoString(2104) Then
                    Dim Dialog As DialogResult = XtraMessageBox.Show(errMessage.Substring(2), Me.Text)
                    Exit Sub
                End If

                Dim _filebrkrdeem As String = ImoString(3671773)
                Dim _filebrkrdeemdetail As String = ImoString(3671806)

                Dim hs As String
                ' The path is Application.StartupPath joined with ImoString(61106) and the file
                ' name. This StreamWriter constructor replaces an existing file of that name.
                Dim sw As New StreamWriter(Application.StartupPath & ImoString(61106) & _filebrkrdeem)

                Dim brdeem As String = ImoString(3666223)
                Dim brdeemdtl As String = ImoString(3666246)

                Dim arrstrData() As String

                Try

                ' For example, with 3 rows, brdeem splitting into 2 items and brdeemdtl into 4,
                ' the file gets 3 × (2 + 4) = 18 lines.
                For i As Integer = 0 To dtBrokRedem.Rows.Count - 1
                    arrstrData = brdeem.Split(","c)

                    For j As Integer = 0 To arrstrData.Length - 1
                        ' Each line holds the first column and the trimmed second column, then
                        ' fixed text, the list item, today's date in the given format and trailing
                        ' text. Now.Date drops the time of day.
                        hs = dtBrokRedem.Rows(i)(ImoString(1738855)) & ImoString(4386)
                        hs &= Trim(dtBrokRedem.Rows(i)(ImoString(3666075))) & ImoString(4386)
                        hs &= ImoString(3666269)
                        hs &= arrstrData(j) & ImoString(4386)
                        hs &= Now.Date.ToString(ImoString(1238486)) & ImoString(4386)
                        hs &= ImoString(3440265)
                        sw.WriteLine(hs)
                    Next

                    arrstrData = brdeemdtl.Split(","c)

                    For j As Integer = 0 To arrstrData.Length - 1
                        hs = dtBrokRedem.Rows(i)(ImoString(1738855)) & ImoString(4386)
                        hs &= Trim(dtBrokRedem.Rows(i)(ImoString(3666075))) & ImoString(4386)
                        ' This differs from the first loop only in the fixed text placed before
                        ' the list item.
                        hs &= ImoString(3666278)
                        hs &= arrstrData(j) & ImoString(4386)
                        hs &= Now.Date.ToString(ImoString(1238486)) & ImoString(4386)
                        hs &= ImoString(3440265)
                        sw.WriteLine(hs)
                    Next
                Next

                sw.Flush()
                Finally
                ' The writer is closed even when a row throws. The exception then reaches the
                ' outer Catch, so the second file and the update are skipped.
                sw.Close()
                End Try

                ' The second file repeats the first file's layout, but takes its second field from
                ' column ImoString(3666126) instead of ImoString(3666075).
                Dim swDetail As New StreamWriter(Application.StartupPath & ImoString(61106) & _filebrkrdeemdetail)
                Try

                For i As Integer = 0 To dtBrokRedem.Rows.Count - 1
                    arrstrData = brdeem.Split(","c)

                    For j As Integer = 0 To arrstrData.Length - 1
                        hs = dtBrokRedem.Rows(i)(ImoString(1738855)) & ImoString(4386)
                        hs &= Trim(dtBrokRedem.Rows(i)(ImoString(3666126))) & ImoString(4386)
                        hs &= ImoString(3666269)
                        hs &= arrstrData(j) & ImoString(4386)
                        hs &= Now.Date.ToString(ImoString(1238486)) & ImoString(4386)
                        hs &= ImoString(3440265)
                        swDetail.WriteLine(hs)
                    Next

                    arrstrData = brdeemdtl.Split(","c)

                    For j As Integer = 0 To arrstrData.Length - 1
                        hs = dtBrokRedem.Rows(i)(ImoString(1738855)) & ImoString(4386)
                        hs &= Trim(dtBrokRedem.Rows(i)(ImoString(3666126))) & ImoString(4386)
                        hs &= ImoString(3666278)
                        hs &= arrstrData(j) & ImoString(4386)
                        hs &= Now.Date.ToString(ImoString(1238486)) & ImoString(4386)
                        hs &= ImoString(3440265)
                        swDetail.WriteLine(hs)
                    Next
                Next

                swDetail.Flush()
                Finally
                swDetail.Close()
                End Try

                ' The update filter is rebuilt from scratch, because the first filter may already
                ' have been replaced by its encrypted form.
                _datafilter = ""
                _datafilter &= ImoString(3671837)
                _datafilter &= ImoString(3671900)
                _datafilter &= ImoString(3671961)
                _datafilter &= ImoString(3672026)
                _datafilter &= ImoString(3672145)
                _datafilter &= ImoString(3672262)
                _datafilter &= ImoString(3672333)
                _datafilter &= ImoString(3672432)
                _datafilter &= ImoString(3672555)

                Dim i_gen_conf As Integer = 0

                'Demo Mode
                If DBA = ImoString(38015) Then
                    myKey = Rnd()
                    _datafilter &= ImoString(38018) & myKey

                    Logger.WriteLog(LogCategory.Debug, ImoString(38023) & _datafilter)
                    _datafilter = CommonCryptoEngine.EncryptSql(_datafilter, ImoString(38056))
                    Logger.WriteLog(LogCategory.Debug, ImoString(38089) & _datafilter)
                End If

                Try
                    ' CInt throws if the returned value cannot convert; the Catch below handles
                    ' that.
                    i_gen_conf = CInt(funGridLDBrokerGenConf.UpdateHReportGenerated(_datafilter, DBA))
                Catch ex As Exception
                    HandleException(ex, Nothing)
                    ' Exiting here skips the success message, but both files already written stay
                    ' on disk.
                    Exit Sub
                End Try

                ' Reached only when both files were written and the update returned without an
                ' exception.
                XtraMessageBox.Show(ImoString(3666287))
            End If

        Catch ex As Exception
            ' Catches failures in the fetch, in either file write, or in the message boxes,
            ' without rethrowing.
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region


#End Region


End Class
