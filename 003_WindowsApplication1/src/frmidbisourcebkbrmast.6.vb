' Edits and browses sub-broker address records on a DevExpress form. The LoadData handler queries
' each record with its creator and modifier names and hands the table to FrmObj.FS_LOADFORM to
' fill the controls. Leave handlers stop blank city, bank or pincode entries while mGaction is "U"
' or "I". Unless mBupd is True, which turns those checks off. Key handlers give P/N record
' navigation and F1 help topics for each field. Option Compare Text makes every string comparison
' here case-insensitive, including the "U"/"I" tests and the Select Case on control names.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication


Partial Public Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode code tested against "U" and "I". In those modes the blank-field checks run and the
    ''' P/N/F1 form shortcuts are off.
    ''' </summary>
    Private mGaction As String
    ''' <summary>
    ''' When True, every Leave validation below exits at once, so fields can lose focus without an
    ''' error box.
    ''' </summary>
    Dim mBupd As Boolean
    Private Delegate Sub InvokeDelegate()
    Private Delegate Sub InvokeDelegate2()
    Private Delegate Sub InvokeDelegate3()
    Private Delegate Sub InvokeDelegate4()
    Private Delegate Sub InvokeDelegate5()
    Private Delegate Sub InvokeDelegate6()
    Private Delegate Sub InvokeDelegate7()
    Private Delegate Sub InvokeDelegate8()
    Private Delegate Sub InvokeDelegate9()

    ''' <summary>
    ''' Warns and sends focus back to the city lookup when it is left blank during "U"/"I". The user
    ''' stays in the field until it has a value.
    ''' </summary>
    Private Sub leCityCode_Leave(sender As Object, e As EventArgs) Handles leCityCode.Leave
        If mBupd = True Then Exit Sub
        If leCityCode.Text.Trim = "" And (mGaction = "U" Or mGaction = "I") Then
            Dim result As DialogResult = XtraMessageBox.Show("City Should Not Blank !!", "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leCityCode.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the city check, applied to the bank lookup.
    ''' </summary>
    Private Sub leBankCode_Leave(sender As Object, e As EventArgs) Handles leBankCode.Leave
        If mBupd = True Then Exit Sub
        If leBankCode.Text.Trim = "" And (mGaction = "U" Or mGaction = "I") Then
            Dim result As DialogResult = XtraMessageBox.Show("Bank Should Not Blank !!", "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leBankCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Blankness is judged by CLSCOMN.ChechNullEmptyBlank rather than a Trim comparison. The error
    ''' box and refocus happen only in "U"/"I" mode.
    ''' </summary>
    Private Sub ctxtPincode_Leave(sender As Object, e As EventArgs) Handles ctxtPincode.Leave
        If mBupd = True Then Exit Sub
        If (mGaction = "U" Or mGaction = "I") Then
            If CLSCOMN.ChechNullEmptyBlank(ctxtPincode.Text) = True Then
                XtraMessageBox.Show("PinCode Should Not Blank !!", "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPincode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads every sub-broker address row; the query has no WHERE clause. Any exception goes to
    ''' CLSCOMN.CatchProcError rather than escaping the event.
    ''' </summary>
    Private Sub frmidbisourcebkbrmast_LoadData() Handles Me.LoadData
        Try
            Dim TableQuery As String = ""
            Dim ErrMsg As String = ""
            Dim Dt As New DataTable
            TableQuery = ""
            TableQuery = TableQuery & " select subrokercode,subrokername,address1,address2,address3,country,phone,fax,city,region,bank,"
            ' nvl turns a null pincode into an empty string, so the bound control gets text
            ' instead of DBNull.
            TableQuery = TableQuery & " nvl(pincode,'') as pincode,nvl(contactperson,'') ,"
            ' The two left joins to GLOUSER resolve the enterby and modifyby user codes into
            ' names. A row whose code has no user still appears, with a null name.
            TableQuery = TableQuery & " gu.username as enterby,"
            ' Dates come back as dd/MM/yyyy text, so the form shows them already formatted.
            TableQuery = TableQuery & " gu2.username as modifyby, to_char(entedt,'dd/MM/yyyy') as entedt,to_char(modiydt,'dd/MM/yyyy') as modiydt "
            TableQuery = TableQuery & " from subrokeraddress"
            TableQuery = TableQuery & " Left Join GLOUSER gu On gu.usrcd = enterby"
            TableQuery = TableQuery & " Left Join GLOUSER gu2 On gu2.usrcd = modifyby"
            TableQuery = TableQuery & ""
            ' In this branch the query is logged, passed through CommonCryptoEngine.EncryptSql,
            ' and logged again before it is sent.
            If CLSCOMN.mSqlEncrypt = "" Then
                CLSCOMN.mRandomKey = CStr(Rnd())
                TableQuery = TableQuery & "" & CLSCOMN.mRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & TableQuery)
                TableQuery = CommonCryptoEngine.EncryptSql(TableQuery, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "" & TableQuery)
            End If
            Dt = CommonFuction.GF_LOADDT(TableQuery, CLSCOMN.mServerAddress, CLSCOMN.mBaseAddress, CLSCOMN.mDBNames(0), ErrMsg, CLSCOMN.mSqlEncrypt)
            ' A Nothing result leaves the form as it was. No error is shown here; any message from
            ' GF_LOADDT stays in ErrMsg.
            If Not (Dt Is Nothing) Then
                FrmObj.FS_LOADFORM(Dt, Me, True, Nothing, Nothing, False, True, False)
            End If
        Catch ex As Exception
            CLSCOMN.CatchProcError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When the form is maximized, pushes frmmenu's logo picture, logo panel and motto label behind
    ''' their sibling controls.
    ''' </summary>
    Private Sub frmMenu_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Maximized Then
            With frmmenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then
            With frmmenu
            End With
        End If
    End Sub

    Private Sub frmidbisourcebkbrmast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The P and N shortcuts move the DNFillDisplay navigator back or forward. Both they and F1
        ' work only while not in "U" or "I" mode, so typing P or N in edit mode never changes the
        ' record.
        If mGaction <> "U" And mGaction <> "I" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050763")
            End If
        End If
    End Sub
    ''' <summary>
    ''' One handler serves every listed field. On F1 it picks a help topic by the sender's Name,
    ''' using a late-bound lookup.
    ''' </summary>
    Private Sub ctxtUserEnable_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtFaxNumber.KeyDown, ctxtPhonenumber.KeyDown, _
    ctxtPincode.KeyDown, ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, ctxtSbkbrname.KeyDown, _
    ctxtSbkbrCode.KeyDown, ctxtCityName.KeyDown, leCityCode.KeyDown, ctxtRegionName.KeyDown, leRegionCode.KeyDown, ctxtBankName.KeyDown, _
    leBankCode.KeyDown, ctxtContactPerson.KeyDown, leStateMast.KeyDown, leCityMast.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Controls without a Case, such as leStateMast and leCityMast, show no help. The
                ' three address lines share one topic.
                Select Case sender.name

                    Case "ctxtSbkbrCode"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050781")
                    Case "ctxtSbkbrname"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050790")
                    Case "ctxtCountry"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050826")
                    Case "ctxtPhonenumber"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050835")
                    Case "ctxtFaxNumber"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050844")
                    Case "ctxtAddress1", "ctxtAddress2", "ctxtAddress3"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050799")
                    Case "ctxtCityName"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050853")
                    Case "ctxtRegionName"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050862")
                    Case "ctxtBankName"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050871")
                    Case "ctxtPincode"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050880")
                    Case "ctxtContactPerson"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5050889")
                    Case "leRegionCode"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "5103548")
                    Case "leBankCode"
                        Help.ShowHelp(Me, Application.StartupPath & "/SYBETEC.chm", HelpNavigator.TopicId, "4801011")

                End Select
            End If
        Catch ex As Exception
            ' Help errors are reported through the shared error routine, so a failed help call
            ' does not end the key event with an exception.
            CLSCOMN.CatchProcError(ex, Me)
        End Try
    End Sub
End Class
