' Fills the multi-firm NSDL demat grid from the first row of tmpDPtable, adding up to three rows,
' one for each of the DPM, SDPM and FDPM DP/beneficiary pairs in that order. A pair is skipped
' when its DP id is blank or DuplicateDefaultDPBenid returns True. tmpDPtable, lnRowIndex and
' lcUserId must be set before ShowMFNSDLBenId runs; lnRowIndex carries the grid position across
' calls. Option Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.CodeParser
Imports DevExpress.DashboardCommon.Native
Imports DevExpress.Data.Entity.POCOGenerator
Imports DevExpress.Mvvm
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.MVVM.API
Imports DevExpress.Utils.Spreadsheet
Imports DevExpress.Utils.WebPathResolver
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.XtraReports.Receipts


Imports DevExpress.XtraPrinting
Imports System.Data.OleDb
Imports System.Math
Imports Oracle.ManagedDataAccess.Client
Imports System.Drawing
Imports System.Drawing.Printing
Imports ChilkatDotNet4
Imports CCMService.Entity

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables for Client_Details/Demat Account Details"
    ''' <summary>
    ''' Source of the DP pairs; only Rows(0) is read, so it needs at least one row.
    ''' </summary>
    Friend tmpDPtable As DataTable
    ''' <summary>
    ''' Grid row the next added DP row is written to; each added pair advances it by one, and zero
    ''' means no row has been added yet.
    ''' </summary>
    Friend lnRowIndex As Integer
    ''' <summary>
    ''' Written into USER_ID of every row that ShowMFNSDLBenId adds.
    ''' </summary>
    Friend lcUserId As String

#End Region

