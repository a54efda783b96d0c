' Pairs a final pay month and year identifier, both set by the constructor, with a member
' identifier.
Imports WindowsApplication1
Namespace Global.A
Class FinalPayPeriod

    Property final_pay_mon_id As Int32
    Property final_pay_year_id As Int32
    Sub New(month_id As Int32, year_id As Int32)
        Me.final_pay_mon_id = month_id
        Me.final_pay_year_id = year_id
    End Sub

    ''' <summary>
    ''' The constructor does not set this, so it stays Nothing until assigned.
    ''' </summary>
    Public Property member_id As String


End Class
End Namespace
