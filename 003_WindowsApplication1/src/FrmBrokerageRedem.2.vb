' On load, the form checks for a connection-path setting, fixes the as-on date to today, then runs
' three lookups through getmBrokerageRedem and ClsCommonFun.GetDataTable on the first shared
' connection. The mode-1 lookup supplies a group code kept in mAutoNo, and two mode-2 lookups fill
' the delivery and job percentage pickers from the "EQ" and "DER" sets. A lookup whose message
' flag fails the check ends the load early. In the UCC code box, F2 opens a search dialog and F1
' opens help.
Option Compare Text

Imports TORVEDOR.clsCommon.clsMstMsg
Imports TORVEDOR.clsCommon.clsCommon
Imports TORVEDOR.clsCommon.clsUsrTab
Imports CCMService.Entity.clsMaster
Imports System.Math
Imports System.Data.SqlClient
Imports System.IO
Imports CCMService.Entity.FundFlow
Imports System.Configuration
Imports DevExpress.XtraEditors

Partial Public Class FrmBrokerageRedem
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds GrpCode from the first row of the mode-1 lookup run on load.
    ''' </summary>
    Dim mAutoNo As String
    Dim ClsmBrokerageRedem As TORVEDOR.clsMasterother

    Private Sub FrmBrokerageRedem_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            Dim Inipath As String = String.Empty
            ' A missing or empty value under the mStrcnFile key shows a message and closes the
            ' form.
            Inipath = ConfigurationManager.AppSettings(mStrcnFile)
            If String.IsNullOrEmpty(Inipath) Then
                Dim mylresult As DialogResult = XtraMessageBox.Show(ImgPath & " Data Connection path")
                ' Exit Sub is needed after Close so no lookup runs against an unset connection.
                Me.Close()
                Exit Sub
            End If
            Me.DtpAsonDate.DateTime = Now.Date
            ' The date is shown but locked, so every lookup works as of today.
            Me.DtpAsonDate.Enabled = False : Me.cTxtUccCode.Focus()

            Dim mConStr As String = String.Empty
            Dim DtSource As New DataTable, MsgFlg As String = String.Empty

            '*** Delivery
            mConStr = ClsmBrokerageRedem.getmBrokerageRedem(CCMMainUI.g_ClientCode, 1, CCMMainUI.g_UserId.Trim.ToUpper, "", "", "", 0, "", "", CCMMainUI.g_SqlEx)
            DtSource = ClsCommonFun.GetDataTable(mConStr, CCMMainUI.g_UserId, CCMMainUI.g_TerminalId, CCMMainUI.g_SqlCon(0), MsgFlg, CCMMainUI.g_SqlEx)
            ' The first two characters of MsgFlg are a status code and the rest is the message
            ' text. A flag shorter than two characters throws here, and the Catch below reports
            ' it.
            If MsgFlg.Substring(0, 2) <> CnstErrstart Then
                Dim mylresult As DialogResult = XtraMessageBox.Show(MsgFlg.Substring(2), Me.Text)
                Exit Sub
            End If
            ' An empty result throws on Rows(0), and the error reaches ShowError.
            mAutoNo = DtSource.Rows(0).Item("GrpCode")

            mConStr = ClsmBrokerageRedem.getmBrokerageRedem(CCMMainUI.g_ClientCode, 2, "", "EQ", "", "", 0, "", "", CCMMainUI.g_SqlEx)
            DtSource = New DataTable
            DtSource = ClsCommonFun.GetDataTable(mConStr, CCMMainUI.g_UserId, CCMMainUI.g_TerminalId, CCMMainUI.g_SqlCon(0), MsgFlg, CCMMainUI.g_SqlEx)
            If MsgFlg.Substring(0, 2) <> CnstErrstart Then
                Dim mylresult As DialogResult = XtraMessageBox.Show(MsgFlg.Substring(2), Me.Text)
                Exit Sub
            End If
            Me.lePropDelPer.Properties.DataSource = DtSource
            Me.lePropDelPer.Properties.DisplayMember = "ShowVal"
            ' Both members use ShowVal, so the picked value is the same text the user sees.
            Me.lePropDelPer.Properties.ValueMember = "ShowVal"

            ''*** Job
            mConStr = ClsmBrokerageRedem.getmBrokerageRedem(CCMMainUI.g_ClientCode, 2, "", "DER", "", "", 0, "", "", CCMMainUI.g_SqlEx)
            DtSource = New DataTable
            DtSource = ClsCommonFun.GetDataTable(mConStr, CCMMainUI.g_UserId, CCMMainUI.g_TerminalId, CCMMainUI.g_SqlCon(0), MsgFlg, CCMMainUI.g_SqlEx)
            If MsgFlg.Substring(0, 2) <> CnstErrstart Then
                Dim mylresult As DialogResult = XtraMessageBox.Show(MsgFlg.Substring(2), Me.Text)
                Exit Sub
            End If
            Me.lePropJoblPer.Properties.DataSource = DtSource
            Me.lePropJoblPer.Properties.DisplayMember = "ShowVal"
            Me.lePropJoblPer.Properties.ValueMember = "ShowVal"

        Catch ex As Exception
            CCMMainUI.ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub cTxtUccCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTxtUccCode.KeyDown
        Dim mCommonSearch As frmCommonSearch = Nothing
        Try
            If e.KeyCode = Keys.F2 Then
                mCommonSearch = New frmCommonSearch
                ' The shared search type tells the search form what to list. It is cleared after
                ' the dialog closes so later searches do not inherit it.
                CCMMainUI.g_SearchType = CnstCommmonSearchAutoCodeCode2
                Dim mylresult As DialogResult = mCommonSearch.ShowDialog(Me)
                CCMMainUI.g_SearchType = ""
                If mCommonSearch.pcSearchRetString <> "" Then
                    Dim searchText() As String
                    searchText = Split(mCommonSearch.pcSearchRetString, CnstSearchSplit1stSep)
                    ' The returned string is split on CnstSearchSplit1stSep, and the seventh field
                    ' becomes the code. A shorter result throws and is reported by the Catch.
                    Me.cTxtUccCode.Text = searchText(6).ToString
                End If

            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath + CnstHelpFile, HelpNavigator.TopicId, CnstCdhp)
            End If
        Catch ex As Exception
            CCMMainUI.ShowError(ex, Nothing)
        Finally
            ' The dialog is disposed even when showing or reading it fails.
            If mCommonSearch IsNot Nothing Then mCommonSearch.Dispose()
        End Try
    End Sub
End Class
