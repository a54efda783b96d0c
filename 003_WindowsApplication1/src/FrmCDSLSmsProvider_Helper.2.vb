' Builds the SQL text and the stored-procedure call behind the SMS provider form. Each link or
' procedure name is picked through the form's GetProperValue, whose second argument is the CDSL
' form (cmcdsllink, Sp_CdslSmsProvider) and whose third is the NSDL form. CallProcedure_Helper
' reads every edit control into a ¥-separated parameter list, runs the procedure and reads its
' "99"-prefixed reply. On the way, the flash checkbox passes through IsFlashMessage, which turns
' it into Y or N. The query functions only return text and run nothing themselves.
Option Compare Text

Public Class FrmCDSLSmsProvider_Helper

    Private moFrmCDSLSmsProvider As FrmCDSLSmsProvider = Nothing
    Sub New(ByVal pFrmCDSLSmsProvider As FrmCDSLSmsProvider)

        moFrmCDSLSmsProvider = pFrmCDSLSmsProvider
    End Sub

    ''' <summary>
    ''' Returns True when the reply starts with "99" and puts the trimmed text after the first "~"
    ''' in lcReturnMsg. Any other reply is copied into lcReturnMsg, shown in a message owned by the
    ''' form, and False is returned.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim larrResult() As String
        Dim ldatatable As Object
        Dim lprcparam As New System.Collections.ArrayList()

        With lprcparam
            .Add("oresult¥O¥C¥")
            ' The firm number is always sent as 0; insmsprovider is the only entry typed N, and
            ' every other entry is typed C.
            .Add("icfirmnumber¥I¥C¥0")
            .Add("insmsprovider¥I¥N¥" + moFrmCDSLSmsProvider.ntxtProvider.Text)
            .Add("icsmsproviderlink¥I¥C¥" + moFrmCDSLSmsProvider.ctxtLink.Text)
            .Add("icsmsuseridcaption¥I¥C¥" + moFrmCDSLSmsProvider.ctxtUserIdCaption.Text)
            .Add("icsmsuserid¥I¥C¥" + moFrmCDSLSmsProvider.ctxtUserId.Text)
            .Add("icsmsuserpwdcaption¥I¥C¥" + moFrmCDSLSmsProvider.ctxtPwdCaption.Text)
            .Add("icsmsuserpwd¥I¥C¥" + moFrmCDSLSmsProvider.ctxtPwd.Text)
            .Add("icphonenocaption¥I¥C¥" + moFrmCDSLSmsProvider.ctxtPhoneNoCaption.Text)
            .Add("ictextcaption¥I¥C¥" + moFrmCDSLSmsProvider.ctxtMessageCaption.Text)
            .Add("icflashsmscaption¥I¥C¥" + moFrmCDSLSmsProvider.ctxtFlashCaption.Text)
            ' Assigning the checkbox's Boolean through the property stores "Y" or "N", so the next
            ' line appends that letter; a checked box gives icflashsms¥I¥C¥Y.
            IsFlashMessage = moFrmCDSLSmsProvider.chkFlashMessage.Checked
            .Add("icflashsms¥I¥C¥" & IsFlashMessage)
            .Add("icmessagesender¥I¥C¥" & moFrmCDSLSmsProvider.ctxtSender.Text.Trim())
            .Add("iuact¥I¥C¥" + moFrmCDSLSmsProvider.mCucat)

        End With

        ldatatable = LD_ExecProcedure(GetProcedureName(), lprcparam, gcUserId, gcUserPass, gcDataString(0), 1)
        larrResult = Split(ldatatable, "~")

        If ldatatable.Substring(0, 2) = "99" Then
            larrResult = Split(ldatatable, "~")
            lcReturnMsg = larrResult(1).Trim
        Else
            lcReturnMsg = ldatatable
            ZensatroShowMessage(lcReturnMsg, , , , moFrmCDSLSmsProvider)
            Return False
        End If

        lcReturnMsg = larrResult(1).Trim
        Return True

    End Function


    ''' <summary>
    ''' Sequence 3 returns six identifying columns without the password, captions or flash flag. Any
    ''' other value returns all eleven columns, including csmsuserpwd as Password. The link name is
    ''' appended straight after tblsmsprovider@.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return _
            "select nsmsprovider as ""SmsProvider"",  " & _
                    "      cmessagesender as ""Sender"" ,  " & _
                    "      csmsproviderlink as ""Link"",  " & _
                    "      csmsuseridcaption as ""UserIdCaption"",  " & _
                    "      csmsuserid as ""UserId"",  " & _
                    "      csmsuserpwdcaption as ""PasswordCaption""  " & _
                    " from tblsmsprovider@" & moFrmCDSLSmsProvider.GetProperValue("", "cmcdsllink ", "cmnsdllink ")
        Else
            Return _
           "select nsmsprovider as ""SmsProvider"",  " & _
                    "      cmessagesender as ""Sender"" ,  " & _
                    "      csmsproviderlink as ""Link"",  " & _
                    "      csmsuseridcaption as ""UserIdCaption"",  " & _
                    "      csmsuserid as ""UserId"",  " & _
                    "      csmsuserpwdcaption as ""PasswordCaption"",  " & _
                    "      csmsuserpwd as ""Password"",  " & _
                    "      cphonenocaption as ""PhoneCaption"",  " & _
                    "      ctextcaption as ""MessageCaption"",  " & _
                    "      cflashsmscaption as ""FlashCaption"",  " & _
                    "      cflashsms as ""IsFlashSms""  " & _
                    " from tblsmsprovider@" & moFrmCDSLSmsProvider.GetProperValue("", "cmcdsllink ", "cmnsdllink ")
        End If

    End Function

    ''' <summary>
    ''' Lookup query of provider numbers only, with no grouping or ordering.
    ''' </summary>
    Public Function FillDNFillDisplay_Helper() As String

        Return " select NSMSPROVIDER as ""SmsProvider"" from tblsmsprovider@" & moFrmCDSLSmsProvider.GetProperValue("", "cmcdsllink", "cmnsdllink")

    End Function

    ''' <summary>
    ''' The same columns as the full display query except Password, ten in all.
    ''' </summary>
    Public Function OnBrowse_Helper() As String

        Return " select nsmsprovider as ""SmsProvider"",  " & _
                    "      cmessagesender as ""Sender"" ,  " & _
                    "      csmsproviderlink as ""Link"",  " & _
                    "      csmsuseridcaption as ""UserIdCaption"",  " & _
                    "      csmsuserid as ""UserId"",  " & _
                    "      csmsuserpwdcaption as ""PasswordCaption"",  " & _
                    "      cphonenocaption as ""PhoneCaption"",  " & _
                    "      ctextcaption as ""MessageCaption"",  " & _
                    "      cflashsmscaption as ""FlashCaption"",  " & _
                    "      cflashsms as ""IsFlashSms""  " & _
                    " from tblsmsprovider@" & moFrmCDSLSmsProvider.GetProperValue("", "cmcdsllink ", "cmnsdllink ")

    End Function

    Private Function GetProcedureName() As String

        Return moFrmCDSLSmsProvider.GetProperValue("", "ZENSATRO.Sp_CdslSmsProvider", "ZENSATRO.Sp_NsdlSmsProvider")

    End Function

    ''' <summary>
    ''' After a Boolean is assigned it holds "Y" or "N"; after "Y" or "N" is assigned it holds True
    ''' or False. A read therefore returns the other form of the last value set.
    ''' </summary>
    Private mIsFlashMsg As Object
    Public Property IsFlashMessage() As Object

        Get
            Return mIsFlashMsg
        End Get
        Set(ByVal value As Object)
            ' Object.Equals needs the same type and exact value, and Option Compare Text does not
            ' apply to it. So "y", the number 1, or any value outside these four cases leaves the
            ' stored value unchanged.
            If value.Equals(True) Then
                mIsFlashMsg = "Y"
            Else
                If value.Equals(False) Then
                    mIsFlashMsg = "N"
                Else
                    If value.Equals("Y") Then
                        mIsFlashMsg = True
                    Else
                        If value.Equals("N") Then
                            mIsFlashMsg = False
                        End If

                    End If

                End If
            End If

        End Set

    End Property

End Class
