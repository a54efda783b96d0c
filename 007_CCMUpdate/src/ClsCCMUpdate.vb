''' <summary>
''' Maps an integer code to a fixed date string written day first, and returns a fallback date for
''' any code not listed.
''' </summary>
Public Class ClsCCMUpdate

    ''' <summary>
    ''' The parameter is an Integer while the cases are strings, so each case string is converted to
    ''' a number before comparison. Passing 7 matches "0007" and returns "30/04/2020", while 1, 4 or
    ''' 9 match nothing and get the fallback.
    ''' </summary>
    Function checkupdatedate(lccompanycode As Integer) As String

        ' Starting from an empty string lets the check after the Select tell whether any case
        ' matched.
        checkupdatedate = String.Empty

        ' Leading zeros in the case strings have no effect here, so "0011" matches the value 11.
        ' Several codes share the same date, for example 11, 13 and 34.
        Select Case lccompanycode

            ' Code 0 lands here, because "0000" converts to zero.
            Case "0000"
                checkupdatedate = "18/09/2018"

            Case "0002"
                checkupdatedate = "31/01/2020"

            Case "0003"
                checkupdatedate = "15/09/2019"

            Case "0005"
                checkupdatedate = "15/10/2019"

            Case "0007"
                checkupdatedate = "30/04/2020"

            Case "0008"
                checkupdatedate = "02/09/2019"

            Case "0011"
                checkupdatedate = "12/11/2019"

            Case "0012"
                checkupdatedate = "30/09/2019"

            Case "0013"
                checkupdatedate = "12/11/2019"

            Case "0014"
                checkupdatedate = "31/01/2021"

            Case "0015"
                checkupdatedate = "15/02/2019"

            Case "0016"
                checkupdatedate = "31/12/2019"

            Case "0017"
                checkupdatedate = "31/01/2020"

            Case "0018"
                checkupdatedate = "31/01/2020"

            Case "0019"
                checkupdatedate = "15/09/2019"

            Case "0020"
                checkupdatedate = "22/09/2019"

            Case "0022"
                checkupdatedate = "15/01/2020"

            Case "0023"
                checkupdatedate = "17/03/2020"

            Case "0024"
                checkupdatedate = "30/04/2020"

            Case "0025"
                checkupdatedate = "20/03/2020"

            Case "0027"
                checkupdatedate = "15/09/2019"

            Case "0028"
                checkupdatedate = "09/01/2020"

            Case "0029"
                checkupdatedate = "30/04/2020"

            Case "0030"
                checkupdatedate = "01/10/2019"

            Case "0031"
                checkupdatedate = "01/10/2019"

            Case "0032"
                checkupdatedate = "22/10/2019"

            Case "0033"
                checkupdatedate = "30/10/2019"

            Case "0034"
                checkupdatedate = "12/11/2019"
            Case "0035"
                checkupdatedate = "30/03/2020"

            Case "0036"
                checkupdatedate = "30/04/2020"

            Case "0037"
                checkupdatedate = "31/07/2020"

            Case "0038"
                checkupdatedate = "12/11/2019"

            Case "0039"
                checkupdatedate = "30/09/2019"

            Case "0040"
                checkupdatedate = "15/10/2019"

            Case "0041"
                checkupdatedate = "12/11/2019"

        End Select

        ' Every case assigns a non-empty date, so the result can only be empty here when no case
        ' matched.
        If checkupdatedate.Trim = String.Empty Then

            ' Any unlisted value, such as 1 or a negative code, returns this default.
            checkupdatedate = "01/12/2017"

        End If


    End Function

End Class
