' Maintains CDSL charge settings for a main code. FillselectedRowdata loads the header controls
' from the first matching charges row, and BindChargeGrid then uses the main code now in
' ctxtMainCode to load that code's charge lines into grvwCharges. chargesinput runs these steps in
' order: it resets the controls, rebinds the code list, restores the navigator position, fills the
' header and binds the charge grid. SaveChargesDetails writes the grid rows as delimited lines to
' a file under gstrAutoPath. Option Compare Text makes every string "=" in this class
' case-insensitive, including the "True" flag checks and the menu caption match.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frmCDSLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the SQL text for every charges query here; the integer after the company selects the
    ''' query mode (1, 7 or 8).
    ''' </summary>
    Dim ocdsl As TORVEDOR.clsCDSLMasterdetails
    ''' <summary>
    ''' Table bound to the charge grid; BindChargeGrid replaces it on each call.
    ''' </summary>
    Dim odt As DataTable
    ''' <summary>
    ''' Code list read by navigator position: column 0 holds the main code and column 1 the AMC id.
    ''' </summary>
    Dim odtAMC As DataTable
    Dim ocom As LDcommonFunctions
    Dim ostrCriteria As String
    Dim ointId As Integer
    Dim ointAMCID As Integer
    Dim ostrMainCode As String
    ''' <summary>
    ''' Reused as the line buffer while SaveChargesDetails builds each output row.
    ''' </summary>
    Dim ostrOperator As String
    Dim ostrAMcCode As String
    Dim ostrMastFile As String
    Dim ostrCodeChange As String
    Dim ostrAmcChange As String
    Dim oblnImportFirst As Boolean
    ''' <summary>
    ''' Holds the navigator position across BindCodeGrid so the same record stays selected.
    ''' </summary>
    Dim ointPosition As Integer

    Private Delegate Sub del_LoadGrid()
    Private Delegate Sub delEditCDSLcharges()
    Private Delegate Sub delchangeuserMastercode()
    Private Delegate Sub delchangeuserchangeAMC()
    Private Delegate Sub delSaveChargesmaster()
    Private Delegate Sub delFillCodeGrid()
    Private Delegate Sub delDeleteCDSLCharges()
    Private Delegate Sub delBindCharges()
    Private Delegate Sub dellocksharecharges()
    Private Sub FillselectedRowdata(ByVal strMainCode As String, ByVal intamcid As Integer)
        Try
            Dim odt As New DataTable
            Dim strsql As String = ""
            Dim strNone As String = ""
            ' Mode 1 looks up one main code and AMC id; when nothing matches, the controls keep
            ' their previous values but oblnImportFirst is still cleared.
            strsql = ocdsl.getCDSLCharges(gnCurrentCompany, 1, "True", intamcid, strMainCode, gnCurrentExchange)
            odt = FillData(strsql, gnCurrentExchange)
            If odt.Rows.Count > 0 Then
                leDP.Text = odt.Rows(0)("DPNAME").ToString
                ctxtMainCode.Text = odt.Rows(0)("MAINCODE").ToString
                ctxtDesc.Text = odt.Rows(0)("DESCRIPTION").ToString
                ' A null AMCID makes CInt throw, so the fields after it stay unset and the handler
                ' reports the error.
                ointAMCID = CInt(odt.Rows(0)("AMCID"))
                leAMC.EditValue = odt.Rows(0)("AMCID")
                leAMC.Text = odt.Rows(0)("AMCCODE").ToString.Trim
                ctxtOperator.Text = odt.Rows(0)("OPERATOR").ToString
                ' The stored flag is compared as text, so "true" and "TRUE" match as well.
                If odt.Rows(0)("ISDEFAULT") = "True" Then
                    chkDefault.Checked = False
                Else
                    chkDefault.Checked = True
                End If
                If odt.Rows(0)("ISAMC") = "True" Then
                    chkAMC.Checked = False
                Else
                    chkAMC.Checked = True
                End If
            End If
            oblnImportFirst = False
        Catch ex As Exception
            GeneralException(ex, Me)
        End Try
    End Sub
    Private Sub BindChargeGrid()
        Try
            Dim strsql As String = ""
            Dim strNone As String = ""
            ' When the query returns no rows, the grid is cleared.
            odt = Nothing
            ' Mode 7 filters by the text in ctxtMainCode, so the header must be filled before this
            ' runs.
            strsql = ocdsl.getCDSLCharges(gnCurrentCompany, 7, "", "", ctxtMainCode.Text, gnCurrentExchange)
            odt = FillData(strsql, gnCurrentExchange)
            If odt.Rows.Count > 0 Then
                grChargesmaster.DataSource = odt.DefaultView
                grvwCharges.OptionsBehavior.Editable = False

                SetGridCaption(grvwCharges)
                With grvwCharges
                    ' A column name absent from the result makes this access throw, and the
                    ' remaining formatting is skipped.
                    .Columns("id").Visible = False
                    .Columns("Amcid").Visible = False
                    .Columns("dpname").Visible = False
                    .Columns("amccode").Visible = False
                    .Columns("maincode").Visible = False
                    .Columns("datecollected").Visible = False
                    .Columns("Description").Width = 280
                    .Columns("Operator").Width = 100
                    .Columns("Depositoty").Width = 100
                    .Columns("cdslsharing").Width = 100
                    ' "0.00" shows two decimals, so a stored 2.5 displays as 2.50.
                    .Columns("CDSLCHARGESHARING").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("CDSLCHARGESHARING").DisplayFormat.FormatString = "0.00"
                    .Columns("CDSLMARKUP").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("CDSLMARKUP").DisplayFormat.FormatString = "0.00"
                    .Columns("DEPOSITORYSHARING").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("DEPOSITORYSHARING").DisplayFormat.FormatString = "0.00"
                    .Columns("DEPOSITORYMARKUP").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("DEPOSITORYMARKUP").DisplayFormat.FormatString = "0.00"
                    .Columns("MARKUP").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("MARKUP").DisplayFormat.FormatString = "0.00"
                    .Columns("SHARING").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("SHARING").DisplayFormat.FormatString = "0.00"
                End With
            Else
                grChargesmaster.DataSource = Nothing
            End If
        Catch ex As Exception
            GeneralException(ex, Me)
        End Try
    End Sub
    Private Sub chargesinput()
        Try
            Me.Cursor = Cursors.WaitCursor
            ostrCriteria = ""
            ' Clears and locks the inputs so the form opens in view mode.
            ocom.LD_ClearControls(Me)
            ocom.LD_EnableChange(Me, False)
            ' Only the Save item is disabled; every other menu item is re-enabled.
            For Each item In BrMainMenu.Items

                If item.Caption = "Save" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next

            ' BindCodeGrid can move the navigator, so the position is saved first and restored
            ' after it.
            ointPosition = dnFillDisplay.Position
            BindCodeGrid()
            dnFillDisplay.Position = ointPosition
            ostrAMcCode = "True"
            ' With no remembered main code, the record at the navigator position is used; at
            ' position 2, for example, row 2 supplies the main code from column 0 and the AMC id
            ' from column 1.
            If ostrMainCode = "" Or ointId.ToString = "" Then
                FillselectedRowdata(odtAMC.Rows(dnFillDisplay.Position)(0).ToString, CInt(odtAMC.Rows(dnFillDisplay.Position)(1)))
            Else
                FillselectedRowdata(ostrMainCode, ointId)
            End If
            BindChargeGrid()

            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            GeneralException(ex, Me)
        End Try
    End Sub
    Private Sub delEditCDSLcodes()
        Try
            Dim strsql As String = ""
            Dim obj As DataTable
            ' Mode 8 takes no filter; only the first row's MASTERFILEUSER is kept, and an empty
            ' result leaves ostrMastFile unchanged.
            strsql = ocdsl.getCDSLCharges(gnCurrentCompany, 8, "", "", "", gnCurrentExchange)
            obj = FillData(strsql, gnCurrentExchange)
            If obj.Rows.Count > 0 Then
                ostrMastFile = obj.Rows(0)("MASTERFILEUSER").ToString
            End If
        Catch ex As Exception
            GeneralException(ex, Me)
        End Try
    End Sub

    Private Sub SaveChargesDetails()
        Try
            Dim strPath As String = ""
            ostrCodeChange = Format(Now, "ddMMMyyyy") & "hhmmss"
            ostrAmcChange = "ADDCDSLCHARGES" & ostrCodeChange
            ' The file is named ADDCDSLCHARGES followed by ostrCodeChange and sits under
            ' gstrAutoPath; any existing file with that name is deleted first.
            strPath = gstrAutoPath & "\" & ostrAmcChange

            If File.Exists(strPath) Then
                Kill(strPath)
            End If
            ' False overwrites the file instead of appending, and Encoding.Default writes in the
            ' system's ANSI code page.
            Using swfile As New StreamWriter(strPath, False, System.Text.Encoding.Default)
            With grvwCharges
                ' Writing stops at the first row whose id is missing or blank, so grid rows after
                ' it are never written.
                For introw As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(introw, "id") Is Nothing Then
                        Exit For
                    End If
                    If ((.GetRowCellValue(introw, "id")).ToString.Trim = "") Then Exit For
                    ostrOperator = ""
                    ' Each of the eleven fields is followed by ChrW(189), so every line ends with
                    ' that separator; the field order is the layout readers of the file depend on.
                    ostrOperator += ((.GetRowCellValue(introw, "id")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "Description")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "CDSLCHARGESHARING")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "CDSLMARKUP")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "DEPOSITORYSHARING")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "DEPOSITORYMARKUP")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "MARKUP")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "SHARING")).ToString.Trim) + ChrW(189)
                    ostrOperator += ((.GetRowCellValue(introw, "cdslsharing")).ToString.Trim) + ChrW(189)
                    ' Unlike the fields above, Operator and Depositoty are written without
                    ' trimming.
                    Dim snonemc As String = CStr(.GetRowCellValue(introw, "Operator"))
                    ostrOperator += snonemc + ChrW(189)
                    Dim sMarkupgr As String = CStr(.GetRowCellValue(introw, "Depositoty"))
                    ostrOperator &= .GetRowCellValue(introw, "Depositoty") + ChrW(189)
                    swfile.WriteLine(ostrOperator)
                Next

            End With
            ' The "$" line closes the list and is written even when no rows were output.
            swfile.WriteLine("$")
            swfile.Close()
            End Using

        Catch ex As Exception
            GeneralException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ties the form to the CDSL charges button on the main form's menu.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMain.mnuCDSLCharges
        End Get
    End Property

End Class
