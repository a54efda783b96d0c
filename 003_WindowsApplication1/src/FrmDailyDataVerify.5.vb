' Compares two vertical grids record by record and paints red any cell whose text differs from the
' matching record in the other grid, where records are matched on their first three columns. The
' form loads data by clearing both grids, taking SQL from the helper and, for Oracle clients,
' tagging and encrypting it before PrepareGrid runs. Export and print act on CurrentGridCtrl,
' which is the grid whose mouse event last opened the popup menu. Option Compare Text makes plain
' '=' string tests case-insensitive, but String.Equals calls stay case-sensitive.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Common.ClassCommon
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events
Imports System.IO
Imports System.IO.Path
Imports System.Globalization
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars


Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration Private vars applicable to form"
    Private _mrptHelper As ReportHelper
    Private mFrmDailydataverify_Helper As FrmDailydataverify_Helper
    Private _mtooltipCtrl As CCMToolTipCtrl
    ''' <summary>
    ''' Whole data set used by ShowPreviewExportAll; it is disposed in Finalize.
    ''' </summary>
    Private mDataVerify1 As DataTable
    ''' <summary>
    ''' While True, IsCustomDrawRequired returns False, so no cells are highlighted.
    ''' </summary>
    Private _CellPaint As Boolean

#End Region

