' Runs a maintenance form for team leader agent codes. The constructor shows a loading wait form,
' and Load closes it once setup finishes or fails. Load fills the shared code table through
' FillDNFillDisplay and displays the first row. It then locks editing, leaving every toolbar item
' enabled except Save. The form can close only when IsExiting is set, and Escape asks for a
' refresh.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the form's menu bar in Load from the caption list.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    Private moLdconn As New LDconnection
    ''' <summary>
    ''' Holds the agent code list. FillDNFillDisplay fills it, and Load reads it to choose the first
    ''' record.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WaitForm.Instance("Loading...", Me) = True

    End Sub

    Private Sub frmidbiteamleaderagentmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Blocks every close, including the window's close box, until IsExiting is true.
        If IsExiting = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmidbiteamleaderagentmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Sets mCucat to "R" before raising frmRefresh, so the flag is already in place when
            ' handlers run.
            mCucat = "R" : RaiseEvent frmRefresh()
        End If
    End Sub

#Region " Form Level Event Declaration "

    Private Sub frmidbiteamleaderagentmast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lnErrLine As Integer
        Try
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)

            ' Space closes each lookup's drop-down list and accepts the choice.
            leRegionCode.Properties.CloseUpKey = New DevExpress.Utils. _
                 KeyShortcut(Keys.Space)
            leCityCode.Properties.CloseUpKey = New DevExpress.Utils. _
                 KeyShortcut(Keys.Space)
            leBranchCode.Properties.CloseUpKey = New DevExpress.Utils. _
                 KeyShortcut(Keys.Space)
            leAgentCode.Properties.CloseUpKey = New DevExpress.Utils. _
                 KeyShortcut(Keys.Space)
            leCityMast.Properties.CloseUpKey = New DevExpress.Utils. _
                KeyShortcut(Keys.Space)
            leStateMast.Properties.CloseUpKey = New DevExpress.Utils. _
               KeyShortcut(Keys.Space)


            Me.Top = 0
            Me.Left = 0

            ' Each entry is a caption, then "$", then a number; the "&" marks the access key
            ' letter.
            Dim FuncName As ArrayList = New ArrayList
            With FuncName
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Exce&l$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, FuncName)

            ' Must run before the row check below, because that check reads the table this call
            ' fills.
            FillDNFillDisplay()
            FillComboBox()

            If moDataTable.Rows.Count > 0 Then
                ' The query sorts by code, so this shows the lowest code. With no rows, nothing is
                ' displayed.
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If

            moLdcommFunc.LD_EnableChange(Me, False)
            For Each menuItem In brMainMenu.Items
                ' Option Compare Text makes this match case-insensitive, so "save" or "SAVE" also
                ' disables the item.
                If menuItem.name = "Save" Then
                    menuItem.enabled = False
                Else
                    menuItem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " + ex.Message + vbCrLf + "Method : " + Reflection.MethodInfo.GetCurrentMethod.Name + vbCrLf + "Line No : " & lnErrLine, "ZENSATRO Error")
        End Try
    End Sub

#End Region

#Region " Form Level Procedure Declaration "

    Private Sub FillDNFillDisplay()
        Dim lnErrLine As Integer
        Try
            Dim lsMsg, lsSQL As String
            lsMsg = "" : lsSQL = ""

            lsSQL = lsSQL + " Select tblidbiteamleaderagent.cTeamleaderagentcode As cTeamleaderagentcode "
            ' Sorting by code sets which record Load shows first.
            lsSQL = lsSQL + " From tblidbiteamleaderagent tblidbiteamleaderagent Order by tblidbiteamleaderagent.cTeamleaderagentcode "
            moDataTable = GetDataTable(lsSQL)
            If lsMsg.Trim.Length >= 2 AndAlso lsMsg.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show((lsMsg.Substring(2)).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty result leaves the grid bound to whatever data source it had before.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " + ex.Message + vbCrLf + "Method : " + Reflection.MethodInfo.GetCurrentMethod.Name + vbCrLf + "Line No : " & lnErrLine, "ZENSATRO Error")
        End Try
    End Sub

#End Region

End Class
