' Shows sub-product master records from dtSubProductMaster in a read-only grid and fills the
' display controls through FillDisplayControls, passing the first column of the chosen row. Grid
' clicks, grid focus changes and navigator buttons all keep the navigator position, the grid focus
' and the displayed record on the same table index. While NavigationFlag is Add or Modify,
' grid-driven refreshes and the P/N keys are ignored, so the controls being edited are not
' overwritten, and F1 opens help instead. Option Compare Text makes the string comparisons here
' case-insensitive, including the Select Case on button type names and control tags.
Option Compare Text

Imports System.ComponentModel
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports TORVEDOR

Partial Public Class FrmSubProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the SQL text run by GetLeProductCode and Initialize_Screen; it must be assigned
    ''' before either of them runs.
    ''' </summary>
    Dim objclsMasterother As clsMasterother
    ''' <summary>
    ''' Shared by the grid, the navigator and the display: a table row index equals the navigator
    ''' position, and column 0 holds the key passed to FillDisplayControls.
    ''' </summary>
    Dim dtSubProductMaster As DataTable
    ''' <summary>
    ''' Holds the edit state; Add or Modify freezes navigation so the edited record stays on screen.
    ''' </summary>
    Dim NavigationFlag As String


    Private Sub GetLeProductCode()
        Dim strSQL As String
        ' The lookup query is request 6 with an empty filter; FillLookupEdit then binds
        ' leProductCode with the shared display and value members and the first caption set.
        strSQL = objclsMasterother.getSubProductMaster(LogId, 6, "", Logtype)
        FillLookupEdit(leProductCode, strSQL, LookupDisplayMember, LookupValueMember, LookupColumnCaptions(0), Nothing, Logtype)
    End Sub
    Private Sub ShowGrid()
        ' A missing or empty table leaves the grid's earlier data source in place.
        If dtSubProductMaster IsNot Nothing Then
            If dtSubProductMaster.Rows.Count > 0 Then
                grConSubProduct.DataSource = dtSubProductMaster.DefaultView
                ' The grid is only for choosing rows; edits go through the display controls.
                grVwSubProduct.OptionsBehavior.Editable = False

                FormatGrid(grVwSubProduct)
            End If
        End If
    End Sub
    Private Sub grConSubProduct_Click(sender As Object, e As EventArgs) Handles grConSubProduct.Click
        If NavigationFlag = itemENUM.Add Or NavigationFlag = itemENUM.Modify Then
            Exit Sub
        Else
            Dim selectedRowIndex As Integer
            ' Uses the data-source index rather than the visible row, so it still points at the
            ' right table row when the grid is sorted or filtered; a negative value means no data
            ' row is focused.
            selectedRowIndex = grVwSubProduct.GetFocusedDataSourceRowIndex()

            If selectedRowIndex >= 0 Then
                ' The navigator is moved to the same index so its Prev and Next continue from the
                ' clicked row.
                DNFillDisplay.Position = grVwSubProduct.GetFocusedDataSourceRowIndex()
                FillDisplayControls(dtSubProductMaster.Rows(selectedRowIndex)(0).ToString)
            End If
        End If
    End Sub
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim newCurrentRowValue As Integer
            newCurrentRowValue = DNFillDisplay.Position

            ' Each button type sets a target index: PrevItem the first row, NextItem the last,
            ' Prev one lower, Next one higher; other buttons keep the current position.
            Select Case e.Button.ButtonType.ToString()
                Case "PrevItem"
                    newCurrentRowValue = 0
                Case "NextItem"
                    newCurrentRowValue = dtSubProductMaster.Rows.Count - 1
                Case "Prev"
                    newCurrentRowValue = newCurrentRowValue - 1
                Case "Next"
                    newCurrentRowValue = newCurrentRowValue + 1
            End Select

            ' Targets outside the table are dropped, for example 5 rows at index 4 with Next gives
            ' 5, so nothing changes.
            If (newCurrentRowValue >= 0) And (newCurrentRowValue < dtSubProductMaster.Rows.Count) Then
                FillDisplayControls(dtSubProductMaster.Rows(newCurrentRowValue)(0).ToString)
                ' Moving the grid focus raises grVwSubProduct_FocusedRowChanged, which also sets
                ' the navigator to the focused row.
                grVwSubProduct.FocusedRowHandle = newCurrentRowValue
            End If
            ' The action is audited on every button press, even when the target index was out of
            ' range.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnusubproduct)
        Catch ex As Exception
            ' Errors are logged and swallowed so the form stays open.
            WriteExceptionLog(ex, Me)
        End Try
    End Sub
    Private Sub grVwSubProduct_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwSubProduct.FocusedRowChanged
        If NavigationFlag = itemENUM.Add Or NavigationFlag = itemENUM.Modify Then
            Exit Sub
        End If
        Dim currentRowValue As Integer
        ' Same index mapping as in the click handler.
        currentRowValue = grVwSubProduct.GetFocusedDataSourceRowIndex()
        If currentRowValue >= 0 Then
            DNFillDisplay.Position = currentRowValue
            FillDisplayControls(dtSubProductMaster.Rows(currentRowValue)(0).ToString)
        End If

    End Sub

    Private Sub Initialize_Screen() Handles Me.InitializeScreen
        Dim dtLoadDetail As DataTable = Nothing
        Dim strDisplaypara As String
        ' Request 7 supplies the screen setup data; this is built before Try, so a failure here
        ' leaves nothing to dispose.
        strDisplaypara = objclsMasterother.getSubProductMaster(LogId, 7, "", Logtype)
        Try
            dtLoadDetail = FillDataTable(strDisplaypara, Logtype)

            ' The loaded table is needed only while FormatControls applies it to this form, so the
            ' Finally block disposes it right after.
            FormatControls(dtLoadDetail, Me, True, Nothing, "", False, True, False)
        Finally
            If dtLoadDetail IsNot Nothing Then dtLoadDetail.Dispose()
        End Try

    End Sub
    Private Sub SizeChanged_MDI(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        With Me
            ' When maximized, the menu form's logo and motto controls are sent to the back of
            ' their z-order.
            If .WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With

            ' Minimized and Normal states change nothing.
            ElseIf .WindowState = FormWindowState.Minimized Or .WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        End With
    End Sub
    Private Sub FrmSubProductMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If NavigationFlag = itemENUM.Add Or NavigationFlag = itemENUM.Modify Then
            ' F1 during editing opens the help file in the startup folder at a fixed topic.
            If e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "51090063")
            End If
        Else
            ' Outside editing, P and N press the navigator buttons, so they pass through
            ' DNFillDisplay_ButtonClick and its range check.
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        End If

    End Sub
    Private Sub ConstControls(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ctxtSubProductcode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' sender is read late-bound as Object; under text comparison a Tag of "a" matches
                ' "A" as well.
                Select Case sender.Tag
                    Case "A"
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "154344639")
                    Case ""
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "")
                    Case ""
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "")
                    Case ""
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "")
                    Case ""
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "")
                    Case ""
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "")
                    Case ""
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "")
                    Case ""
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\AAAA_Acrobat_File\Account_Presponse.chm", HelpNavigator.TopicId, "")
                End Select
            End If
        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the main menu item that this form belongs to.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnusubproduct
        End Get
    End Property

    Private Delegate Sub InvokeDelegate1()
    Private Delegate Sub InvokeDelegate2()
    Private Delegate Sub InvokeDelegate3()
    Private Delegate Sub InvokeDelegate4()
    Private Delegate Sub InvokeDelegate5()
    Private Delegate Sub InvokeDelegate6()
    Private Delegate Sub InvokeDelegate7()
    Private Delegate Sub InvokeDelegate8()
    Private Delegate Sub InvokeDelegate9()

End Class
