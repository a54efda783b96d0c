' Lets a form close, reset for bulk editing, or load a record chosen in a browse dialog, each
' through a Handles clause. The shared lvalid flag decides whether closing is allowed. objToolbar,
' objclsCommonFunctions and objclsMasterother must be assigned before these handlers run.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.Math
Imports DevExpress.XtraBars
Imports CCMService.ServiceHelper.LSConnection
Imports CCMService.Entity

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "private class variables"
    ''' <summary>
    ''' Used with brMainMenu to set which toolbar buttons are enabled.
    ''' </summary>
    Dim objToolbar As LDToolBar
    Dim objclsCommonFunctions As LDcommonFunctions
    Dim cbrsctm As String
    Dim lvalid As Boolean
    Dim lvalidbrowsesegment As Boolean
    Dim lvalidbrowsebrskm As Boolean
    Dim lvalidbrowsesebi As Boolean
    Dim lvalidbrowseclient As Boolean
    Dim objclsMasterother As TORVEDOR.clsMasterother
#End Region

    Private Event AddClicked As AddClickedHandler
    Private Event EditClicked As EditClickedHandler
    Private Event BrowseClicked As BrowseClickedHandler
    Private Event DeleteClicked As DeleteClickedHandler
    Private Event BulkEditClicked As BulkEditClickedHandler
    Private Event CompleteClicked As CompleteClickedHandler


#Region "Events that occur at different control leave and other events"

    Private Sub frmBrokschemeMaster_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' When lvalid is False the close is cancelled, but HideCurrentForm still runs, so the
            ' form is hidden rather than closed.
            If lvalid = False Then
                e.Cancel = True
            End If
            HideCurrentForm()
        Catch ex As Exception
            Call callErrExit(ex, Me)
        End Try
    End Sub


    Private Sub ClearForm1() Handles Me.BulkEditClicked
        Dim BulkEdit1 As String = ""
        Dim lres, Bulkold As String
        Try
            Bulkold = "BBCMR"
            lres = "BULKEDIT"
            ' Returns early when the user lacks the BULKEDIT right under BBCMR, leaving the form
            ' untouched.
            If checkButtonRights(Bulkold, lres) = False Then
                Exit Sub
            End If
            cbrsctm = "Exit"
            SetDefaultValues()
            lvalidbrowsesegment = True
            lvalidbrowsebrskm = True
            lvalidbrowsesebi = True
            lvalidbrowseclient = True
            objclsCommonFunctions.LD_ClearControls(Me)
            objclsCommonFunctions.LD_EnableChange(Me, True)
            ' Sets the general toolbar state first; the loop below then disables Bulk Edit and
            ' Complete on top of it.
            objToolbar.LD_EnableDisableToolBar(brMainMenu, "\")

            For Each item In brMainMenu.Items
                If item.Caption = "Bulk Edit" Or item.Caption = "Complete" Then
                    item.Enabled = False
                End If
            Next


            ' Set after LD_ClearControls so the clear does not blank these numeric fields again.
            ctxtACOPcharges.Text = "0"
            ntxtmarginmoneymax.Text = "0"
            ntxtmarginmoneymin.Text = "0"

        Catch ex As Exception
            Call callErrExit(ex, Me)
        End Try
    End Sub

    Private Sub PopulateReverseSchemeGrid() Handles Me.BrowseClicked
        Dim dt As DataTable
        Dim frmCommonBrowse As New FrmCommonBrowse
        Dim strBrowseQuery As String = ""
        Dim gstrbrowsehead As String = ""
        Try

            ' Passing empty key arguments builds the list query that fills the browse dialog.
            strBrowseQuery = objclsMasterother.getBrokerageschemeMaster(gstrUserID, 1, "", "", "", "", gUDLConnectivity)

            With frmCommonBrowse
                .pcBrowFormCap = "Brokerage Scheme Master Browse"
                ' Gives widths for three browse columns.
                .pcColWidth = "400,200,300"
                .pcBrowQuery = strBrowseQuery
                .pcBrowseInputString = ""
                .pcBrowseoption = ""

                Dim aie As DialogResult = .ShowDialog(Me)
            End With
            If frmCommonBrowse.pcBrowRetString <> "" Then

                ' Rebuilds the query with the key returned by the dialog, so only the chosen
                ' record is fetched.
                strBrowseQuery = objclsMasterother.getBrokerageschemeMaster(gstrUserID, 1, frmCommonBrowse.pcBrowRetString, "", "", "", gUDLConnectivity)

                dt = fillGridUDL(strBrowseQuery, gstrCompCode, gstrFinYear, gCnInclMasters(0), gstrbrowsehead, gUDLConnectivity)
                If dt IsNot Nothing Then
                    ' An empty result leaves the form as it was and skips the position update
                    ' below; Finally still disposes the dialog.
                    If dt.Rows.Count = 0 Then

                        Exit Sub
                    End If
                    Cursor = Cursors.WaitCursor
                    objclsCommonFunctions.LD_ClearControls(Me)

                    ' Refills the controls from the chosen key after they have been cleared.
                    LD_FillScreen(frmCommonBrowse.pcBrowRetString)

                    Cursor = Cursors.Arrow

                End If
            End If

            ' Also runs when the dialog returns no key, moving the navigator to the dialog's
            ' reported position.
            DNFillDisplay.Position = CInt(frmCommonBrowse.pnNetPosition)

        Catch ex As Exception
            Call callErrExit(ex, Me)
        Finally
            frmCommonBrowse.Dispose()
        End Try
    End Sub
#End Region
End Class
