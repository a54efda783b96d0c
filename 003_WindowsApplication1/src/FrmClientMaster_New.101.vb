' Three check-state handlers copy the main client's address from the general-info panel of
' gfrmClientMaster into the focused row of a CDSL grid on loUsrCDSLDetails, or blank those cells
' when the box is unticked. Each one reads the focused row index kept by the details control and
' refuses to act when the holder or nominee name in that row is blank. It then writes seven
' address cells. The holder handler fills the permanent-address columns. Both nominee handlers
' write the same correspondence columns, so whichever box changed last decides what the row holds.
' Errors are logged and not rethrown.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports ZENSATRO.WriteLog
Imports CCMService.Common
Imports clientlevel.DocUploadNew
Imports System.Runtime.Serialization.Formatters.Binary
Imports ZENSATRO
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Utils
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.Tutorials
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Options Menu Events"

    ''' <summary>
    ''' Copies the client's permanent address into the focused CDSL holder row when ticked, and
    ''' blanks those seven cells when unticked.
    ''' </summary>
    Private Sub repolecdslHOLDERPERMFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repolecdslHOLDERPERMFLAG.CheckStateChanged

        Try

            Dim intfocusrow As Integer = 0
            ' The row index comes from a field on the details control rather than from the grid,
            ' so that field must already point at the intended row when the box changes.
            intfocusrow = Me.loUsrCDSLDetails.mnFocusrowcdslholder
            Dim lcCli As Object = Me.loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(intfocusrow, "CLIENTCODE")
            Dim lcFlag As Object = Me.loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(intfocusrow, "HOLDERNAME")

            ' A DBNull name cell converts to an empty string and so counts as blank, which shows
            ' the message and leaves every address cell untouched.
            If lcFlag.ToString.Trim = "" Then
                XtraMessageBox.Show("Client Code :" & lcCli & " Holder Name is blank, No address changes can be entered for blank holdername", "Message")
                Exit Sub
            End If

            ' sender is late-bound, so Checked is resolved at run time on the check editor that
            ' raised the event. Any value other than True takes the clearing branch.
            If CBool(sender.Checked) Then


                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMLINE1", gfrmClientMaster.loUsrGenInfo.ctxtGenpermline1.Text)
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMLINE2", gfrmClientMaster.loUsrGenInfo.ctxtGenpermline2.Text)
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMLINE3", gfrmClientMaster.loUsrGenInfo.ctxtGenpermline3.Text)
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMCITY", gfrmClientMaster.loUsrGenInfo.ctxtGenpermcity.Text)
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMPIN", gfrmClientMaster.loUsrGenInfo.ctxtGenpermpin.Text)
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMCOUNTRY", gfrmClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text)

                ' The state is taken from the lookup editor's displayed Text, so the grid receives
                ' the shown text rather than any key value behind it.
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMSTATE", gfrmClientMaster.loUsrGenInfo.leGenpermstate.Text)
                Exit Sub

            Else

                ' Clearing writes empty strings, not DBNull, so the cells read as blank text
                ' afterwards.
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMLINE1", "")
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMLINE2", "")
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMLINE3", "")
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMCITY", "")
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMPIN", "")
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMCOUNTRY", "")
                Me.loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(intfocusrow, "GPERMSTATE", "")


            End If

        Catch ex As Exception
            ' The exception is only logged. The checkbox keeps its new state even if some or all
            ' of the cells were not written.
            LogError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the client's correspondence address into the correspondence columns of the focused
    ''' nominee row, or blanks them when unticked.
    ''' </summary>
    Private Sub repoleCDSlnomCORRFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleCDSlnomCORRFLAG.CheckStateChanged

        Try

            Dim intfocusrow As Integer = 0
            ' Nominee handlers use their own focus index, separate from the holder grid's, so a
            ' nominee row is chosen independently of the selected holder row.
            intfocusrow = Me.loUsrCDSLDetails.mnFocusrownom
            Dim lcCli As Object = Me.loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(intfocusrow, "CLIENTCODE")
            Dim lcFlag As Object = Me.loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(intfocusrow, "NOMINEENAME")

            ' The blank-name check runs before the checkbox state is read, so neither ticking nor
            ' unticking can change a nominee row that has no name.
            If lcFlag.ToString.Trim = "" Then
                XtraMessageBox.Show("Client Code :" & lcCli & " Nominee Name is blank, No address changes can be entered for blank nominee", "Message")
                Exit Sub
            End If

            If CBool(sender.Checked) Then


                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE1", gfrmClientMaster.loUsrGenInfo.ctxtGencorreline1.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE2", gfrmClientMaster.loUsrGenInfo.ctxtGencorreline2.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE3", gfrmClientMaster.loUsrGenInfo.ctxtGencorreline3.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECITY", gfrmClientMaster.loUsrGenInfo.ctxtGencorrecity.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORREPIN", gfrmClientMaster.loUsrGenInfo.ctxtGencorrepin.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECOUNTRY", gfrmClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text)

                ' As with the holder state, the lookup editor's display text is what lands in the
                ' grid.
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRESTATE", gfrmClientMaster.loUsrGenInfo.leGencorrestate.Text)
                Exit Sub

            Else

                ' Unticking clears the same seven correspondence cells that the permanent-address
                ' nominee handler also writes.
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE1", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE2", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE3", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECITY", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORREPIN", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECOUNTRY", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRESTATE", "")


            End If

        Catch ex As Exception
            ' Failures are logged without a message, leaving the row possibly half updated.
            LogError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the focused nominee row's correspondence columns from the client's permanent address
    ''' fields instead of the correspondence fields.
    ''' </summary>
    Private Sub repoleCDSLnomPERMFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleCDSLnomPERMFLAG.CheckStateChanged

        Try

            Dim intfocusrow As Integer = 0
            ' Shares the nominee focus index with the handler above, so both act on the same
            ' nominee row.
            intfocusrow = Me.loUsrCDSLDetails.mnFocusrownom
            Dim lcCli As Object = Me.loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(intfocusrow, "CLIENTCODE")
            Dim lcFlag As Object = Me.loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(intfocusrow, "NOMINEENAME")

            If lcFlag.ToString.Trim = "" Then
                XtraMessageBox.Show("Client Code :" & lcCli & " Nominee Name is blank, No address changes can be entered for blank nominee", "Message")
                Exit Sub

            End If

            If CBool(sender.Checked) Then


                ' Permanent-address text goes into the GCORRE columns. For example, if the
                ' correspondence box was ticked first and this one second, the row ends up holding
                ' the permanent address.
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE1", gfrmClientMaster.loUsrGenInfo.ctxtGenpermline1.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE2", gfrmClientMaster.loUsrGenInfo.ctxtGenpermline2.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE3", gfrmClientMaster.loUsrGenInfo.ctxtGenpermline3.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECITY", gfrmClientMaster.loUsrGenInfo.ctxtGenpermcity.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORREPIN", gfrmClientMaster.loUsrGenInfo.ctxtGenpermpin.Text)
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECOUNTRY", gfrmClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text)

                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRESTATE", gfrmClientMaster.loUsrGenInfo.leGenpermstate.Text)
                Exit Sub

            Else

                ' Unticking here blanks the correspondence columns regardless of which handler
                ' last filled them.
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE1", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE2", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRELINE3", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECITY", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORREPIN", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRECOUNTRY", "")
                Me.loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(intfocusrow, "GCORRESTATE", "")

            End If

        Catch ex As Exception
            ' Same handling as the other two handlers: log and continue with no rollback of cells
            ' already set.
            LogError(ex, Nothing)
        End Try

    End Sub


#End Region

End Class
