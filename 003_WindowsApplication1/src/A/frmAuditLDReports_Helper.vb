' Turns the audit report form's control state into report SQL text and draws grid cells.
' SetReportMode reads the details and report-type combos and stores a display mode and query kind
' on the form. GetSelectedQuery reads those values back, gives the form's date range to the query
' builder and asks it for the matching query. GetReportQuery wraps that text and may encrypt it.
' SetReportMode must therefore run before the query methods, and Dispose releases the shared form
' reference.
Option Compare Text
Imports WindowsApplication1
Imports CCMService.Common
Namespace Global.A
    Partial Friend Class frmAuditLDReports_Helper
        Implements IDisposable

        ''' <summary>
        ''' The form that the event, query and mode methods read or write; Dispose sets it to
        ''' Nothing.
        ''' </summary>
        Private mFrmAuditLDReports As frmAuditLDReports
        ''' <summary>
        ''' Reassigned on each cell draw and disposed right after, so no live brush is kept between
        ''' calls.
        ''' </summary>
        Private mBrush As SolidBrush
        ''' <summary>
        ''' Query builder that is given the form's date range before each query is requested.
        ''' </summary>
        Private oLdAuditReportHelper_Queries As LdAuditReportHelper_Queries
        Private disposedValue As Boolean

        ''' <summary>
        ''' Returns False while the form is loading, or when a late-bound CallByName read on the
        ''' sender gives Nothing, and True otherwise.
        ''' </summary>
        Private Function IsValidEvent(ByVal sender As Object, ByVal e As Object) As Boolean
            If mFrmAuditLDReports.blnLoading Then
                Return False
            ElseIf CallByName(sender, "", CallType.Get) Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Function

        Private Function GetOwnCodes() As String
            Dim lcOwnCode As String = String.Empty
            lcOwnCode = mFrmAuditLDReports.chkcboOwnCode.EditValue.ToString().Replace("", "")
            Return lcOwnCode
        End Function

        ''' <summary>
        ''' Builds on GetSelectedQuery, so the form's mode and query kind must already be set.
        ''' </summary>
        Friend Function GetReportQuery() As String
            Dim lcQuery As String = ""
            lcQuery = "" & GetSelectedQuery() & ""
            ' In this branch a fresh Rnd value is stored in appSpcl.RandomNo and appended. The
            ' text is logged before and after EncryptSql, and the encrypted form is returned.
            ' Otherwise the plain text goes back.
            If appSpcl.Active = "" Then
                appSpcl.RandomNo = CStr(Rnd())
                lcQuery = lcQuery & "" & appSpcl.RandomNo
                Logger.WriteLog(LogCategory.Debug, "" & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "" & lcQuery)
            End If
            Return lcQuery
        End Function

        Friend Function GetSelectedQuery() As String
            ' The dates are copied as display text on each call, so the builder uses the range
            ' currently shown.
            oLdAuditReportHelper_Queries.dtefromdate = mFrmAuditLDReports.dteDateFrom.Text
            oLdAuditReportHelper_Queries.dtetodate = mFrmAuditLDReports.dteDateTo.Text
            Dim lcQuery As String
            ' Only Summary mode picks a query. Each ReportQuery value calls the builder method of
            ' the same number; for example, Query3 calls GetQuery3.
            Select Case mFrmAuditLDReports.ReportDisplayMode
                Case ReportEnums.DisplayMode.Summary
                    Select Case mFrmAuditLDReports.ReportQueryType
                        Case ReportEnums.ReportQuery.Query1
                            lcQuery = oLdAuditReportHelper_Queries.GetQuery1()
                        Case ReportEnums.ReportQuery.Query2
                            lcQuery = oLdAuditReportHelper_Queries.GetQuery2()
                        Case ReportEnums.ReportQuery.Query3
                            lcQuery = oLdAuditReportHelper_Queries.GetQuery3()
                        Case ReportEnums.ReportQuery.Query4
                            lcQuery = oLdAuditReportHelper_Queries.GetQuery4()
                        Case ReportEnums.ReportQuery.Query5
                            lcQuery = oLdAuditReportHelper_Queries.GetQuery5()
                        Case ReportEnums.ReportQuery.Query6
                            lcQuery = oLdAuditReportHelper_Queries.GetQuery6()
                    End Select
            End Select
            Return lcQuery
        End Function

        ''' <summary>
        ''' With the details combo at index 0, report types 4 to 9 select Summary: 4 gives Query1, 5
        ''' gives Query2, 6 gives Query3, and 7, 8 and 9 all give Query4. Any other combination sets
        ''' Normal and leaves ReportQueryType as it was.
        ''' </summary>
        Private Sub SetReportMode()
            If mFrmAuditLDReports.ccboShowDetails.SelectedIndex = 0 AndAlso mFrmAuditLDReports.ccboReportType.SelectedIndex = 4 Then
                mFrmAuditLDReports.ReportDisplayMode = ReportEnums.DisplayMode.Summary
                mFrmAuditLDReports.ReportQueryType = ReportEnums.ReportQuery.Query1
            ElseIf mFrmAuditLDReports.ccboShowDetails.SelectedIndex = 0 AndAlso mFrmAuditLDReports.ccboReportType.SelectedIndex = 5 Then
                mFrmAuditLDReports.ReportDisplayMode = ReportEnums.DisplayMode.Summary
                mFrmAuditLDReports.ReportQueryType = ReportEnums.ReportQuery.Query2
            ElseIf mFrmAuditLDReports.ccboShowDetails.SelectedIndex = 0 AndAlso mFrmAuditLDReports.ccboReportType.SelectedIndex = 6 Then
                mFrmAuditLDReports.ReportDisplayMode = ReportEnums.DisplayMode.Summary
                mFrmAuditLDReports.ReportQueryType = ReportEnums.ReportQuery.Query3
            ElseIf mFrmAuditLDReports.ccboShowDetails.SelectedIndex = 0 AndAlso mFrmAuditLDReports.ccboReportType.SelectedIndex = 7 Then
                mFrmAuditLDReports.ReportDisplayMode = ReportEnums.DisplayMode.Summary
                mFrmAuditLDReports.ReportQueryType = ReportEnums.ReportQuery.Query4
            ElseIf mFrmAuditLDReports.ccboShowDetails.SelectedIndex = 0 AndAlso mFrmAuditLDReports.ccboReportType.SelectedIndex = 8 Then
                mFrmAuditLDReports.ReportDisplayMode = ReportEnums.DisplayMode.Summary
                mFrmAuditLDReports.ReportQueryType = ReportEnums.ReportQuery.Query4
            ElseIf mFrmAuditLDReports.ccboShowDetails.SelectedIndex = 0 AndAlso mFrmAuditLDReports.ccboReportType.SelectedIndex = 9 Then
                mFrmAuditLDReports.ReportDisplayMode = ReportEnums.DisplayMode.Summary
                mFrmAuditLDReports.ReportQueryType = ReportEnums.ReportQuery.Query4
            Else
                mFrmAuditLDReports.ReportDisplayMode = ReportEnums.DisplayMode.Normal
            End If
        End Sub

        ''' <summary>
        ''' Both outputs get the trimmed text, but separators are stripped from the value only. Only
        ''' one kind is removed, since pcSecond is stripped only when pcFirst is absent. With text "
        ''' A,B " and pcFirst ",", the value becomes "AB" and the display value stays "A,B".
        ''' </summary>
        Private Sub RemoveSeparators(ByRef pValue As Object, ByRef pDisplayValue As Object, ByVal pcText As String, ByVal pcFirst As String, ByVal pcSecond As String)
            pValue = pcText.Trim()
            pDisplayValue = pcText.Trim()
            If pValue.ToString().Contains(pcFirst) Then
                pValue = pValue.Replace(pcFirst, "")
            ElseIf pValue.ToString().Contains(pcSecond) Then
                pValue = pValue.Replace(pcSecond, "")
            End If
        End Sub

        ''' <summary>
        ''' Draws the display text with the cell's font and fore color inside its bounds and skips
        ''' DBNull text.
        ''' </summary>
        Private Sub DrawCellText(ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
            If Not IsDBNull(e.DisplayText) Then
                mBrush = New SolidBrush(e.Appearance.ForeColor)
                e.Graphics.DrawString(e.DisplayText, e.Appearance.Font, mBrush, e.Bounds)
                mBrush.Dispose()
            End If
        End Sub

        ''' <summary>
        ''' Drops the form reference only when disposing is True. The flag is set on every call, so
        ''' later calls do nothing.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    mFrmAuditLDReports = Nothing
                End If
            End If
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class
End Namespace
