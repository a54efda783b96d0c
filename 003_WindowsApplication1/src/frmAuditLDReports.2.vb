' Shows an audit grid in which paired value columns are compared and rows whose pairs differ get a
' yellow row indicator. It also checks the date range inputs and builds a right-click layout menu.
' Closing goes through a gate: FormClosing cancels every close until mbExitFlag is set, and only
' the ProgressPerform_ProgressStopped handler sets it, after the user confirms. Row highlighting
' reads maintabledtnew through setrowindicator, and pcRptAudittrail decides which caption pair is
' compared. Option Compare Text makes = and <> string comparisons, including the late-bound cell
' comparison, ignore case.
Option Compare Text

Imports ActionKeyLogger
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports LD2.LD
Imports TORVEDOR.TORVEDOR

Partial Class frmAuditLDReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Stays False until the user confirms exit, so FormClosing cancels every close attempt before
    ''' that point.
    ''' </summary>
    Private mbExitFlag As Boolean
    ''' <summary>
    ''' Report type; cRptAuditTrl switches row comparison from Ld/Ccm caption pairs to Ld against
    ''' whatever column follows.
    ''' </summary>
    Friend pcRptAudittrail As modReports.ReportType
#Region "Declarations"

    ''' <summary>
    ''' Table that setrowindicator indexes by data source row index, so its rows must line up with
    ''' the grid's data source.
    ''' </summary>
    Friend maintabledtnew As System.Data.DataTable
