' Option Compare Text makes the = and <> string tests here ignore case, so strMPage = "Edit" also
' matches "edit". The form lists master codes for the chosen firms and fills the navigator's
' display list and the instrument type lookup. It also undoes an unsaved edit. Each loader builds
' SQL through Main.getBravaNixsMast with a mode number (3 to 6), runs it through
' CommonClass.FillCombo and binds the resulting DataTable to a control. The shared fields strMPage
' and strSelBox decide where the firm list comes from, and dtDisplay, which getCheck fills, is
' what CancelChanges reloads from. Every method sends its exceptions to
' CommonFunctions.ErrorManage instead of throwing.
Option Compare Text

Imports System.Security.Permissions
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils.Menu
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.CodeParser
Imports CCMService.Entity
Imports CCMService.Common

Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the SQL text for each mode used in this form.
    ''' </summary>
    Dim Main As clsLdmasterdetails
    Dim objCom As LDcommonFunctions
    ''' <summary>
    ''' Rows behind the dnFillDisplay navigator, filled by getCheck and reread by CancelChanges; it
    ''' stays Nothing until getCheck runs.
    ''' </summary>
    Dim dtDisplay As DataTable
    Dim strDisplay As String
    ''' <summary>
    ''' Current page mode, compared with "Add" and "Edit" and cleared on cancel.
    ''' </summary>
    Dim strMPage As String
    ''' <summary>
    ''' Comma-separated firm list used when not in Edit mode, usually ending in a comma.
    ''' </summary>
    Dim strSelBox As String
    ''' <summary>
    ''' dtMaincodeGrid is cleared rather than created in getcheckcolumns, so it must already exist
    ''' before that method runs.
    ''' </summary>
    Dim dtSelect, dtMaincodes, dtMaincodeGrid As DataTable

    Private Sub getcheckcolumns()
        Try
            Dim strSQLQuery, strSelField, strFirm As String
            strSQLQuery = ""
            strSelField = ""
            strFirm = ""
            ' In Edit mode the firms come from the check combo, otherwise from strSelBox.
            If strMPage = "Edit" Then
                strFirm = ChkCmbFirmName.EditValue.ToString.Replace(",", ",")
            Else
                strFirm = strSelBox
            End If
            ' Drops one trailing comma, so "A,B," becomes "A,B" before it goes to the mode 3
            ' query.
            If strFirm.EndsWith(",") Then
                strFirm = strFirm.Substring(0, strFirm.Length - 1)
            End If
            strSQLQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 3, "", strFirm, "", CommonFunctions.strLoginUser)
            dtMaincodes = CommonClass.FillCombo(strSQLQuery, CommonFunctions.strLDConnection, CommonFunctions.strDBProvider,
                                                CommonFunctions.arrConnections(0), strSelField, CommonFunctions.strLoginUser)
            ' Both rows and columns are cleared so the grid schema is rebuilt from scratch on
            ' every call.
            dtMaincodeGrid.Rows.Clear()
            dtMaincodeGrid.Columns.Clear()
            'Adding Columns
            Dim LcolCode As New DataColumn
            Dim LcolDesc As New DataColumn
            Dim LcolStatus As New DataColumn
            Dim LcolSource As New DataColumn
            Dim LcolMetalSource As New DataColumn
            Dim LcolSize As New DataColumn
            Dim LcolRegion As New DataColumn
            LcolCode = New DataColumn("icpcode", System.Type.GetType("System.String"))
            LcolDesc = New DataColumn("icpdesc", System.Type.GetType("System.String"))
            LcolStatus = New DataColumn("status", System.Type.GetType("System.String"))
            LcolSource = New DataColumn("opaque", System.Type.GetType("System.String"))
            LcolMetalSource = New DataColumn("metalsource", System.Type.GetType("System.String"))
            LcolSize = New DataColumn("size", System.Type.GetType("System.String"))
            LcolRegion = New DataColumn("region", System.Type.GetType("System.String"))
            dtMaincodeGrid.Columns.Add(LcolCode)
            dtMaincodeGrid.Columns.Add(LcolDesc)
            dtMaincodeGrid.Columns.Add(LcolStatus)
            dtMaincodeGrid.Columns.Add(LcolSource)
            dtMaincodeGrid.Columns.Add(LcolMetalSource)
            dtMaincodeGrid.Columns.Add(LcolSize)
            dtMaincodeGrid.Columns.Add(LcolRegion)
            Dim dr As DataRow
            dr = dtMaincodeGrid.NewRow()
            For ta As Integer = 0 To dtMaincodes.Rows.Count - 1
                ' The five values fill the first five columns in order, so "W" and "Y" land in
                ' metalsource while size and region stay null. Each code gets one W row and one Y
                ' row, so three codes give six grid rows.
                Dim row As DataRow = dtMaincodeGrid.Rows.Add(New Object() {dtMaincodes.Rows(ta).Item("icpcode").ToString, "0",
                                                                         "0", "0", "W"})
                Dim row1 As DataRow = dtMaincodeGrid.Rows.Add(New Object() {dtMaincodes.Rows(ta).Item("icpcode").ToString,
                                                                          "0", "0", "0", "Y"})
            Next
            ' Setting the DataSource to Nothing first makes the grid rebind to the rebuilt schema.
            grConDerivativesMaster.DataSource = Nothing
            grConDerivativesMaster.DataSource = dtMaincodeGrid
            CommonFunctions.FormatIssue(grVwDerivativesMast)
            If strMPage = "Add" Then
                Dim strMainQuery, MaincodesField As String
                Dim dtSelCodes As DataTable
                strMainQuery = ""
                MaincodesField = ""
                ' In Add mode, mode 4 loads the saved selections for strDisplay so they can be
                ' laid over the fresh grid.
                strMainQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 4, strDisplay, "", "", CommonFunctions.strLoginUser)
                dtSelCodes = New DataTable
                dtSelCodes = CommonClass.FillCombo(strMainQuery, CommonFunctions.strLDConnection, CommonFunctions.strDBProvider,
                                                   CommonFunctions.arrConnections(0), MaincodesField, CommonFunctions.strLoginUser)
                If Not dtSelCodes Is Nothing Then
                    If dtSelCodes.Rows.Count > 0 Then
                        For rowIndex As Integer = 0 To dtSelCodes.Rows.Count
                            ' The check editor stores 1 for checked and 0 for unchecked, and shows
                            ' a null as grayed.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                                .NullText = CStr(0D)
                            End With

                            ' Below code for compare 2 datatables
                            Dim result = From tableA As DataRow In dtMaincodeGrid.Rows
                                         Join tableB In dtSelCodes.AsEnumerable()
                                         On tableA("icpcode") Equals tableB("icpcode") And tableA("metalsource") Equals tableB("metalsource")
                                         Select tableA

                            For Each rowFillCol As DataRow In result.ToList()
                                ' First takes the first saved row with the same key, so if
                                ' duplicate saved rows exist only the first one's values are
                                ' copied.
                                Dim matchRow As DataRow = dtSelCodes.AsEnumerable().First(Function(r) r("icpcode").Equals(rowFillCol("icpcode")) AndAlso r("metalsource").Equals(rowFillCol("metalsource")))
                                rowFillCol("status") = matchRow.Item("status").ToString
                                rowFillCol("opaque") = matchRow.Item("opaque").ToString
                                rowFillCol("size") = matchRow.Item("size").ToString
                            Next
                            grConDerivativesMaster.DataSource = dtMaincodeGrid
                            CommonFunctions.FormatIssue(grVwDerivativesMast)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            CommonFunctions.ErrorManage(ex, Me)
        End Try
    End Sub

    Private Sub getCheck()
        Try
            Dim strSQLQuery As String = ""
            Dim strSelField As String = ""
            strSQLQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 5, "", "", "", CommonFunctions.strLoginUser)
            ' The result replaces dtDisplay, which CancelChanges later uses to reload the first
            ' record.
            dtDisplay = CommonClass.FillCombo(strSQLQuery, CommonFunctions.strLDConnection, CommonFunctions.strDBProvider,
                                              CommonFunctions.arrConnections(0), strSelField, CommonFunctions.strLoginUser)
            dnFillDisplay.DataSource = dtDisplay
        Catch ex As Exception
            CommonFunctions.ErrorManage(ex, Me)
        End Try

    End Sub

    Private Sub getChkCmbValues()
        Try
            Dim strSQLQuery As String = ""
            Dim strSelField As String = ""
            Dim strFirm As String = CStr(ChkCmbFirmName.EditValue)
            strFirm = String.Format("", strFirm.Replace(",", ""))
            ' Split keeps the empty part after a trailing comma, so "A,B," gives three parts and a
            ' lone "A" gives one.
            Dim arrFirms As String() = Split(strSelBox, ",", -1, CompareMethod.Text)
            ' The unfiltered mode 6 query is the default, and the branches below replace it only
            ' when a firm filter applies.
            strSQLQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 6, "", "", "", CommonFunctions.strLoginUser)
            If strMPage = "Edit" Then
                If strFirm.EndsWith(",") Then
                    strSQLQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 6, "", "", strFirm.Substring(0, strFirm.Length - 1), CommonFunctions.strLoginUser)
                    strSQLQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 6, "", "", strFirm.Substring(0, strFirm.Length - 1), CommonFunctions.strLoginUser)
                End If
            Else
                If strSelBox <> "" Then
                    If arrFirms.Length > 1 Then
                        ' With more than one part, the last character of strSelBox (the trailing
                        ' comma) is cut off before it is passed as the filter.
                        strSQLQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 6, "", "",
                                                                String.Format("", strSelBox.Substring(0, strSelBox.Length - 1).Replace(",", "")),
                                                                CommonFunctions.strLoginUser)
                    Else
                        strSQLQuery = Main.getBravaNixsMast(CommonFunctions.strLDSchema, 6, "", "", String.Format("", strSelBox), CommonFunctions.strLoginUser)
                    End If
                End If
            End If
            With LeInstrumentType
                ' The lookup is rebound on every call, so the instrument list follows the current
                ' firm selection.
                .Properties.DataSource = CommonClass.FillCombo(strSQLQuery, CommonFunctions.strLDConnection, CommonFunctions.strDBProvider,
                                                               CommonFunctions.arrConnections(0), strSelField, CommonFunctions.strLoginUser)
                .Properties.DisplayMember = ""
                .Properties.ValueMember = ""
                .SelectedText = CStr(1)
            End With
        Catch ex As Exception
            CommonFunctions.ErrorManage(ex, Me)
        End Try
    End Sub

    Private Sub CancelChanges()
        Try
            ' Nothing is reset unless the user answers Yes.
            If XtraMessageBox.Show("", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                GrVwFirmNumber.Columns("").OptionsColumn.AllowEdit = True
                strMPage = ""
                dnFillDisplay.Enabled = True
                ' Turns the form's editable controls back to read-only and resets the toolbar,
                ' returning the form to browse mode.
                objCom.LD_EnableChange(Me, False)
                objLDToolBar.LD_EnableDisableToolBar(LDBarManager, "")
                ' Reloads the details of the first display row. dtDisplay must already be filled
                ' by getCheck, or the exception goes to ErrorManage.
                If dtDisplay.Rows.Count > 0 Then
                    getMainDetails(CStr(dtDisplay.Rows(0)("maincode")), CStr(dtDisplay.Rows(0)("")))
                    getFirmDetails(CStr(dtDisplay.Rows(0)("maincode")), CStr(dtDisplay.Rows(0)("")))
                End If
                ' Restores the firm combo text from the first vid in dtSelect, which must already
                ' be loaded.
                If dtSelect.Rows.Count > 0 Then ChkCmbFirmName.Text = dtSelect.Rows(0)("vid").ToString.Trim
            End If
        Catch ex As Exception
            CommonFunctions.ErrorManage(ex, Me)
        End Try
    End Sub

End Class