#Region "User draw procedure"
    Private Sub VgrConDataVerify1_CustomDrawRowValueCell(sender As Object, e As CustomDrawRowValueCellEventArgs)

        Dim firstSR As Object
        Dim secondSR As Object
        Dim thirdSR As Object

        ' Check if we should perform custom drawing for this cell.
        If IsCustomDrawRequired(sender, e) = False Then Exit Sub

        ' Get the values in the first, second and third columns of the current record.
        firstSR = TryCast(sender.DataSource, DataTable).Rows(e.RecordIndex)(0)
        ' The first three columns form the key that pairs this record with a row in the other
        ' grid, for example (A, B, C) in grid 1 with (A, B, C) in grid 2.
        secondSR = TryCast(sender.DataSource, DataTable).Rows(e.RecordIndex)(1)
        thirdSR = TryCast(sender.DataSource, DataTable).Rows(e.RecordIndex)(2)


        'Datasource should be a datatable 
        Dim FoundRow As Object = (From row In TryCast(GetCurrentGridControl(CType(sender, VGridControl)).DataSource, DataTable).Rows
                                  Where row(0) = firstSR And row(1) = secondSR And row(2) = thirdSR
                                  Select row).FirstOrDefault()

        ' FirstOrDefault takes the first row of the other grid whose three key values are equal to
        ' this record's, compared case-insensitively under Option Compare Text. With no such row,
        ' the cell keeps its default drawing.
        If FoundRow IsNot Nothing Then
            PerformCustomDraw(FoundRow, e)
        End If


    End Sub
    'Function do special drawing

    Private Sub DoCustomDraw(e As CustomDrawRowValueCellEventArgs)

        If IsDBNull(e.CellText) Then
            Exit Sub
        End If
        ' Writes the cell text again in the appearance colour and font, because the gradient fill
        ' in PerformCustomDraw covers the cell.
        Using SBrush As New SolidBrush(e.Appearance.ForeColor)
            e.Graphics.DrawString(e.CellText, e.Appearance.Font, SBrush, e.Bounds)
        End Using
    End Sub

    ''' <summary>
    ''' Both sides are trimmed and then compared with String.Equals, which is case-sensitive. For
    ''' example, " 12" and "12" match and nothing is drawn, while "12" and "13" differ and get a
    ''' left-to-right gradient from the back colour to red.
    ''' </summary>
    Private Sub PerformCustomDraw(viewDRaw As Object, e As CustomDrawRowValueCellEventArgs)
        If IsDBNull(e.CellText) Then
            Exit Sub
        End If
        If viewDRaw(e.Row.Properties.FieldName).ToString.Trim.Equals(e.CellText.Trim) = False Then
            Using brush As New System.Drawing.Drawing2D.LinearGradientBrush(
            e.Bounds, e.Appearance.BackColor, Color.Red, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                'Graphics, and perform the custom drawing on the cell using the brush.
                e.Graphics.FillRectangle(brush, e.Bounds)
            End Using
            DoCustomDraw(e)

        End If
    End Sub

    ''' <summary>
    ''' Records which grid raised the event so that FetchGridDatasource checks that grid, then opens
    ''' the menu at the mouse position in screen coordinates.
    ''' </summary>
    Private Sub PopUpShowGrid(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim currentGridView As VGridControl = TryCast(sender, VGridControl)
        CurrentGridCtrl = currentGridView
        mnuPopUpgrid.ShowPopup(currentGridView.PointToScreen(e.Location))

    End Sub

#End Region

#Region "Private function"


    Private Sub ShowPreviewExportAll()
        'PREPARE FOR EXPORT ALL
        vGrExportAlldata.DataSource = Nothing
        ' A Nothing table and an empty table both stop the export with the no-data message.
        If mDataVerify1 Is Nothing OrElse mDataVerify1.Rows.Count = 0 Then
            engine.ShowMessageBoxInfo(gCON.MessageNoData, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Exit Sub
        End If
        vGrExportAlldata.DataSource = mDataVerify1

        'SET REPORT SOURCE EXPORT IS GRID
        _mrptHelper.GridViewToExport = vGrExportAlldata

        'PERFORM EXPORT FILE
        _mrptHelper.ExportFile(False, Nothing, Nothing, Nothing, Nothing, gCON.OutputTypeExportGrid)


    End Sub

    ''' <summary>
    ''' Returns True only when FetchGridDatasource accepts the current grid. The same result enables
    ''' Export and Print, and any exception is shown and gives False.
    ''' </summary>
    Private Function FetchingData() As Boolean
        Try


            VgrConDataVerify1.DataSource = Nothing
            VgrConDataVerify2.DataSource = Nothing

            Dim sqlString As String = streamSQLdata()

            If gClientOraDB = ClientDB.Oracle Then
                ' For Oracle clients, gWindowsUserID is replaced by a Rnd() value in [0,1) as text
                ' and appended as the last line of the SQL before it is encrypted.
                gWindowsUserID = CStr(Rnd())
                sqlString = sqlString + vbCrLf + gWindowsUserID
                Logger.WriteLog(LogCategory.Debug, "--Nginx startup sql string total = " & sqlString)
                sqlString = CommonCryptoEngine.EncryptSql(sqlString, "False")
                Logger.WriteLog(LogCategory.Debug, "--Nginx startup encrypted sqlquery = " & sqlString)
            End If

            'Send transaction query
            PrepareGrid(sqlString)

            Dim NeedEnableBtn As Boolean = FetchGridDatasource(Nothing, Nothing)
            cmdExport.Enabled = NeedEnableBtn
            cmdPrint.Enabled = NeedEnableBtn
            Return (NeedEnableBtn)

        Catch ex As Exception
            engine.ShowErrorProcess(ex, Me)
            Return (False)
        End Try
    End Function


    ''' <summary>
    ''' Returns the other grid, not the one passed in: grid 2 gives grid 1, and any other control
    ''' gives grid 2.
    ''' </summary>
    Private Function GetCurrentGridControl(currForm As VGridControl) As VGridControl
        Dim vgView As VGridControl = IIf(currForm.Equals(VgrConDataVerify2), _
                                 VgrConDataVerify1,
                                 VgrConDataVerify2)
        Return vgView
    End Function

    ''' <summary>
    ''' Each clause starts with " and " so it can be added to an existing WHERE. An empty column
    ''' name skips its clause. The owner clause needs a non-empty combo value. The date clause is
    ''' added only when either date is not today, as an inclusive BETWEEN using MM/dd/yyyy in the
    ''' invariant culture.
    ''' </summary>
    Private Function FillconditionHelper(FirstCod As String, SecondCod As String) As String
        Dim conditionHelper As String = String.Empty

        If chkcboOwnCode.EditValue.ToString.Equals(String.Empty) = False AndAlso FirstCod.Equals(String.Empty) = False Then
            conditionHelper &= " and " & FirstCod & " in ('" & GetOwnComboboxEditValuesBackWithQuot() & "')    "
        End If

        If (dtxtDatefrom.DateTime.Date <> Today.Date Or dtxtDateTo.DateTime.Date <> Today.Date) AndAlso SecondCod.Equals(String.Empty) = False Then
            conditionHelper &= " and " & SecondCod & " between To_Date('" & dtxtDatefrom.DateTime.Date.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "', 'MM/dd/yyyy') and To_Date('" & dtxtDateTo.DateTime.Date.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "', 'MM/dd/yyyy') "

        End If

        Return conditionHelper
    End Function
    Private Function streamSQLdata() As String
        Return mFrmDailydataverify_Helper.streamSQLdata()
    End Function

    ''' <summary>
    ''' The result depends only on the date check.
    ''' </summary>
    Private Function CheckEnableButton() As Boolean

        If CheckValidDateinput() = False Then
            Return False
        End If

        Return True
    End Function

    'Get current grid source grab datatable
    Private Function FetchGridDatasource(Optional _message As String = Nothing, Optional gvControl As VGridControl = Nothing) As Boolean

        ' With no grid passed and no CurrentGridCtrl, this returns True. A grid with no DataSource
        ' shows the message (by default gCON.MessageNoData) and returns False. A bound but empty
        ' table still passes.
        If gvControl Is Nothing Then
            gvControl = CurrentGridCtrl
        End If


        If gvControl Is Nothing Then 'no Current grid here
            Return True
        End If

        _message = IIf(_message Is Nothing, gCON.MessageNoData, _message)

        'Check the gridviewsource                
        If gvControl.DataSource Is Nothing Then '"No Data in current grid to export")            
            engine.ShowMessageBoxInfo(_message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return (False)
        End If

        Return (True)

    End Function

    Private Function CheckValidDateinput() As Boolean
        'Check Date From Value
        If dtxtDatefrom.DateTime.Date > dtxtDateTo.DateTime.Date Then
            ' Equal dates pass. When From is later than To, the tooltip points at the From editor.
            _mtooltipCtrl.ShowToolTip(dtxtDatefrom, "Input Date From Value > Date To Value", Nothing, ToolTipLocation.LeftCenter, False)
            Return False
        End If
        'Check Date To Value
        If dtxtDateTo.DateTime.Date < dtxtDatefrom.DateTime.Date Then
            _mtooltipCtrl.ShowToolTip(dtxtDateTo, "Input Date To Value < Date From Value", Nothing, ToolTipLocation.LeftCenter, False)
            Return False
        End If

        Return True

    End Function

    'Is Custom Draw Required
    Private Function IsCustomDrawRequired(sender As Object, e As CustomDrawRowValueCellEventArgs) As Boolean
        ' Drawing is skipped during initialization, when the sender is not bound to a DataTable,
        ' when the other grid has no DataSource, when _CellPaint is set, for rows whose
        ' XtraRowTypeID is not 1, and for the four listed fields, which are never compared.
        If Me.IsInitializing Then Return False
        If TryCast(sender.DataSource, DataTable) Is Nothing Then Return False
        If GetCurrentGridControl(CType(sender, VGridControl)).DataSource Is Nothing Then Return False
        If _CellPaint Then Return False
        'Check XtraRowType and FieldName , and then after apply custom drawing
        If CType(e, CustomDrawRowEventArgs).Row.XtraRowTypeID <> 1 Then Return False
        If CType(e, CustomDrawRowEventArgs).Row.Properties.FieldName.Equals("N_REQU_NO") Or CType(e, CustomDrawRowEventArgs).Row.Properties.FieldName.Equals("N_YEAR") Or CType(e, CustomDrawRowEventArgs).Row.Properties.FieldName.Equals("N_SURVEY_TIME") Or CType(e, CustomDrawRowEventArgs).Row.Properties.FieldName.Equals("C_BIRTH_DAY") Then
            Return False
        End If
        Return True

    End Function

#End Region

#Region "Other supplement function"

    ''''''If dont want to show checkbox edit at lookup in row, use this procedure and dont forget to edit String property at the self checkedcombobox in LookupProperty 
    ''''''When Editvalue is change
    ''''''Get string and replace it if any comma chars in Editvalue
    ''''''Replace comma to quot
    Friend Function GetOwnComboboxEditValuesBackWithQuot() As String
        ' Doubles single quotes so values stay inside SQL literals, then replaces
        ' CON_STR_SEPERATOR_ with CON_STR_RATOR_. FillconditionHelper wraps the result in ('...').
        Dim _result As String = String.Empty
        _result = chkcboOwnCode.EditValue.ToString().Replace("'", "''").Replace(CON_STR_SEPERATOR_, CON_STR_RATOR_)
        Return _result
    End Function

#End Region

    Protected Sub Finalize()
        ' Disposes the report helper, drops the helper reference and disposes the verify table
        ' only if one was loaded.
        _mrptHelper.Dispose()
        mFrmDailydataverify_Helper = Nothing
        If mDataVerify1 IsNot Nothing Then mDataVerify1.Dispose()
        mDataVerify1 = Nothing
    End Sub
End Class
