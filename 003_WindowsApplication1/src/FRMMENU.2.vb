' A menu form keeps last-login details in string properties whose setters also rewrite matching
' bar-button captions. LoginLogFunction runs only when the current user's detail at index 16
' enables it. It then loads login-log rows, copies four cells into those properties and shows them
' in an alert. ClientAudit attaches or detaches an audit handler on the bar manager's item clicks.
' With Option Compare Text, string comparisons in this file ignore case.
Option Compare Text

Imports TORVEDOR

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Untyped, so it holds Object; the setter stores the value through CStr, so reads return text.
    ''' </summary>
    Private Property mFromDt
        Get
            Return msFromDtValue
        End Get
        Set(ByVal Value)
            msFromDtValue = CStr(Value)
        End Set
    End Property
    Private Property mToDt
        Get
            Return msToDtValue
        End Get
        Set(ByVal Value)
            msToDtValue = CStr(Value)
        End Set
    End Property
    ''' <summary>
    ''' Setting this also rewrites the ButSuccLogin caption, so the caption always tracks the stored
    ''' name.
    ''' </summary>
    Private Property msLogInName As String
        Get
            Return msLogInNameValue
        End Get
        Set(ByVal value As String)
            msLogInNameValue = value
            ButSuccLogin.Caption = String.Format("Successfully Logged In By : {0}", value)
        End Set
    End Property
    Private Property msLogOffName As String
        Get
            Return msLogOffNameValue
        End Get
        Set(ByVal value As String)
            msLogOffNameValue = value
            ButSuccLogOff.Caption = String.Format("Successfully Logged off By : {0}", value)
        End Set
    End Property
    Private Property msUnSuccLogIn As String
        Get
            Return msUnSuccLogInValue
        End Get
        Set(ByVal value As String)
            msUnSuccLogInValue = value
            ButUnSuccLogIn.Caption = String.Format("Unsuccessfully login attempt by : {0}", value)
        End Set
    End Property
    Private Property msUnSuccLogInAttempt As String
        Get
            ' An empty backing value reads as "No attempt to login"; setting "3" gives the caption
            ' "Unsuccessfully login attempt : 3 times".
            Return CStr(IIf(msUnSuccLogInAttemptValue.Equals(String.Empty), "No attempt to login", msUnSuccLogInAttemptValue))
        End Get
        Set(ByVal value As String)
            msUnSuccLogInAttemptValue = value
            ButUnSuccLogInAttempt.Caption = String.Format("Unsuccessfully login attempt : {0} times", value)
        End Set
    End Property
    Private Sub LoginLogFunction()
        ' Returns early unless the detail equals one of the two enabling constants; text that
        ' differs from them only in case still counts as a match.
        If gRsUserDetails(16) <> CommonConstants.ENABLE_VALUE_TRUE AndAlso gRsUserDetails(16) <> CommonConstants.FIELD_VALUE_YES Then
            Exit Sub
        End If

        Dim oArrAl As New ArrayList
        oArrAl.Add("Last 5 Login Info.")
        oArrAl.Add("User" & vbTab & "LogInDateNTime" & vbTab & "LogInStatus" & vbTab & "LogOutDateNTime" & gsLoginName)
        ' The list carries a title and a tab-separated column header into the data load.
        Dim orsData = CallVBCSDataLoadDataSet("dlgParam", oArrAl, gsLoginName, gsCompanyCode, gRsCompany(0), 1)

        ' Fields are refreshed only when the result has more than four rows and this cell reads "S"
        ' or "Success". Otherwise the properties keep their earlier values, which may still be
        ' empty.
        If orsData.RowCount > 4 AndAlso (orsData.Item(0, 2) = "S" Or orsData.Item(0, 2) = "Success") Then
            Dim oColumn = orsData.GetColumn("User")
            ' IIf evaluates both branches. An empty cell becomes DOUBLE_HYPHEN, which then appears
            ' in the caption and, being non-empty, is returned unchanged by the getter.
            msLogInName = IIf(oColumn(2).Value.Equals(String.Empty), CommonConstants.DOUBLE_HYPHEN, oColumn(2).Value)
            msLogOffName = IIf(oColumn(1).Value.Equals(String.Empty), CommonConstants.DOUBLE_HYPHEN, oColumn(1).Value)
            msUnSuccLogIn = IIf(oColumn(3).Value.Equals(String.Empty), CommonConstants.DOUBLE_HYPHEN, oColumn(3).Value)
            msUnSuccLogInAttempt = IIf(oColumn(4).Value.Equals(String.Empty), CommonConstants.DOUBLE_HYPHEN, oColumn(4).Value)
        End If
        Dim sMsg As String
        sMsg = String.Format("Last Login Info: " & vbCrLf & vbCrLf & "Success LogIn Attempt- {0}<br>" & _
        "SuccessLogOff Attempt- {1}<br>" & _
        "UnSuccessLogIn Attempt- {2}<br>" & _
        "UnSuccessLogInAttempt - {3}<br>", msLogInName, msLogOffName, msUnSuccLogIn, msUnSuccLogInAttempt)
        ' The alert is shown on every enabled call, even when the fields were not refreshed above.
        Dim alertInfo = New DevExpress.XtraBars.Alerter.AlertInfo("Last Login Info.", sMsg, SystemIcons.Exclamation.ToBitmap())
        Me.AlertControl1.Show(Me, alertInfo)
    End Sub
    Private Sub ClientAudit(ByVal bVal As Boolean)
        If bVal Then
            ' Each True call adds another subscription, so two True calls in a row make each click
            ' reach the handler twice; each False call removes one.
            AddHandler BarMgr1.ItemClick, AddressOf ActionAudit.Instance.BarMgrMenuFrm_ItemClick
        Else
            RemoveHandler BarMgr1.ItemClick, AddressOf ActionAudit.Instance.BarMgrMenuFrm_ItemClick
        End If
    End Sub
End Class
