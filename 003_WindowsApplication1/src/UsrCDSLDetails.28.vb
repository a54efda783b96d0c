' Sets up a group of status lookup editors and a group of reason-code text boxes on the CDSL
' details control, with each event handler shared by all controls in its Handles list. The lookups
' get their rows from mypubvar.LoginSqlCommand when their handles are created, and their code and
' description columns are fixed then. The reason-code boxes open a search dialog on F2 and check
' their entry through the client master form when validated. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.Common
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.AxHost
Imports TORVEDOR.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs once for each listed lookup as its window handle is created, so its data source and
    ''' columns are in place before it is shown.
    ''' </summary>
    Private Sub lecdsl2nmstatus_HandleCreated(sender As Object, e As EventArgs) Handles lecdsl2ndnmguarstatus.HandleCreated, lecdsl3rdnmstatus.HandleCreated, lecdsl3rdnmguarstatus.HandleCreated, lecdslnomstatus.HandleCreated, lecdslguarstatus.HandleCreated, lecdslnmguarstatus.HandleCreated, lecdsl2nmstatus.HandleCreated
        Dim lcNewData As String = ""
        Dim lcAccounts As String = ""
        Try
            lcNewData = ""
            lcNewData = lcNewData & ""
            lcNewData = lcNewData & ""
            lcNewData = lcNewData & ""

            ' When pcCallTypeVPN is 1, a new Rnd value is stored in pcRandomValue and appended to
            ' the query text, which is then logged and encrypted before LoginSqlCommand receives
            ' it together with the call type.
            If mypubvar.pcCallTypeVPN = 1 Then
                mypubvar.pcRandomValue = CStr(Rnd())
                lcNewData = lcNewData & "" & mypubvar.pcRandomValue
                Logger.WriteLog(LogCategory.Information, "DBAccess.InsertNewData " & lcNewData)
                lcNewData = CommonCryptoEngine.EncryptSql(lcNewData, "ENCRYPTION_KEY_PLACEHOLDER")
            End If

            ' sender is typed as Object, so every Properties access below is late-bound.
            With sender
                .Properties.DataSource = mypubvar.LoginSqlCommand(lcNewData, mypubvar.pcCallTypeVPN)
                .Properties.PopupSizeable = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Columns are added only when none exist, so a re-created handle does not add them
                ' a second time.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("COD_CDSL_${type}_STAT", 20, "Status Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("NAM_CDSL_${type}_STAT", 100, "Status Description"))
                End If

                .Properties.DisplayMember = "NAM_CDSL_${type}_STAT"
                .Properties.ValueMember = "COD_CDSL_${type}_STAT"
                ' The code column stays the ValueMember but is hidden, so the popup lists only
                ' descriptions.
                .Properties.Columns("COD_CDSL_${type}_STAT").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            End With

        Catch ex As Exception
            mypubvar.ShowException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslReasoncode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslReasoncode.KeyDown, ctxtcdslthReasoncode.KeyDown, ctxtcdsl3rdnomReasoncode.KeyDown, ctxtcdslshReasoncode.KeyDown, ctxtcdslnomReasoncode.KeyDown, ctxtcdslnmguarReasoncode.KeyDown, ctxtcdsl3rdnmguarReasoncode.KeyDown, ctxtcdslguarReasoncode.KeyDown, ctxtcdsl2ndnomReasoncode.KeyDown, ctxtcdsl2ndnmguarReasoncode.KeyDown
        Dim dlgCommonSearch As frmCommonSearch = Nothing
        Try
            ' No search is offered until the client master form has a client serial number.
            If mypubvar.pfrmClientMaster.ClientSrNo = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' RetVal holds "ReasonCode" only while the modal dialog is open and is cleared as
                ' soon as it returns.
                mypubvar.RetVal = "ReasonCode"
                dlgCommonSearch = New frmCommonSearch
                Dim dlgResult As DialogResult = dlgCommonSearch.ShowDialog(Me)
                mypubvar.RetVal = ""

                If dlgCommonSearch.pcSearchRetString <> "" Then
                    ' The search result is pipe-delimited and only its first field goes into the
                    ' box, so "R01|Text" gives "R01".
                    Dim lcArrData() As String = Split(dlgCommonSearch.pcSearchRetString, "|", , CompareMethod.Text)
                    sender.Text = lcArrData(0).ToString()
                End If
            End If
        Catch ex As Exception
            mypubvar.ShowException(ex, Nothing)
        Finally
            ' The dialog is disposed here even if ShowDialog or the split throws.
            If dlgCommonSearch IsNot Nothing Then
                dlgCommonSearch.Dispose()
            End If
        End Try
    End Sub


    Private Sub ctxtcdslReasoncode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslReasoncode.Validating, ctxtcdslthReasoncode.Validating, ctxtcdsl3rdnomReasoncode.Validating, ctxtcdslshReasoncode.Validating, ctxtcdslnomReasoncode.Validating, ctxtcdslnmguarReasoncode.Validating, ctxtcdsl3rdnmguarReasoncode.Validating, ctxtcdslguarReasoncode.Validating, ctxtcdsl2ndnomReasoncode.Validating, ctxtcdsl2ndnmguarReasoncode.Validating
        Try
            ' A blank entry skips validation, so the field may be left empty.
            If sender.Text.ToString().Trim() = "" Then
                Exit Sub
            End If
            ' A False result from ValidateEntry cancels the event, which keeps focus in the box
            ' until the entry passes.
            If mypubvar.pfrmClientMaster.ValidateEntry("", sender.Text, "", "", "") = False Then
                e.Cancel = True
            End If


        Catch ex As Exception
            mypubvar.ShowException(ex, Nothing)
        End Try
    End Sub


End Class
