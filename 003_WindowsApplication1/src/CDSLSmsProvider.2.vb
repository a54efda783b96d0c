''' <summary>
''' Holds help strings for an SMS provider setup, and all eleven are marked required.
''' </summary>
Public Class CDSLSmsProvider

    Private ntxtProvider As String = " ( Required Field ) Sms Provider . "
    Private ctxtLink As String = " ( Required Field ) Sms Link . "
    Private ctxtSender As String = " ( Required Field ) Sms Sender . "
    ''' <summary>
    ''' Caption texts exist for user id, password, phone number, message and flash, but only user id
    ''' and password also have matching value inputs here.
    ''' </summary>
    Private ctxtUserIdCaption As String = " ( Required Field ) User Id Caption . "
    Private ctxtUserId As String = " ( Required Field ) User Id . "
    Private ctxtPwdCaption As String = " ( Required Field ) Password Caption . "
    Private ctxtPwd As String = " ( Required Field ) Password . "
    Private ctxtPhoneNoCaption As String = " ( Required Field ) Phone No Caption . "
    Private ctxtMessageCaption As String = " ( Required Field ) Message Caption . "
    Private ctxtFlashCaption As String = " ( Required Field ) Flash Caption . "
    Private chkFlashMessage As String = " ( Required Field ) Is Flash Message . "

End Class
