' Exports the rows of the DP details grid to a dated comma-separated file, and puts the form back
' into read-only view mode after a reload. The export builds each line in the shared field
' mcFileLine and writes it to the file. The view-mode reset reloads the data through FillDetails
' and then restores the navigator position. Option Compare Text makes comparisons such as the
' "Exit" caption and the "True" flag checks case-insensitive. Both routines pass any exception to
' HandleException with this form.
Option Compare Text

Imports System.Windows.Forms
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


#Region "Global Declarations"
    Dim moLdCommonFunc As LDcommonFunctions
    Dim mcScreenMode As String
    Dim mcDatedFileSuffix As String
    ''' <summary>
    ''' Holds the CSV line for the current grid row only. It is cleared and rebuilt on each pass of
    ''' the export loop.
    ''' </summary>
    Dim mcFileLine As String
    Dim c98e99ca44c2b6e07622b7ac335a51005 As Integer
    Dim mcExportFileName As String
    Dim mcStateNo As String
    Dim mnSavedPosition As Integer
#End Region

#Region "Form Related Function "

    Private Sub ExportDpDetailsToCsv()
        Try
            Dim filePath As String = ""

            mcDatedFileSuffix = Format(Now, "dd-MMM-yyyy") + ".csv"
            ' The file name is the integer field's value, then "dp_details", then the dated
            ' suffix. For example, a value of 5 gives a name that starts with "5dp_details".
            mcExportFileName = CStr(c98e99ca44c2b6e07622b7ac335a51005) + "dp_details" + mcDatedFileSuffix
            filePath = "D\LD_UPLOAD\tmp\" + mcExportFileName
            If IO.File.Exists(filePath) Then
                Kill(filePath)
            End If


            ' Append is False, so any existing file at this path is overwritten. Encoding.Default
            ' writes in the system's ANSI code page.
            Using writer As New System.IO.StreamWriter(AppBasePath + filePath, False, System.Text.Encoding.Default)
            Dim view = Me.grVwdpdetails
            Dim idx As Integer
            For idx = 0 To view.RowCount - 1
                ' The loop stops at the first row whose Dpid is missing or blank, so no row after
                ' it is exported.
                If view.GetRowCellValue(idx, "Dpid") Is Nothing Then Exit For

                If view.GetRowCellValue(idx, "Dpid").ToString.Trim() = "" Then Exit For
                mcFileLine = ""
                ' Every value is followed by a comma (Chr(44)), so each line ends with a trailing
                ' comma. Values are written without quotes.
                mcFileLine &= view.GetRowCellValue(idx, "Dpid") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "CommonNames") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "OtherNames") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "Sex") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "Mobile") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "TitleCode") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "AccName") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "Dateofbirth") + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "StateID") + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "").ToString + Chr(44)
                mcFileLine += "ACTV" + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "") + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "").ToString + Chr(44)
                mcFileLine += leFirm.EditValue.ToString.Trim() + Chr(44)
                mcFileLine += "ACTV" + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "AccountNumber").ToString + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "DateOpened").ToString + Chr(44)
                ' A non-blank DateClosed keeps only its first 10 characters, which drops the time
                ' part of a formatted date-time. A blank value is written as it is.
                If view.GetRowCellValue(idx, "DateClosed").ToString.Trim <> "" Then
                    mcFileLine += view.GetRowCellValue(idx, "DateClosed").ToString.Substring(0, 10) + Chr(44)
                Else
                    mcFileLine += view.GetRowCellValue(idx, "DateClosed").ToString + Chr(44)
                End If

                ' Boolean columns are written as 1 or 0. IsMutualFund is the exception and is
                ' written as its raw text.
                mcFileLine &= IIf(view.GetRowCellValue(idx, "IsPCN").ToString = "True", "1", "0") + Chr(44)
                mcFileLine &= IIf(view.GetRowCellValue(idx, "IsIssuer").ToString = "True", "1", "0") + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "IsMutualFund").ToString + Chr(44)
                mcFileLine &= IIf(view.GetRowCellValue(idx, "DefaultDPChange").ToString = "True", "1", "0") + Chr(44)
                mcFileLine &= IIf(view.GetRowCellValue(idx, "Suspended").ToString = "True", "1", "0") + Chr(44)
                mcFileLine &= IIf(view.GetRowCellValue(idx, "IsStriking").ToString = "True", "1", "0") + Chr(44)
                mcFileLine &= IIf(view.GetRowCellValue(idx, "IsActualTrader").ToString = "True", "1", "0") + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "PhoneNumber").ToString + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "EmailAddress").ToString + Chr(44)
                mcFileLine += view.GetRowCellValue(idx, "Address1").ToString + Chr(44)
                mcFileLine &= view.GetRowCellValue(idx, "Address2") + Chr(44)
                writer.WriteLine(mcFileLine)
            Next
            view = Nothing
            ' A single "~" line after all the rows marks the end of the data.
            writer.WriteLine("~")
            End Using
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ResetToViewMode()
        Try
            mcScreenMode = ""
            moLdCommonFunc.LD_EnableChange(Me, False)
            Dim item
            For Each item In brMainMenu.Items
                ' The Exit item is unchecked and every other menu item is checked.
                If item.Caption = "Exit" Then
                    item.Checked = False
                Else
                    item.Checked = True
                End If
            Next

            ' FillDetails reloads the data and can move the navigator, so the position is saved
            ' first and restored afterwards.
            mnSavedPosition = DNFillDisplay.Position
            FillDetails()
            grVwdpdetails.OptionsBehavior.Editable = False
            DNFillDisplay.Position = mnSavedPosition
            cAllow_Controls_For_StateNo(mcStateNo)
            DNFillDisplay.Enabled = True
            btnTransmitInLD.Enabled = True
            chkDefaultDPChange.Enabled = False
            ' False converts to CheckState.Unchecked, so the box is cleared as well as disabled.
            chkDefaultDPChange.CheckState = False
            BtnRefresh.Enabled = False
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

End Class
