' Copies up to three depository accounts from the first row of c_tmp2 into the DP details grid of
' loUsrLDDetails. The accounts use the column prefixes Bd_, B2_ and B3_. Each account with a
' non-blank code for which DPPOA returns False either fills the header code and id boxes or
' becomes a new grid row with fixed defaults. Only the first such account fills the boxes, and
' only when no grid row yet has a DPID. The shared flag field tracks the next row index. Option
' Compare Text makes the = and <> string tests below ignore case.
Option Compare Text

#Region "Imports"

Imports System.Data.SqlClient
Imports System.ServiceModel
Imports CDSLUploadFile.cdsl_def_130
Imports CCMService.Authentication
Imports CDSLUploadFile
Imports CCMService.Entity
Imports TORVEDOR.CommonFunctions
Imports DevExpress.Utils
Imports System.Net.Http.Headers
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OracleClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Cryptography
Imports DevExpress.XtraCharts.Native
Imports TORVEDOR
Imports System.IO.Compression
Imports DevExpress.XtraEditors.Filtering.Templates
Imports CCMService.Common
Imports System.Text.Json
Imports DevExpress.XtraSpreadsheet
Imports CCMService

#End Region

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
    ''' <summary>
    ''' Only row 0 is read, through the columns Bd_, B2_ and B3_ with the suffixes _Ncdp_Dpcode and
    ''' _Ncdp_Dpid. It must hold a row before ShowNSDLBenId runs, or the Rows(0) access throws into
    ''' the Catch.
    ''' </summary>
    Friend c_tmp2 As System.Data.DataTable
    ''' <summary>
    ''' Row cursor shared with ShowNSDLBenId. It first holds a scan result, then the index of the
    ''' next row to write.
    ''' </summary>
    Friend flag As Integer
    ''' <summary>
    ''' Written to the SlipNo cell of every row ShowNSDLBenId adds.
    ''' </summary>
    Friend cdpdetails As String
