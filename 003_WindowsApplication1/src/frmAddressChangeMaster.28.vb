' Fills two lookup editors with rows from clnt01 the first time each editor's handle is created,
' and copies the general father name into the CDSL and/or NSDL field chosen by pbmtoption. It also
' checks input on leaving a field: a mobile number goes through a reconfirm dialog, and two dates
' may not fall after today. Both lookup handlers build the query the same way, optionally encrypt
' it when the shared CSMsg flag is 1, and pass it to GetRecordTable with the shared connection
' globals. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses the father-name targets: 2 or 3 fills the CDSL field, 4 or 5 the NSDL field, 6 or 7
    ''' both, and any other value copies nothing.
    ''' </summary>
    Private pbmtoption As Integer

    Private Sub leFatherSpousePrefix_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leFatherSpousePrefix.HandleCreated
        Dim l_str, l_ust As String
        l_str = ""
        l_ust = ""
        Try
            Dim lookup As Object = sender
            ' The query runs only while DataSource is Nothing, so a re-created handle neither
            ' queries again nor adds duplicate columns.
            If lookup.Properties.DataSource Is Nothing Then
                l_str = l_str & "select c1clcode,c1clsname from clnt01 where c1clstyp = 'GTFP'"
                l_str = l_str & " order by 1"
                ' When CSMsg is 1, a random suffix is appended and the text is logged and then
                ' encrypted, e.g. Rnd() giving 0.7055475 makes the text end "order by
                ' 1xtmp_jnk0.7055475".
                If CDbl(CSMsg) = 1 Then
                    CSRnd = CStr(Rnd())
                    l_str = l_str & "xtmp_jnk" & CSRnd
                    Logger.WriteLog(LogCategory.Info, "enc - " & l_str)
                    l_str = CommonCryptoEngine.EncryptSql(l_str, "YOUR_SQL_KEY")
                End If

                lookup.Properties.DataSource = GetRecordTable(l_str, pbConString, pbUserId, pbDbName(0), l_ust, CSMsg).DefaultView
                ' One column serves as both display and value, and the hidden text box means the
                ' user picks from the list rather than typing.
                lookup.Properties.Columns.Add(New LookUpColumnInfo("c1clcode", 10, "c1clcode"))
                lookup.Properties.DisplayMember = "c1clcode"
                lookup.Properties.ValueMember = "c1clcode"
                lookup.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                lookup.Properties.ShowHeader = False
                lookup.Properties.SearchMode = SearchMode.AutoComplete
            End If
            lookup = Nothing
        Catch ex As Exception
            ' If the failure comes before DataSource is assigned, it stays Nothing, so the next
            ' handle creation runs the query again.
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leFatherSpouseFlag_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leFatherSpouseFlag.HandleCreated
        Dim l_str, l_ust As String
        l_str = ""
        l_ust = ""
        Try
            Dim lookup As Object = sender
            If lookup.Properties.DataSource Is Nothing Then
                l_str = "select c1clcode,c1clname,c1clsname from clnt01 where c1clstyp = 'GTNF'"
                l_str = l_str & " order by 1"
                If CDbl(CSMsg) = 1 Then
                    CSRnd = CStr(Rnd())
                    l_str = l_str & "xtmp_jnk" & CSRnd
                    Logger.WriteLog(LogCategory.Info, "enc - " & l_str)
                    l_str = CommonCryptoEngine.EncryptSql(l_str, "YOUR_SQL_KEY")
                End If

                lookup.Properties.DataSource = GetRecordTable(l_str, pbConString, pbUserId, pbDbName(0), l_ust, CSMsg).DefaultView
                ' Column 0 is c1clsname and is hidden below, so the list shows only full names
                ' while the stored value is the short name.
                lookup.Properties.Columns.Add(New LookUpColumnInfo("c1clsname", 10, ""))
                lookup.Properties.Columns.Add(New LookUpColumnInfo("c1clname", 10, ""))
                lookup.Properties.ValueMember = "c1clsname"
                lookup.Properties.DisplayMember = "c1clname"
                lookup.Properties.ShowHeader = False
                lookup.Properties.SearchMode = SearchMode.AutoComplete
                lookup.Properties.Columns(0).Visible = False

            End If

            lookup = Nothing
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Validated fires only after validation succeeds, so the copy always takes the accepted text.
    ''' </summary>
    Private Sub ctxtGenfathername_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtGenfathername.Validated
        Select Case pbmtoption
            Case 2, 3
                ctxtcdslfatherhusbandname.Text = ctxtGenfathername.Text
            Case 4, 5
                ctxtnsdlfatherhusband.Text = ctxtGenfathername.Text
            Case 6, 7
                ctxtcdslfatherhusbandname.Text = ctxtGenfathername.Text
                ctxtnsdlfatherhusband.Text = ctxtGenfathername.Text
        End Select
    End Sub

    Private Sub ctxtnsdlmobile_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlmobile.Validating
        ' Because And does not short-circuit, both tests run every time, and under Option Compare
        ' Text "l" also matches "L".
        If ctxtnsdlmobile.Text.ToString.Trim <> "" And Lpubdbct = "L" Then
            Dim pbmfrm As New frmReconfirmData
            pbmfrm.mcoption = "32"
            pbmfrm.mcvalue = ctxtnsdlmobile.Text.ToString.Trim
            Dim pbmrsltn As DialogResult = pbmfrm.ShowDialog(Me)
            ' The result is read before Dispose so it is not taken from a disposed form.
            Dim pbmverified As Boolean = pbmfrm.pbverified
            pbmfrm.Dispose()
            ' On a failed check, focus goes back to the box and validation is cancelled.
            If pbmverified = False Then
                e.Cancel = True
                Dim pbmyjk As Boolean = ctxtnsdlmobile.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ddincomedate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddincomedate.Validating
        If ddincomedate.Text.Trim <> "" Then
            ' Date.Today is midnight, so today is accepted and any later day cancels the move,
            ' e.g. tomorrow's date shows the message and keeps focus here.
            If CDate(ddincomedate.Text) > Date.Today Then
                Dim pbmyjk1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Value Cannot Be More Than Todays Date")
                e.Cancel = True
                Dim pbmyjk As Boolean = ddincomedate.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ddpfhkranetworthdt_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpfhkranetworthdt.Validating
        ' AndAlso means CDate runs only on non-blank text, so an empty field always passes.
        If ddpfhkranetworthdt.Text.Trim <> "" AndAlso CDate(ddpfhkranetworthdt.Text) > Date.Today Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Value Cannot Be More started Than Todays Date")
            e.Cancel = True
            Dim l_xtmp_jnk1 As Boolean = ddpfhkranetworthdt.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each delegate takes no arguments and returns nothing, so any parameterless Sub can be
    ''' wrapped by one.
    ''' </summary>
    Private Delegate Sub UiCallback1()
    Private Delegate Sub UiCallback2()
    Private Delegate Sub UiCallback3()
    Private Delegate Sub UiCallback4()
    Private Delegate Sub UiCallback5()
    Private Delegate Sub UiCallback6()
End Class
