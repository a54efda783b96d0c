Option Compare Text

Imports System.Windows.Forms
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


#Region "Global Declarations"
    Dim c60bb6b4d3aa3e0cf716e83a7f009ac4e As LDcommonFunctions
    Dim cd911d0d40f90f9a33a9fdad5960e9bfd As String
    Dim cd79bdf33eaac6436d42389620641862b As String
    Dim ca3aeba3de055d73033b979d65f728797 As String
    Dim c98e99ca44c2b6e07622b7ac335a51005 As Integer
    Dim c11ced85a3784671e178946106a1be63d As String
    Dim c05f4ba29f636e96501d7f57c18450b10 As String
    Dim c261d34e8646a89adcb483730db84dbb1 As Integer
#End Region

#Region "Form Related Function "

    ''' <summary>
    ''' Writes one comma-terminated line per grid account to the upload folder.
    ''' </summary>
    Private Sub ExportDpDetailsToCsv()
        Try
            Dim filePath As String = ""

            ' The file name is the integer prefix, "dp_details" and the day's date; for a prefix
            ' of 12 it is "12dp_details" followed by the date and ".csv".
            cd79bdf33eaac6436d42389620641862b = Format(Now, "dd-MMM-yyyy") + ".csv"
            c11ced85a3784671e178946106a1be63d = CStr(c98e99ca44c2b6e07622b7ac335a51005) + "dp_details" + cd79bdf33eaac6436d42389620641862b
            filePath = "D\LD_UPLOAD\tmp\" + c11ced85a3784671e178946106a1be63d
            If IO.File.Exists(filePath) Then
                Kill(filePath)
            End If


            ' Passing False overwrites any existing file; Encoding.Default is the system ANSI code
            ' page.
            Using writer As New System.IO.StreamWriter(AppBasePath + filePath, False, System.Text.Encoding.Default)
            Dim view = Me.grVwdpdetails
            Dim idx As Integer
            For idx = 0 To view.RowCount - 1
                ' Export stops at the first row whose Dpid is null or blank, so rows after it are
                ' never written.
                If view.GetRowCellValue(idx, "Dpid") Is Nothing Then Exit For

                If view.GetRowCellValue(idx, "Dpid").ToString.Trim() = "" Then Exit For
                ca3aeba3de055d73033b979d65f728797 = ""
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "Dpid") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "CommonNames") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "OtherNames") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "Sex") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "Mobile") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "TitleCode") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "AccName") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "Dateofbirth") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "StateID") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "").ToString + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += "ACTV" + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "").ToString + Chr(44)
                ' The firm code comes from the lookup, not the row, so every line carries the same
                ' code; a null EditValue throws here and goes to HandleException.
                ca3aeba3de055d73033b979d65f728797 += leFirm.EditValue.ToString.Trim() + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += "ACTV" + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "AccountNumber").ToString + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "DateOpened").ToString + Chr(44)
                If view.GetRowCellValue(idx, "DateClosed").ToString.Trim <> "" Then
                    ' A non-empty closing date keeps only its first 10 characters.
                    ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "DateClosed").ToString.Substring(0, 10) + Chr(44)
                Else
                    ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "DateClosed").ToString + Chr(44)
                End If

                ' Flags are compared as text with "True"; under Option Compare Text this ignores
                ' case, and anything else becomes "0".
                ca3aeba3de055d73033b979d65f728797 &= IIf(view.GetRowCellValue(idx, "IsPCN").ToString = "True", "1", "0") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= IIf(view.GetRowCellValue(idx, "IsIssuer").ToString = "True", "1", "0") + Chr(44)
                ' IsMutualFund is written as its text value, not mapped to 1 or 0 like the other
                ' flags.
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "IsMutualFund").ToString + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= IIf(view.GetRowCellValue(idx, "DefaultDPChange").ToString = "True", "1", "0") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= IIf(view.GetRowCellValue(idx, "Suspended").ToString = "True", "1", "0") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= IIf(view.GetRowCellValue(idx, "IsStriking").ToString = "True", "1", "0") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= IIf(view.GetRowCellValue(idx, "IsActualTrader").ToString = "True", "1", "0") + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "PhoneNumber").ToString + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "EmailAddress").ToString + Chr(44)
                ca3aeba3de055d73033b979d65f728797 += view.GetRowCellValue(idx, "Address1").ToString + Chr(44)
                ca3aeba3de055d73033b979d65f728797 &= view.GetRowCellValue(idx, "Address2") + Chr(44)
                writer.WriteLine(ca3aeba3de055d73033b979d65f728797)
            Next
            view = Nothing
            ' A single "~" line follows the last account line.
            writer.WriteLine("~")
            End Using
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears edit state, makes the form read-only and reloads the details.
    ''' </summary>
    Private Sub ResetToViewMode()
        Try
            cd911d0d40f90f9a33a9fdad5960e9bfd = ""
            c60bb6b4d3aa3e0cf716e83a7f009ac4e.LD_EnableChange(Me, False)
            Dim item
            ' Every menu item except "Exit" is checked.
            For Each item In brMainMenu.Items
                If item.Caption = "Exit" Then
                    item.Checked = False
                Else
                    item.Checked = True
                End If
            Next

            ' The navigator position is saved before FillDetails reloads the grid and is restored
            ' afterwards, so the same record stays selected.
            c261d34e8646a89adcb483730db84dbb1 = DNFillDisplay.Position
            FillDetails()
            grVwdpdetails.OptionsBehavior.Editable = False
            DNFillDisplay.Position = c261d34e8646a89adcb483730db84dbb1
            cAllow_Controls_For_StateNo(c05f4ba29f636e96501d7f57c18450b10)
            DNFillDisplay.Enabled = True
            btnTransmitInLD.Enabled = True
            chkDefaultDPChange.Enabled = False
            chkDefaultDPChange.CheckState = False
            BtnRefresh.Enabled = False
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

End Class
