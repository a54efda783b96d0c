''' <summary>
''' Holds one private help string per input of an Oracle-style password profile. Each field is named
''' with a control-style prefix, and every text here begins with "( Required Field )", so all nine
''' inputs are marked as required.
''' </summary>
Public Class CCMOracleProfile

    Private ctxtProfileNm As String = " ( Required Field ) Profile Name . "
    ''' <summary>
    ''' These six limit inputs share one text: each accepts DEFAULT, UNLIMITED or a number.
    ''' </summary>
    Private cboeditFailLogAttempt As String = " ( Required Field ) Expected Values 'DEFAULT','UNLIMITED' or Any Number. "
    Private cboeditPwdLifetime As String = " ( Required Field ) Expected Values 'DEFAULT','UNLIMITED' or Any Number."
    Private cboeditPwdReusetime As String = " ( Required Field ) Expected Values 'DEFAULT','UNLIMITED' or Any Number."
    Private cboeditPwdReuseMax As String = " ( Required Field ) Expected Values 'DEFAULT','UNLIMITED' or Any Number."
    Private cboeditPwdLockTime As String = " ( Required Field ) Expected Values 'DEFAULT','UNLIMITED' or Any Number."
    Private cboeditPwdGraceTime As String = " ( Required Field ) Expected Values 'DEFAULT','UNLIMITED' or Any Number."
    Private seMinPwdLength As String = " ( Required Field ) Minimum required length for password."
    Private togSwConcurrentSession As String = " ( Required Field ) Whether to allow concurrent sessions."


End Class