#End Region

    Sub ShowNSDLBenId()
        ' The grid is left editable after the method returns; nothing here resets it.
        loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = True
        Try
            ' Leaves flag one past the last row whose DPID is not blank. For DPIDs "A", "", "B",
            ' "" it ends at 3. If no row has a DPID, it stays 0. It is then moved to the position
            ' the next added row takes.
            flag = 0
            For i = 0 To loUsrLDDetails.grVwdpdetails.RowCount - 1
                ' The Nothing test keeps ToString from failing on an empty cell. A DBNull value
                ' turns into "" and counts as blank.
                If Not loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, "DPID") Is Nothing Then
                    If (loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, "DPID").ToString()).Trim() <> "" Then
                        flag = i + 1
                    End If
                End If
            Next
            ' True only when the scan found no DPID at all. This lets the first qualifying account
            ' fill the header boxes instead of the grid.
            Dim fillEntryBoxes As Boolean = (flag = 0)
            ' Rows with a blank DPID still count. With 4 existing rows, the first new row is
            ' written at index 4.
            flag = loUsrLDDetails.grVwdpdetails.RowCount

            With loUsrLDDetails.grVwdpdetails

                ' Only the code is tested for blank; an account with a code but a blank id still
                ' goes on.
                If c_tmp2.Rows(0).Item("Bd_Ncdp_Dpcode").ToString().Trim() <> "" Then
                    ' Accounts for which DPPOA returns True are skipped entirely and leave flag
                    ' unchanged.
                    If Not DPPOA(c_tmp2.Rows(0).Item("Bd_Ncdp_Dpcode").ToString, c_tmp2.Rows(0).Item("Bd_Ncdp_Dpid").ToString) Then
                        ' With no filled row yet, the first account that reaches here goes into the
                        ' header code and id boxes. The check below then finds them equal, so it
                        ' does not get a grid row as well.
                        If fillEntryBoxes Then
                            fillEntryBoxes = False
                            loUsrLDDetails.ctxtdpcode.Text = c_tmp2.Rows(0).Item("Bd_Ncdp_Dpcode").ToString
                            loUsrLDDetails.ctxtdpid.Text = c_tmp2.Rows(0).Item("Bd_Ncdp_Dpid").ToString
                        End If
                        ' Only the box text is trimmed. A column value with trailing spaces
                        ' compares unequal to it, so it gets a row even right after filling the
                        ' boxes. When the boxes already hold this exact account from earlier, no
                        ' row is added.
                        If loUsrLDDetails.ctxtdpcode.Text.Trim <> c_tmp2.Rows(0).Item("Bd_Ncdp_Dpcode").ToString Or loUsrLDDetails.ctxtdpid.Text.Trim <> c_tmp2.Rows(0).Item("Bd_Ncdp_Dpid").ToString Then
                            .AddNewRow()
                            .SetRowCellValue(flag, "DPID", (c_tmp2.Rows(0).Item("Bd_Ncdp_Dpcode").ToString))
                            .SetRowCellValue(flag, "BenID", (c_tmp2.Rows(0).Item("Bd_Ncdp_Dpid").ToString))
                            .SetRowCellValue(flag, "BenAddress1", "")
                            .SetRowCellValue(flag, "AccNotype", "NSDL")
                            ' This runs after DPID and BenID are written because it reads them
                            ' back from the new row. It passes their trimmed values with the firm
                            ' lookup's current value.
                            SetDPPoa(.GetRowCellValue(flag, "DPID").ToString().Trim(), .GetRowCellValue(flag, "BenID").ToString().Trim(), loUsrLDDetails.leldfirmname.EditValue)
                            .SetRowCellValue(flag, "SlipNo", cdpdetails)
                            .SetRowCellValue(flag, "RowFlag", "N")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_1", "N")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_2", "UNKNOWN_VALUE")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_3", "N")
                            .SetRowCellValue(flag, "BenWID", 0)
                            .SetRowCellValue(flag, "BenWP", 0)
                            .SetRowCellValue(flag, "BenWCommAmounttype", "Rs")
                            ' One-based counterpart of the row index: the row at index 4 gets
                            ' Bdetailid 5.
                            .SetRowCellValue(flag, "Bdetailid", flag + 1)
                            .SetRowCellValue(flag, "trantype", "BDOC01")
                            ' Moves to the next row.
                            flag = flag + 1
                        End If
                    End If
                End If

                ' The second account takes the same steps, starting at the index the first account
                ' left in flag.
                If c_tmp2.Rows(0).Item("B2_Ncdp_Dpcode").ToString().Trim() <> "" Then
                    If Not DPPOA(c_tmp2.Rows(0).Item("B2_Ncdp_Dpcode").ToString, c_tmp2.Rows(0).Item("B2_Ncdp_Dpid").ToString) Then
                        If fillEntryBoxes Then
                            fillEntryBoxes = False
                            loUsrLDDetails.ctxtdpcode.Text = c_tmp2.Rows(0).Item("B2_Ncdp_Dpcode").ToString
                            loUsrLDDetails.ctxtdpid.Text = c_tmp2.Rows(0).Item("B2_Ncdp_Dpid").ToString
                        End If
                        If loUsrLDDetails.ctxtdpcode.Text.Trim <> c_tmp2.Rows(0).Item("B2_Ncdp_Dpcode").ToString Or loUsrLDDetails.ctxtdpid.Text.Trim <> c_tmp2.Rows(0).Item("B2_Ncdp_Dpid").ToString Then
                            .AddNewRow()
                            .SetRowCellValue(flag, "DPID", (c_tmp2.Rows(0).Item("B2_Ncdp_Dpcode").ToString))
                            .SetRowCellValue(flag, "BenID", (c_tmp2.Rows(0).Item("B2_Ncdp_Dpid").ToString))
                            .SetRowCellValue(flag, "BenAddress1", "")
                            .SetRowCellValue(flag, "AccNotype", "NSDL")
                            SetDPPoa(.GetRowCellValue(flag, "DPID").ToString().Trim(), .GetRowCellValue(flag, "BenID").ToString().Trim(), loUsrLDDetails.leldfirmname.EditValue)
                            .SetRowCellValue(flag, "SlipNo", cdpdetails)
                            .SetRowCellValue(flag, "RowFlag", "N")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_1", "N")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_2", "UNKNOWN_VALUE")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_3", "N")
                            .SetRowCellValue(flag, "BenWID", 0)
                            .SetRowCellValue(flag, "BenWP", 0)
                            .SetRowCellValue(flag, "BenWCommAmounttype", "Rs")
                            .SetRowCellValue(flag, "Bdetailid", flag + 1)
                            .SetRowCellValue(flag, "trantype", "BDOC01")
                            flag = flag + 1
                        End If
                    End If
                End If


                ' The third account runs the same way. Afterwards flag is one past the last row
                ' added, or equals the starting row count if none were added.
                If c_tmp2.Rows(0).Item("B3_Ncdp_Dpcode").ToString().Trim() <> "" Then
                    If Not DPPOA(c_tmp2.Rows(0).Item("B3_Ncdp_Dpcode").ToString, c_tmp2.Rows(0).Item("B3_Ncdp_Dpid").ToString) Then
                        If fillEntryBoxes Then
                            fillEntryBoxes = False
                            loUsrLDDetails.ctxtdpcode.Text = c_tmp2.Rows(0).Item("B3_Ncdp_Dpcode").ToString
                            loUsrLDDetails.ctxtdpid.Text = c_tmp2.Rows(0).Item("B3_Ncdp_Dpid").ToString
                        End If
                        If loUsrLDDetails.ctxtdpcode.Text.Trim <> c_tmp2.Rows(0).Item("B3_Ncdp_Dpcode").ToString Or loUsrLDDetails.ctxtdpid.Text.Trim <> c_tmp2.Rows(0).Item("B3_Ncdp_Dpid").ToString Then
                            .AddNewRow()
                            .SetRowCellValue(flag, "DPID", (c_tmp2.Rows(0).Item("B3_Ncdp_Dpcode").ToString))
                            .SetRowCellValue(flag, "BenID", (c_tmp2.Rows(0).Item("B3_Ncdp_Dpid").ToString))
                            .SetRowCellValue(flag, "BenAddress1", "")
                            .SetRowCellValue(flag, "AccNotype", "NSDL")
                            SetDPPoa(.GetRowCellValue(flag, "DPID").ToString().Trim(), .GetRowCellValue(flag, "BenID").ToString().Trim(), loUsrLDDetails.leldfirmname.EditValue)
                            .SetRowCellValue(flag, "SlipNo", cdpdetails)
                            .SetRowCellValue(flag, "RowFlag", "N")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_1", "N")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_2", "UNKNOWN_VALUE")
                            .SetRowCellValue(flag, "UNKNOWN_FIELD_3", "N")
                            .SetRowCellValue(flag, "BenWID", 0)
                            .SetRowCellValue(flag, "BenWP", 0)
                            .SetRowCellValue(flag, "BenWCommAmounttype", "Rs")
                            .SetRowCellValue(flag, "Bdetailid", flag + 1)
                            .SetRowCellValue(flag, "trantype", "BDOC01")
                            flag = flag + 1
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any failure, such as a missing c_tmp2 row or column, ends the method here. Rows and
            ' box values already written stay in place.
            CapturePnPException(ex, Nothing)
        End Try
    End Sub

End Class