#End Region

    Friend ReadOnly Property IsInLoadProcess() As Boolean
        Get
            Return IsInitializing()
        End Get
    End Property

    Private Event ProgressPerformed As ProgressPerformedEventHandler
    Private Event ProgressPerform_ProgressStopped As ProgressPerform_ProgressStoppedEventHandler
    Private Event ProgressPerform_ProgressStarted As ProgressPerform_ProgressStartedEventHandler

    Private Sub frmAuditLDReports_FormClosing(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' Any close request, whether from the close box, the parent or code, is refused until
            ' the flag is set; subShowTabInstructions runs in both cases.
            If mbExitFlag = False Then
                e.Cancel = True
            End If
            subShowTabInstructions()
        Catch ex As Exception
            gRaiseError(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditLDReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call subInitFormSetting()
    End Sub

    Private Sub frmAuditLDReports_ProgressStopped() Handles Me.ProgressPerform_ProgressStopped
        ' Answering No leaves the flag False and the form open.
        If XtraMessageBox.Show(gcSure, gcConfirm & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mbExitFlag = True
            ' Turns the parent menu items back on as the form is leaving.
            frmParentClient.mnucompparameter.Enabled = True
            frmParentClient.mnCompany.Enabled = True
            frmParentClient.mnumandatory.Enabled = True
            frmParentClient.mnuResetDisplay.Enabled = True
            frmParentClient.RptClientMasterAudittrail.Enabled = True
            frmParentClient.mnuldclbrokreport.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmParentClient.mnuldclbrokreport)
            ' Close re-enters FormClosing, and the flag set above now lets it through.
            Me.Close()
        End If
    End Sub

    Private Sub dteDateFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dteDateFrom.Validating
        e.Cancel = False
        Dim msg1 As Windows.Forms.DialogResult

        ' Whitespace-only text counts as empty, and cancelling keeps focus in the field.
        If dteDateFrom.Text.Trim = "" Then
            msg1 = XtraMessageBox.Show(gcDateMandatory, gcCaption, MessageBoxButtons.OK)

            e.Cancel = True
        End If
    End Sub

    Private Sub dteDateFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateTo.Validated, dteDateFrom.Validated
        ' Shared by both date edits; empty or default-value text skips the check, and only real
        ' input is tested for a valid day, month and year.
        If sender.Text = "" Or sender.Text = cDate_DefaultValue Or TryCast(sender, DateEdit).Text = gcDTE_DEFAULTVALUE Then
        Else
            If Not gblnValidDayMonthYear(gcDateFormat, sender.Text, sender.Text, "") Then
                ' Validated cannot cancel, so returning focus is the only way to hold the user in
                ' the field.
                sender.Focus() 'Keep the focus
            End If
        End If
    End Sub

    Private Sub dteDateTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dteDateTo.Validating
        e.Cancel = False

        If dteDateTo.Text.Trim = "" Then
            XtraMessageBox.Show(gcDateMandatory, gcCaption, MessageBoxButtons.OK)

            e.Cancel = True
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            ' Exit goes through the event so the same confirmation applies to it.
            RaiseEvent ProgressPerform_ProgressStopped()
        Catch ex As Exception
            gRaiseError(ex, Me)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Logs the refresh action before the grid is reloaded.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmParentClient.mnuldclbrokreport)
        Call subPopulateGrid()
    End Sub

    Private Sub frmAuditLDReports_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try

            If Me.IsInitializing Then Exit Sub

        Catch ex As Exception
            gRaiseError(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditLDReports_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Select Case Me.WindowState
            ' Maximizing the child sends the parent's logo controls to the back.
            Case FormWindowState.Maximized
                'Move the Logo control to the back
                frmParentClient.PicApexLogo.SendToBack()
                frmParentClient.PnlCntrApexlogo.SendToBack()
                frmParentClient.lblapexMoto.SendToBack()

            Case FormWindowState.Minimized, FormWindowState.Normal

        End Select
    End Sub
    Private Sub grvwAuditBankDetails_CustomDrawRowIndicator(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles grvwAuditBankDetails.CustomDrawRowIndicator

        ' Highlight the row when the LD and CCM fields have different values
        If e.Info.IsRowIndicator AndAlso e.RowHandle > -1 Then
            Dim Compare As Boolean

            ' Passing "" as the second caption means Contains always matches, so each Ld column is
            ' compared with whatever column follows it.
            If pcRptAudittrail.Equals(modReports.ReportType.cRptAuditTrl) Then
                ' GetDataSourceRowIndex maps the visual handle to the table row, which keeps the
                ' highlight correct after sorting or filtering.
                Compare = setrowindicator(grvwAuditBankDetails.GetDataSourceRowIndex(e.RowHandle), "Ld", "")
            Else
                Compare = setrowindicator(grvwAuditBankDetails.GetDataSourceRowIndex(e.RowHandle))
            End If

            If Compare Then
                ' Marking the event handled suppresses default painting, so only the custom fill
                ' and border show.
                e.Handled = True

                Dim blueBrush As SolidBrush = New SolidBrush(Color.Yellow)

                e.Info.ImageIndex = 6

                e.Graphics.FillRectangle(blueBrush, e.Bounds)

                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1))

                Dim size As Size = e.Info.ImageCollection.ImageSize(e.Info.ImageCollection)
                Dim bounds = e.Bounds
                ' Centers the image: with bounds X=0, width 40 and a 16-pixel image, it is drawn
                ' at X=12.
                e.Info.ImageCollection.Draw(e.Cache, e.Info.ImageCollection, e.Info.ImageIndex, New Rectangle(bounds.X + (bounds.Width - size.Width) / 2, bounds.Y + (bounds.Height - size.Height) / 2, size.Width,
       size.Height))

                blueBrush.Dispose()

            End If
        End If
    End Sub
    ''' <summary>
    ''' rownum is used directly as an index into maintabledtnew.Rows, so callers pass the data
    ''' source row index rather than a grid row handle.
    ''' </summary>
    Public Function setrowindicator(ByVal rownum As Integer, Optional ByVal pcField1Replace As String = "Ld", Optional ByVal pcField2Replace As String = "Ccm") As Boolean

        'This function compares, on a particular row, each column whose caption contains pcField1Replace with the next column whose caption contains pcField2Replace. If any such pair differs the function returns True else False



        setrowindicator = False
        Dim grvwAuditBankDetails As System.Data.DataTable
        grvwAuditBankDetails = New DataTable
        ' The local name now refers to maintabledtnew itself, so all reads below come from the
        ' form's table.
        grvwAuditBankDetails = maintabledtnew


        ' The loop stops at Count-2 so cols+1 stays in range; with fewer than two columns it never
        ' runs and the result stays False.
        Dim tblcs As Integer = grvwAuditBankDetails.Columns.Count - 2
        For cols As Integer = 0 To tblcs
            ' A pair is only a column matching the first caption immediately followed by one
            ' matching the second, e.g. "Ld Balance" then "Ccm Balance".
            If grvwAuditBankDetails.Columns(cols).Caption.Contains(pcField1Replace) And grvwAuditBankDetails.Columns(cols + 1).Caption.Contains(pcField2Replace) Then
                ' A pair where either cell is DBNull is skipped and never counts as a difference.
                If Not IsDBNull(grvwAuditBankDetails.Rows(rownum)(cols)) And Not IsDBNull(grvwAuditBankDetails.Rows(rownum)(cols + 1)) Then
                    ' Stops at the first difference: Ld Balance 100 against Ccm Balance 120
                    ' returns True right away.
                    If grvwAuditBankDetails.Rows(rownum)(cols) <> grvwAuditBankDetails.Rows(rownum)(cols + 1) Then
                        setrowindicator = True
                        Exit Function
                    End If
                End If

            End If

        Next
        grvwAuditBankDetails.Dispose()
    End Function

#Region "Shortcut Menu"
    Private Sub grvwAuditBankDetails_PopupMenuShowing(ByVal sender As Object, _
        ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwAuditBankDetails.PopupMenuShowing

        Dim lcXmlFileName As String = ""

        ' Building the layout file name from the form caption gives forms with different captions
        ' separate files.
        lcXmlFileName = CStr(Text & "_" & "ImpFileFormat")

        Try

            ' Row menus only; the menu receives the from-date and the clicked row's first-column
            ' value as client code.
            If grvwAuditBankDetails.Columns.Count > 0 Then
                Select Case True
                    Case e.MenuType = GridMenuType.Row

                        moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                        moShortCutMenu.pdReportDateProperty = dteDateFrom.DateTime
                        moShortCutMenu.pcClientCodeProperty = CStr(grvwAuditBankDetails.GetRowCellValue(e.HitInfo.RowHandle, (grvwAuditBankDetails.Columns(0).FieldName)))

                    Case Else
                End Select
            End If

            ' Before the layout menu is built, the full grid layout is saved to cMasterUGFilePath
            ' plus that name, and the same name is passed to the menu.
            If e.HitInfo.HitTest = GridHitTest.RowIndicator Or e.HitInfo.HitTest = GridHitTest.RowCell Then

                grvwAuditBankDetails.SaveLayoutToXml(cMasterUGFilePath & lcXmlFileName, OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = CStr(clsShortCutMenu.ReportsList.AuditTrail)
                moShortCutMenu.pcXmlFileName = lcXmlFileName

                ' The grid's menu is replaced by the one the shortcut helper builds from the grid
                ' and the existing menu.
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(grvwAuditBankDetails, e.Menu)
            End If

        Catch ex As Exception
            gRaiseError(ex, Me)
        End Try
    End Sub

#End Region
End Class
