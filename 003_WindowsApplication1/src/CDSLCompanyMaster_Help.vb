''' <summary>
''' Declares only private string fields, each set to a column-style name for company master data:
''' code, name, address lines, pin code, state, country, PAN, two telephone numbers, email, fax, a
''' data validity description, a validity flag and reminder days. The fields are private and the
''' class has no methods or properties, so only code inside the class can read these names.
''' </summary>
Public Class CDSLCompanyMaster_Help

#Region ":: Declaration of variables to be used in program "

    Private mcFcomp_code As String = "fcomp_code"
    Private mcFcomp_name As String = "fcomp_name"
    Private mcFcomp_add1 As String = "fcomp_add1"
    Private mcFcomp_add2 As String = "fcomp_add2"
    Private mcFcomp_add3 As String = "fcomp_add2"
    Private mcFcity_code As String = "fcomp_add2"
    Private mcFcomp_pin_code As String = "fcomp_pin_code"
    Private mcFstate_code As String = "fstate_code"
    Private mcFcntry_code As String = "fcntry_code"
    Private mcfcomp_pan_no As String = "fcomp_pan_no"
    Private mcFcomp_tel_no1 As String = "fcomp_tel_no1"
    Private mcfcomp_tel_no2 As String = "fcomp_tel_no2"
    Private mcfcomp_email_idno As String = "fcomp_email_idno"
    Private mcFcomp_fax_no As String = "fcomp_fax_no"
    Private mcfcomp_data_valid_disc As String = "fcomp_data_valid_disc"
    Private mcFcomp_valid_flg As String = "fcomp_valid_flg"
    Private mcFcomp_reminder_days As String = "fcomp_reminder_days"


#End Region

End Class