#Region "Multi Firm NSDL BenId Details"
    Public Sub ShowMFNSDLBenId(ByVal lcfirm As String)
        ' Set before the Try, so the grid is editable even when reading tmpDPtable later fails.
        Me.loUsrMultiFirm.grVwMFDpDetails.OptionsBehavior.Editable = True
        Try
            ' A blank or whitespace-only DP id skips this pair; a missing table or row throws
            ' instead, and the Catch below reports it.
            If Not tmpDPtable.Rows(0)("DPM_DPID").ToString.Trim = "" Then
                If Not DuplicateDefaultDPBenid(tmpDPtable.Rows(0)("DPM_DPID").ToString(), tmpDPtable.Rows(0)("DPM_BENID").ToString()) Then

                    ' Only the first row added, whichever pair it comes from, fills the two header
                    ' text boxes.
                    If lnRowIndex = 0 Then
                        loUsrMultiFirm.ctxtMFDPCode.Text = tmpDPtable.Rows(0)("DPM_DPID").ToString()
                        loUsrMultiFirm.ctxtMFDPID.Text = tmpDPtable.Rows(0)("DPM_BENID").ToString()
                    End If

                    With loUsrMultiFirm.grVwMFDpDetails
                        .AddNewRow()
                        .SetRowCellValue(lnRowIndex, "ENT_ID", lcfirm)
                        .SetRowCellValue(lnRowIndex, "CLI_DPID", tmpDPtable.Rows(0)("DPM_DPID").ToString().Trim())
                        .SetRowCellValue(lnRowIndex, "CLI_DPAC", tmpDPtable.Rows(0)("DPM_BENID").ToString().Trim())
                        .SetRowCellValue(lnRowIndex, "cli_dptype", "NSDL")
                        .SetRowCellValue(lnRowIndex, "CLI_DEFDP", "NDP")
                        ' SetDPPoa gets the trimmed values read back from the cells, so it sees
                        ' exactly what was stored; it runs before the default flags below are
                        ' written.
                        Dim dpid As String = .GetRowCellValue(lnRowIndex, "CLI_DPID").ToString().Trim
                        Dim benid As String = .GetRowCellValue(lnRowIndex, "CLI_DPAC").ToString().Trim
                        Dim firm As String = .GetRowCellValue(lnRowIndex, "ENT_ID").ToString().Trim
                        SetDPPoa(dpid, benid, firm)

                        .SetRowCellValue(lnRowIndex, "USER_ID", lcUserId)
                        .SetRowCellValue(lnRowIndex, "Cli_POA", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_PRIMARY", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_PMODE", "2")
                        .SetRowCellValue(lnRowIndex, "CLI_DDPI", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_DSTATUS", 0)
                        .SetRowCellValue(lnRowIndex, "AUTH_FLAG", 0)
                        .SetRowCellValue(lnRowIndex, "CLI_ACTIVE", "Y")
                        ' Serial numbers are 1-based: the row written at index 2 gets CLI_SRNO 3.
                        .SetRowCellValue(lnRowIndex, "CLI_SRNO", lnRowIndex + 1)
                        .SetRowCellValue(lnRowIndex, "CLI_MODIFY", "N")
                        ' The index advances inside the With here but after it in the two blocks
                        ' below; the result is the same.
                        lnRowIndex += 1
                    End With

                End If
            End If
            ' Same steps as the DPM pair, with CLI_DEFDP set to "SDP". Example: with DPM_DPID
            ' blank and lnRowIndex 0, this pair goes to row 0, fills the text boxes and gets
            ' serial 1.
            If Not tmpDPtable.Rows(0)("SDPM_DPID").ToString.Trim = "" Then
                If Not DuplicateDefaultDPBenid(tmpDPtable.Rows(0)("SDPM_DPID").ToString(), tmpDPtable.Rows(0)("SDPM_BENID").ToString()) Then

                    If lnRowIndex = 0 Then
                        loUsrMultiFirm.ctxtMFDPCode.Text = tmpDPtable.Rows(0)("SDPM_DPID").ToString()
                        loUsrMultiFirm.ctxtMFDPID.Text = tmpDPtable.Rows(0)("SDPM_BENID").ToString()
                    End If

                    With loUsrMultiFirm.grVwMFDpDetails
                        .AddNewRow()
                        .SetRowCellValue(lnRowIndex, "ENT_ID", lcfirm)
                        .SetRowCellValue(lnRowIndex, "CLI_DPID", tmpDPtable.Rows(0)("SDPM_DPID").ToString().Trim())
                        .SetRowCellValue(lnRowIndex, "CLI_DPAC", tmpDPtable.Rows(0)("SDPM_BENID").ToString().Trim())
                        .SetRowCellValue(lnRowIndex, "cli_dptype", "NSDL")
                        .SetRowCellValue(lnRowIndex, "CLI_DEFDP", "SDP")
                        Dim dpid As String = .GetRowCellValue(lnRowIndex, "CLI_DPID").ToString().Trim
                        Dim benid As String = .GetRowCellValue(lnRowIndex, "CLI_DPAC").ToString().Trim
                        Dim firm As String = .GetRowCellValue(lnRowIndex, "ENT_ID").ToString().Trim
                        SetDPPoa(dpid, benid, firm)

                        .SetRowCellValue(lnRowIndex, "USER_ID", lcUserId)
                        .SetRowCellValue(lnRowIndex, "Cli_POA", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_PRIMARY", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_PMODE", "2")
                        .SetRowCellValue(lnRowIndex, "CLI_DDPI", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_DSTATUS", 0)
                        .SetRowCellValue(lnRowIndex, "AUTH_FLAG", 0)
                        .SetRowCellValue(lnRowIndex, "CLI_ACTIVE", "Y")
                        .SetRowCellValue(lnRowIndex, "CLI_SRNO", lnRowIndex + 1)
                        .SetRowCellValue(lnRowIndex, "CLI_MODIFY", "N")
                    End With
                    lnRowIndex += 1
                End If
            End If
            ' Same steps again with CLI_DEFDP "FDP". Continuing the example, this pair goes to row
            ' 1 with serial 2, and lnRowIndex ends at 2.
            If Not tmpDPtable.Rows(0)("FDPM_DPID").ToString.Trim = "" Then
                If Not DuplicateDefaultDPBenid(tmpDPtable.Rows(0)("FDPM_DPID").ToString(), tmpDPtable.Rows(0)("FDPM_BENID").ToString()) Then
                    If lnRowIndex = 0 Then
                        loUsrMultiFirm.ctxtMFDPCode.Text = tmpDPtable.Rows(0)("FDPM_DPID").ToString()
                        loUsrMultiFirm.ctxtMFDPID.Text = tmpDPtable.Rows(0)("FDPM_BENID").ToString()
                    End If
                    With loUsrMultiFirm.grVwMFDpDetails
                        .AddNewRow()
                        .SetRowCellValue(lnRowIndex, "ENT_ID", lcfirm)
                        .SetRowCellValue(lnRowIndex, "CLI_DPID", tmpDPtable.Rows(0)("FDPM_DPID").ToString().Trim())
                        .SetRowCellValue(lnRowIndex, "CLI_DPAC", tmpDPtable.Rows(0)("FDPM_BENID").ToString().Trim())
                        .SetRowCellValue(lnRowIndex, "cli_dptype", "NSDL")
                        .SetRowCellValue(lnRowIndex, "CLI_DEFDP", "FDP")
                        Dim dpid As String = .GetRowCellValue(lnRowIndex, "CLI_DPID").ToString().Trim
                        Dim benid As String = .GetRowCellValue(lnRowIndex, "CLI_DPAC").ToString().Trim
                        Dim firm As String = .GetRowCellValue(lnRowIndex, "ENT_ID").ToString().Trim
                        SetDPPoa(dpid, benid, firm)

                        .SetRowCellValue(lnRowIndex, "USER_ID", lcUserId)
                        .SetRowCellValue(lnRowIndex, "Cli_POA", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_PRIMARY", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_PMODE", "2")
                        .SetRowCellValue(lnRowIndex, "CLI_DDPI", "N")
                        .SetRowCellValue(lnRowIndex, "CLI_DSTATUS", 0)
                        .SetRowCellValue(lnRowIndex, "AUTH_FLAG", 0)
                        .SetRowCellValue(lnRowIndex, "CLI_ACTIVE", "Y")
                        .SetRowCellValue(lnRowIndex, "CLI_SRNO", lnRowIndex + 1)
                        .SetRowCellValue(lnRowIndex, "CLI_MODIFY", "N")
                    End With
                    lnRowIndex += 1
                End If
            End If
        Catch ex As Exception
            ' A failure anywhere in the Try is reported here, so rows already added by an earlier
            ' pair stay in the grid.
            ShowError(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
