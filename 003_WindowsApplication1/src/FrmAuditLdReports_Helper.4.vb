' Option Compare Text drives the report screen behind this form, which shows data in a DevExpress
' grid. SetReportType turns the form's two combo selections into a report type and subtype on the
' form. GetDataQuery then picks the matching SQL from loReportQuery, and FillOwnCode_Query wraps
' that SQL to list owner codes. Because of this, SetReportType has to run before either query
' method. Custom cell painting is gated by ValidateOnCustomDrawCell and done by DrawString.
' Disposing drops the form reference.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base

Partial Friend Class FrmAuditLdReports_Helper
    Implements IDisposable


#Region " Class Level Variables "

#End Region

#Region "Private Fucntions/Subs"

    ''' <summary>
    ''' Returns False while the form reports FormInitialising, or when the grid passed as sender has
    ''' no DataSource, so custom drawing can stop early. The sender is read late-bound, so it must
    ''' expose a DataSource member.
    ''' </summary>
    Private Function ValidateOnCustomDrawCell(ByVal sender As Object, ByVal e As Object) As Boolean
        '---Create for the performance Purpose---
        If moFrm.FormInitialising Then
            Return False
        End If
        '---If the dataview is nothing then do not process---
        If sender.DataSource Is Nothing Then
            Return False
        End If
        '-----
        Return True
    End Function

    ''' <summary>
    ''' Turns the checked combo's EditValue into the inner part of a quoted SQL IN list, so that "A,
    ''' B, C" becomes "A','B','C". The caller supplies the outer quotes.
    ''' </summary>
    Private Function GetProperOwnCode() As String
        Dim lcOwnCodeList As String = String.Empty

        lcOwnCodeList = moFrm.chkcboOwnCode.EditValue.ToString.Replace(", ", "','")
        Return lcOwnCodeList
    End Function

    ''' <summary>
    ''' Uses the current report query as a subquery and groups it on LdOwnCode, giving each owner
    ''' code once in sorted order. The result follows whatever report GetDataQuery selects.
    ''' </summary>
    Friend Function FillOwnCode_Query() As String
        Return " select  ""LdOwnCode""    " & _
                        "from ( " & GetDataQuery() & " ) " & _
                "  group by ""LdOwnCode""  " & _
                "  order by ""LdOwnCode"" "
    End Function

    Friend Function GetDataQuery() As String
        Dim lcFinalQry As String
        With loReportQuery
            ' The date bounds are passed as the edits' displayed text, not as date values.
            .dtefromdate = moFrm.dteDateFrom.Text
            .dtetodate = moFrm.dteDateTo.Text
            'if margin details
            If moFrm.mRptType = LDReportType.ReportType.DailyDataVerify Then
                ' Each subtype maps to its own query method, in the same order as ReportSubType.
                Select Case moFrm.mRptSubType
                    Case LDReportType.ReportSubType.MaginDetails
                        lcFinalQry = .GetMarginDetailsQuery()
                    Case LDReportType.ReportSubType.BankDetails
                        lcFinalQry = .GetBankDetailsQuery()
                    Case LDReportType.ReportSubType.JobBrokDetails
                        lcFinalQry = .GetJobBrokQuery()
                    Case LDReportType.ReportSubType.DeliveryBrokDetails
                        lcFinalQry = .GetDeliveryBrokQuery()
                    Case LDReportType.ReportSubType.ExtraChargesBrokDetails
                        lcFinalQry = .GetExtraChargesBrokQuery()
                    Case LDReportType.ReportSubType.TurnOverBrokDetails
                        lcFinalQry = .GetTurnOverBrokQuery()
                End Select
            End If
        End With
        Return lcFinalQry
    End Function

    ''' <summary>
    ''' When ShowDetails is at index 0, ReportType indexes 4 to 9 select DailyDataVerify with
    ''' subtypes in enum order. For example, index 4 gives MaginDetails and index 7 gives
    ''' DeliveryBrokDetails. Every other combination gives LdAuditReport.
    ''' </summary>
    Private Sub SetReportType()
        If moFrm.ccboShowDetails.SelectedIndex = 0 AndAlso moFrm.ccboReportType.SelectedIndex = 4 Then
            moFrm.mRptType = LDReportType.ReportType.DailyDataVerify
            moFrm.mRptSubType = LDReportType.ReportSubType.MaginDetails
        ElseIf moFrm.ccboShowDetails.SelectedIndex = 0 AndAlso moFrm.ccboReportType.SelectedIndex = 5 Then
            moFrm.mRptType = LDReportType.ReportType.DailyDataVerify
            moFrm.mRptSubType = LDReportType.ReportSubType.BankDetails
        ElseIf moFrm.ccboShowDetails.SelectedIndex = 0 AndAlso moFrm.ccboReportType.SelectedIndex = 6 Then
            moFrm.mRptType = LDReportType.ReportType.DailyDataVerify
            moFrm.mRptSubType = LDReportType.ReportSubType.JobBrokDetails
        ElseIf moFrm.ccboShowDetails.SelectedIndex = 0 AndAlso moFrm.ccboReportType.SelectedIndex = 7 Then
            moFrm.mRptType = LDReportType.ReportType.DailyDataVerify
            moFrm.mRptSubType = LDReportType.ReportSubType.DeliveryBrokDetails
        ElseIf moFrm.ccboShowDetails.SelectedIndex = 0 AndAlso moFrm.ccboReportType.SelectedIndex = 8 Then
            moFrm.mRptType = LDReportType.ReportType.DailyDataVerify
            moFrm.mRptSubType = LDReportType.ReportSubType.ExtraChargesBrokDetails
        ElseIf moFrm.ccboShowDetails.SelectedIndex = 0 AndAlso moFrm.ccboReportType.SelectedIndex = 9 Then
            moFrm.mRptType = LDReportType.ReportType.DailyDataVerify
            moFrm.mRptSubType = LDReportType.ReportSubType.TurnOverBrokDetails
        Else
            ' mRptSubType keeps its earlier value here, and GetDataQuery reads it only for
            ' DailyDataVerify.
            moFrm.mRptType = LDReportType.ReportType.LdAuditReport
        End If
    End Sub

    ''' <summary>
    ''' Puts the trimmed value into both ByRef targets, then removes from field1 only the first
    ''' replace string it finds, testing pcField1Replace before pcField2Replace. For example, with
    ''' val " 10% " and "%" as pcField1Replace, field1 becomes "10" while field2 stays "10%".
    ''' </summary>
    Private Sub AssignFieldValue(ByRef field1 As Object, ByRef field2 As Object, ByVal val As String, ByVal pcField1Replace As String, ByVal pcField2Replace As String)
        field1 = val.Trim
        field2 = val.Trim
        If field1.ToString.Contains(pcField1Replace) Then
            field1 = field1.Replace(pcField1Replace, "")
        ElseIf field1.ToString.Contains(pcField2Replace) Then
            field1 = field1.Replace(pcField2Replace, "")
        End If
    End Sub

    ''' <summary>
    ''' Paints the cell's display text inside the cell bounds, using the cell's own font and fore
    ''' colour. A DBNull display text draws nothing.
    ''' </summary>
    Private Sub DrawString(ByVal e As RowCellCustomDrawEventArgs)
        If IsDBNull(e.DisplayText) Then Exit Sub
        ' A new brush is made for each cell and disposed straight after drawing, so no brush
        ' outlives the call.
        moForeColorBrush = New SolidBrush(e.Appearance.ForeColor)
        e.Graphics.DrawString(e.DisplayText, e.Appearance.Font, moForeColorBrush, e.Bounds)
        moForeColorBrush.Dispose()
    End Sub


#End Region

#Region "IDISPOSABLE"

    ''' <summary>
    ''' Clears the form reference only on the first call made with disposing True. disposedValue is
    ''' set either way, so any later call does nothing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                moFrm = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub


#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region


End Class

Friend Class LDReportType
    Enum ReportType
        LdAuditReport
        DailyDataVerify
    End Enum
    ''' <summary>
    ''' Member order matches ccboReportType indexes 4 to 9 in SetReportType.
    ''' </summary>
    Enum ReportSubType
        MaginDetails
        BankDetails
        JobBrokDetails
        DeliveryBrokDetails
        ExtraChargesBrokDetails
        TurnOverBrokDetails
    End Enum
End Class
