' Runs a brokerage scheme master form. On load it builds the toolbar, reads the scheme rows to
' note the first Zone_Code, fills the display and locks editing. Escape, after a Yes answer, runs
' M_Cancelvoid, which clears and relocks the form, refills it and returns the navigator to the
' record it was on. ValidateDuplicates checks inactive scheme rows in a grid against rows sharing
' their service, company and zone codes. Option Compare Text makes the string comparisons of those
' codes and of the "Y" flag ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR.clsMasterother
Imports DevExpress.CodeParser
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports System.Security.Cryptography

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the toolbar in the Load handler from the list of button captions.
    ''' </summary>
    Dim FG_FOrmTool As LDToolBar
    Private cf As LDcommonFunctions
    Private acMainCode As String
    Private acselectCode As String
    Private acTag As String
    Private rscEdit As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private rscBkrate As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private rscActivity As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private rscSerType As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Holds the navigator position while M_FillText refills the display in M_Cancelvoid.
    ''' </summary>
    Dim Curpos As Integer
    Dim mf As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Scans each row whose formatted Scheme_Active is not "Y" and looks for other rows with equal
    ''' Service_Code, Company_Code and Zone_Code. For example, row 0 is inactive S1/C1/5 and row 1
    ''' is active S1/C1/5: row 0 finds row 1 active, so the result stays True. If row 1 were
    ''' inactive instead, the result would be False and S1 and C1 would be reported.
    ''' </summary>
    Private Function ValidateDuplicates(ByRef gv1 As GridView) As Boolean
        Try
            Dim lvActivity As String = ""
            Dim lvOwnbroker As String = ""
            Dim lvFailActivity As String = ""
            Dim lvFailOwnbroker As String = ""
            Dim lvExbroker As Integer = 0
            ' Declared once for the whole method, so an active match counted for an earlier row
            ' also stops the last-row failure branch for later rows.
            Dim dupcntr As Integer = 0
            ValidateDuplicates = True
            For i As Integer = 0 To GetGridRowCount(gv1) - 1
                If Format(gv1.GetRowCellValue(i, "Scheme_Active"), "Y/N") <> "Y" Then
                    lvActivity = gv1.GetRowCellValue(i, "Service_Code")
                    lvOwnbroker = gv1.GetRowCellValue(i, "Company_Code")
                    ' Zone_Code is held as an Integer, so a value that cannot convert raises an
                    ' exception, and the Catch turns that into a False result.
                    lvExbroker = gv1.GetRowCellValue(i, "Zone_Code")
                    For ichk As Integer = 0 To gv1.RowCount - 1
                        If ichk <> i Then
                            If gv1.GetRowCellValue(ichk, "Service_Code") = lvActivity And
                                gv1.GetRowCellValue(ichk, "Company_Code") = lvOwnbroker And
                                gv1.GetRowCellValue(ichk, "Zone_Code") = lvExbroker Then
                                ' An active match settles this row and ends its inner scan. An
                                ' inactive match sets False, but the scan goes on, so a later
                                ' active match can set True again.
                                If gv1.GetRowCellValue(ichk, "Scheme_Active") = "Y" Then
                                    ValidateDuplicates = True
                                    dupcntr = dupcntr + 1
                                    Exit For
                                Else
                                    ValidateDuplicates = False
                                    lvFailActivity = lvActivity
                                    lvFailOwnbroker = lvOwnbroker

                                End If
                            ElseIf ichk = gv1.RowCount - 1 And dupcntr = 0 Then
                                ' Reached when the last row's codes differ from this row's and no
                                ' active match has been counted yet.
                                ValidateDuplicates = False
                                lvFailActivity = lvActivity
                                lvFailOwnbroker = lvOwnbroker
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next

            ' The message appears whenever the result is False.
            If ValidateDuplicates = False Then
                ' The codes named are those of the last row that set the result to False.
                DevExpress.XtraEditors.XtraMessageBox.Show("Already mapped Service Code " + lvFailActivity + " For Owning Entity " + lvFailOwnbroker + " In Grid " + gv1.Name, "Validation")
            End If

        Catch ex As Exception
            ' An exception is shown here, and the function returns False.
            ValidateDuplicates = False
            ShowExceptionMessage(ex, Nothing)
        End Try
    End Function


    ''' <summary>
    ''' Discards pending edits by clearing all controls and acMainCode, then locks editing and
    ''' leaves Save disabled until another toolbar action enables it.
    ''' </summary>
    Private Sub M_Cancelvoid()
        Try
            acMainCode = ""
            cf.LD_ClearControls(Me)
            cf.LD_EnableChange(Me, False)
            For Each Ctrl In brMainMenu.Items
                If Ctrl.Tag = "Save" Then
                    Ctrl.Enabled = False
                Else
                    Ctrl.Enabled = True
                End If
            Next
            ' Saved before the refill and restored after it, so the user stays on the same record
            ' instead of wherever M_FillText leaves the navigator.
            Curpos = DNFillDisplay.Position
            M_FillText()
            DNFillDisplay.Position = Curpos
            M_EnableDisablegrd(acTag)

            DNFillDisplay.Enabled = True

        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmBrokschemeMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The close button is disabled, so the form is left through the toolbar rather than the
        ' window frame.
        cf.LD_DisableCloseButton(Me.Handle)
        Dim typename As String = ""
        Me.Top = 0
        Me.Left = 0
        Try
            ' Lets Form_KeyDown see Escape before the focused control handles it.
            Me.KeyPreview = True
            Me.brMainMenu.Images = Me.imgBrokSchemeMaster
            Dim AI_List As New ArrayList
            Dim strFinancialyr As String = ""
            With AI_List
                .Add("New")
                .Add("Save")
                .Add("Delete")
                .Add("Exit")
                .Add("QueryAll")
            End With
            FG_FOrmTool.LD_ToolBar(Me, brMainMenu, Bar3, AI_List)
            cf.LD_EnableChange(Me, False)
            Dim strSQLQuery As String
            Dim g_dsMaindataset As DataTable
            strSQLQuery = ""
            g_dsMaindataset = New DataTable("Excontr")
            typename = ""
            ' Fetches the scheme rows only to remember the first row's Zone_Code in acselectCode.
            ' When no rows come back, acselectCode keeps its earlier value.
            strSQLQuery = mf.getBrokerageschemeMaster(g_clientlevel, 1, "", "", "", "", g_con)
            g_dsMaindataset = cf.LD_GetData(strSQLQuery, g_lblConnection, Me.Name, AI_List.Item(0), typename, g_con)
            If g_dsMaindataset.Rows.Count > 0 Then
                acselectCode = g_dsMaindataset.Rows(0)("Zone_Code")

            End If
            M_FillText()
            For Each Ctrl In brMainMenu.Items
                If Ctrl.Tag = "Save" Then
                    Ctrl.Enabled = False
                Else
                    Ctrl.Enabled = True
                End If
                Ctrl.ToolTipText = Ctrl.Tag
            Next
            ' An empty NullText makes the lookups show blank cells instead of placeholder text
            ' when a row has no value.
            rscEdit.NullText = ""
            rscBkrate.NullText = ""
            rscActivity.NullText = ""
            rscSerType.NullText = ""
            M_EnableDisablegrd(acValue:="")
            M_Enable(CommEnable:=False)
            WaitForm.Instance("FL") = False
            DisableControls()
        Catch ex As Exception
            ShowExceptionMessage(ex, Me)
        End Try
    End Sub
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim strFinancialyr As String = ""
        Dim dmFilldataset As New DataTable()
        Dim strCaption As String = ""
        Try
            Dim pressedKey As Object = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then
                Dim lvResult As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do U Want To Exit", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If lvResult = MsgBoxResult.Yes Then
                    ' A Yes answer resets the form through M_Cancelvoid and does not close it.
                    M_Cancelvoid()
                ElseIf lvResult = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ShowExceptionMessage(ex, Nothing)
        End Try

    End Sub


End Class
