' Part of a DevExpress form that builds its detail user controls, asks for confirmation before
' closing on Escape, and checks a margin amount against minimum and maximum limits read from the
' margindtl table for a firm and scheme. The margin check writes lnminamount and lnmaxamount,
' which live outside the method, and tells the user the allowed range when the amount falls
' outside it.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports CCMService.Common
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraSpellChecker
Imports CCMService.Entity
Imports System.Drawing
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private mFirstText As String
    Private mSecondText As String

#Region "Declaration Area"
    ''' <summary>
    ''' Object-typed wrapper around mFirstText; assigned values are converted with CStr before
    ''' storing.
    ''' </summary>
    Private Property pFirstText() As Object
        Get
            Return mFirstText
        End Get
        Set(value As Object)
            mFirstText = CStr(value)
        End Set
    End Property

    Private Property pSecondText() As Object
        Get
            Return mSecondText
        End Get
        Set(value As Object)
            mSecondText = CStr(value)
        End Set
    End Property
#End Region

    Private Property pEConDietSeg As Object

    ''' <summary>
    ''' Creates new instances of the twelve detail controls and assigns them to form fields, so each
    ''' call replaces any previously created instances.
    ''' </summary>
    Private Sub CreateDetailControls()
        loUsrcontactDetails = New usrContactDetails
        lousraddressDetails = New usrAddressDetails
        lousrNomineeDetails = New usrNomineeDetails
        lousrClientDetails = New usrClientDetails
        lousrDpDetails = New usrDpDetails
        lousrBankDetails = New usrBankDetails
        lousrOtherDetails = New usrOtherDetails
        lousrproxyDetails = New usrProxyDetails
        lousrsegmentdetails = New usrSegmentDetails
        lousrcheckentry = New usrCheckEntry
        lousruserdefined = New UsrUserDefined
        lousrOtherDetails2 = New UsrOtherDetails2
    End Sub

    ''' <summary>
    ''' Escape asks for confirmation: Yes closes the window through CloseWindow and No leaves the
    ''' form open.
    ''' </summary>
    Private Sub frmClmastModification_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim lc_key As Object = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then
                Dim lcresult As String
                lcresult = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure to close this window ?", gAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If lcresult = vbYes Then
                    CloseWindow()
                ElseIf lcresult = vbNo Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless the amount breaks a configured limit. With min 1000 and max 5000, an
    ''' amount of 500 fails the minimum test, 6000 passes it but fails the maximum test, and 3000
    ''' passes both.
    ''' </summary>
    Public Function checkstockmarginmoneymod(lcschemecode As String, lcfirm As String, lnmarginamt As Integer) As Boolean
        Dim lccondition As String = ""
        Dim lcrowid As String = "", lcconnid As String = "", lcappname As String = ""
        Dim lnpasstype As Integer = 0
        Dim lnpasslevel As Integer = 0
        Dim dt As New DataTable
        Dim lcusername As String = "", lcpassword As String = ""
        ' The function name acts as the result variable, so it starts as True and a missing row or
        ' an exception still yields True.
        checkstockmarginmoneymod = True
        Try
            lccondition = ""
            ' Single quotes are doubled so firm and scheme values stay inside the SQL string
            ' literals.
            lccondition = lccondition & "select minamount,maxamount from margindtl where firm = '" & Replace(lcfirm, "'", "''") & "'"
            lccondition = lccondition & " and schemecode = '" & Replace(lcschemecode, "'", "''") & "'"
            If gOraDBase = gORADBaseSQL Then
                lcrndnmbr = Rnd()
                ' The random number follows "--", so the database ignores it as a comment and only
                ' the query text changes.
                lccondition = lccondition & " -- " & lcrndnmbr
                Logger.WriteLog(LogCategory.Debug, " New rndnmbr is : " & lccondition)
                ' On the SQL back end the query text is encrypted before it is passed to
                ' GetDataTableSQL.
                lccondition = CCMService.Common.CommonCryptoEngine.EncryptSql(lccondition, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Debug, "After EncryptSql Query is : " & lccondition)
            End If
            dt = clsFinal.GetDataTableSQL(lccondition, gDBUserId, gDBPassword, gDBServer(0), lcrowid, gOraDBase)
            If dt IsNot Nothing Then
                Select Case dt.Rows.Count
                    Case Is > 0
                        ' When both limits are zero, no limit is configured and the amount is
                        ' accepted.
                        If dt.Rows(0)("minamount") > 0 Or dt.Rows(0)("maxamount") > 0 Then
                            lnminamount = CType(dt.Rows(0)("minamount"), Long)
                            lnmaxamount = CType(dt.Rows(0)("maxamount"), Long)
                            If lnminamount <> 0 Then
                                ' An amount equal to the maximum skips the minimum test entirely.
                                If lnmarginamt <> lnmaxamount Then
                                    If lnmarginamt < lnminamount Then
                                        checkstockmarginmoneymod = False
                                    Else
                                        checkstockmarginmoneymod = True
                                    End If
                                End If
                            End If
                            If lnmaxamount <> 0 Then
                                ' The maximum test runs only if the minimum test did not already
                                ' fail, so a single failure is kept.
                                If checkstockmarginmoneymod Then
                                    If lnmarginamt > lnmaxamount Then
                                        checkstockmarginmoneymod = False
                                    Else
                                        checkstockmarginmoneymod = True
                                    End If
                                End If
                            End If
                            ' The message depends on which limits are set: with no minimum only
                            ' the upper bound is shown, with no maximum only the lower bound, and
                            ' otherwise the full range.
                            If checkstockmarginmoneymod = False Then
                                If lnminamount = 0 Then
                                    Dim lcresult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("less than equal to " & lnmaxamount, gAppName)
                                Else
                                    If lnmaxamount = 0 Then
                                        DevExpress.XtraEditors.XtraMessageBox.Show("greater than equal to " & lnminamount, gAppName)
                                    Else
                                        Dim lcresult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("equal or greater than " & lnminamount & " and less than equal to " & lnmaxamount, gAppName)
                                    End If
                                End If
                            End If
                        End If
                End Select
            End If
            Return checkstockmarginmoneymod
        Catch ex As Exception
            ' After the error is reported, the result is whatever value was reached before the
            ' failure.
            HandleError(ex, Nothing)
        End Try

        Return checkstockmarginmoneymod
    End Function

End Class
