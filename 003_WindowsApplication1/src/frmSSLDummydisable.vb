' Lists the visible field-template rows for the user's sub-group in a grid where only the default
' value is editable, as a check box. Saving writes the rows to a pipe-delimited text file and
' passes that file to LoadTextFile. Toolbar clicks are routed through private events: load and
' "FR" raise filldata to fill the grid, "FS" raises SaveToolClick to export and load the file, and
' "FE" raises CloseToolClick to confirm and tear the form down. The check-box editor must be set
' up at load before filldata assigns it to the DEFAULT_VALUE column.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports CCMService.Common
Imports TORVEDOR
Imports System.IO
Imports System.Runtime.InteropServices
Imports CCMService.Authentication
Imports System.Data.OleDb
Imports System.IO.Path
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports CCMService.Entity
Imports System.ServiceModel.Security

Public Class frmSSLDummydisable
    Private clstoolbar As New LDToolBar
    Private dtbTemplateDetails As New DataTable
    Private dtbFieldList As DataTable
    Private objValidate As clsValidate
    Private objclsLD As New LDcommonFunctions
    Private objToolTip As New CCMToolTipCtrl
    Private strQuery As String
    Private bPermanant As Boolean
    Private bLOAD As Boolean
    Private strFieldId As String = ""
    Private strFieldCaption As String = ""
    Private strDefaultValue As String = ""
    Private chrSeparator As Char = ChrW(0)
    ''' <summary>
    ''' Declared As Object, so the property settings made in the Load handler are resolved late
    ''' bound; the same instance becomes the DEFAULT_VALUE column's editor.
    ''' </summary>
    Private ChkboxEditcolumn As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Private Event filldata()
    Private Event SaveToolClick()
    Private Event CloseToolClick()
    Private Event AuthorizeToolClick()

#Region "Form Load"
    ''' <summary>
    ''' Every close request is cancelled while bPermanant is False, so closing works only through
    ''' the toolbar path that sets it.
    ''' </summary>
    Private Sub frmSSLDummydisable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (bPermanant = False) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmSSLDummydisable_CloseButtonClick() Handles Me.CloseToolClick
        If (DevExpress.XtraEditors.XtraMessageBox.Show("Do you wish to Close ?", ("Close - " + Me.Text), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then

            ' Setting the flag first lets the FormClosing handler allow the Close call below;
            ' re-enabling the menu item lets the form be opened again.
            bPermanant = True
            bLOAD = True

            objclsLD.LD_EnableChange(Me, True)
            With frmMenu
                .mnuSetDummyFields.Enabled = True
            End With
            objclsLD = Nothing
            clstoolbar = Nothing
            dtbTemplateDetails = Nothing
            Me.Dispose()

            GC.Collect()

            Me.Close()
        End If
    End Sub


    Private Sub dispalydefaultvalueus() Handles Me.filldata
        Try
            Dim sCols As String = ""
            Dim strclient As String = ""
            Dim dtbTemp As New DataTable
            sCols = ""
            sCols &= "SELECT "
            sCols &= "FIELD_ID,"
            sCols &= "FIELD_CAPTION," & _
            "CASE WHEN DEFAULT_VALUE IS NULL THEN DATA_TYPE ELSE DEFAULT_VALUE END AS DEFAULT_VALUE," & _
            "FIELDVALUE"
            sCols &= " From Common.FIELD_TEMPLATE WHERE (IS_VISIBLE=1 AND SYSTEM_NAME='SS')"

            ' Single quotes are doubled inside the literal, so a value A'B is sent as A''B.
            sCols &= " AND SUB_GROUP='" & Convert.ToString(garrUserDetails(16)).Replace("'", "''") & "'"

            ' Numeric ordering places FIELD_ID "10" after "9" rather than after "1".
            sCols = sCols + " ORDER BY to_number(FIELD_ID)"

            ' For this instance a random comment is appended, so the text differs on each call
            ' without changing the result, and the query is logged before and after encryption.
            If gstrMAIN_DB_INSTANCE = "POBG" Then
                gstrRandomKey = CStr(Rnd())
                sCols = sCols & " --" & gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "SQL Query : " & sCols)
                sCols = CommonCryptoEngine.EncryptSql(sCols, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL Query : " & sCols)
            End If

            dtbTemp = SelectData(sCols, gstrMAIN_DB_INSTANCE)
            If Not dtbTemp Is Nothing Then
                If dtbTemp.Rows.Count > 0 Then
                    GrConColumns.DataSource = dtbTemp.DefaultView
                    grvwColumns.BestFitColumns()
                    grvwColumns.Columns("DEFAULT_VALUE").Caption = "Default Value"
                    grvwColumns.Columns("FIELD_CAPTION").Caption = "Fields"
                    grvwColumns.Columns("FIELDVALUE").Visible = False
                    grvwColumns.Columns("FIELD_ID").Visible = False
                    ' Every column is made read-only here, and DEFAULT_VALUE alone is reopened
                    ' below, so only the check box can be edited.
                    For Count As Integer = 0 To grvwColumns.Columns.Count - 1
                        grvwColumns.Columns(Count).OptionsColumn.ReadOnly = True
                    Next
                    grvwColumns.Columns("DEFAULT_VALUE").ColumnEdit = ChkboxEditcolumn

                    grvwColumns.Columns("DEFAULT_VALUE").OptionsColumn.ReadOnly = False
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub dispalydefaultvalueusd() Handles Me.SaveToolClick
        Dim sheader As String = "Department_Field_Template "
        Dim sfilename As String
        Dim dtNow As Date
        dtNow = Now
        ' The name carries a timestamp down to the second, and the writer opens with append set to
        ' False, so a second save in the same second overwrites the earlier file.
        sfilename = sheader & dtNow.ToString("ddMMyyyyHHmmss") & ".txt"
        Dim objStreamWriter As StreamWriter
        objStreamWriter = New StreamWriter(Active_Text_Path + "\" + sfilename, False, System.Text.Encoding.Default)
        Try
        Dim sline As String = ""
        For row As Integer = 0 To grvwColumns.RowCount - 1
            ' Each grid row becomes one line with three fields, each followed by a pipe; a row
            ' with 1, A and 3 writes "1|A|3|".
            sline = sline + grvwColumns.GetRowCellValue(row, "DEFAULT_VALUE").ToString().Trim() + "|" + grvwColumns.GetRowCellValue(row, "FIELDVALUE").ToString().Trim + "|" + grvwColumns.GetRowCellValue(row, "FIELD_ID").ToString().Trim + "|"
            objStreamWriter.WriteLine(sline)
            sline = ""
        Next
        ' A closing marker line follows the data rows.
        sline = "EndTemplate"
        objStreamWriter.WriteLine(sline)
        Finally
            ' The writer is closed even when reading a cell throws, so the file handle is released
            ' before the existence check.
            objStreamWriter.Close()
        End Try

        If IsFileExists(Active_Text_Path, sfilename) = False Then
            Exit Sub
        End If
        Dim arrColHeader As New ArrayList
        arrColHeader.Add("FCL")
        arrColHeader.Add("Dummy Field")
        arrColHeader.Add("FILENAME:" + sfilename)
        arrColHeader.Add("IMPFILE:" + impFile)
        Dim sReturn As String = LoadTextFile(Me.Name, arrColHeader, gstrServerUN_PW, gstrGen_DB_Instance, rbparavalues(0), 1)
        WaitForm.Instance("Done", Nothing) = False
        ' The first two characters are a status, with "OK" meaning success; the rest is shown in
        ' both cases, so "OKLoaded" displays "Loaded".
        If (sReturn.Substring(0, 2) <> "OK") Then
            XtraMessageBox.Show(sReturn.Substring(2), ("Dummy Fields - " + Me.Text), MessageBoxButtons.OK)
        Else
            Dim dlgResult As DialogResult

            dlgResult = XtraMessageBox.Show(sReturn.Substring(2), ("Dummy Fields - " + Me.Text), MessageBoxButtons.OK)
            arrColHeader.Clear()
        End If

    End Sub
    Private Sub frmMatrixITRNTValueMapping_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The close button is disabled alongside the FormClosing guard, leaving the toolbar as the
        ' way out.
        objclsLD.LD_DisableCloseButton(Me.Handle)
        Dim sCols As String = ""
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = ImgBankMaster
            Dim arr As New ArrayList
            Dim sHide As String = ""
            With arr
                .Add("FS")  'Save
                .Add("FE")  'Close
                .Add("FRE")     'Reject
                .Add("FRA")    'Authorize
            End With
            ' The toolbar is built from these item names, which brMainMenu_ItemClick matches to
            ' raise its events.
            clstoolbar.LD_ToolBar(Me, brMainMenu, Bar2, arr)
            objclsLD.LD_EnableChange(Me, False)
            ' Checked stores "1"; unchecked and grayed store "0", and a null cell is drawn grayed
            ' with the text "0".
            With ChkboxEditcolumn
                .ValueChecked = "1"
                .ValueUnchecked = "0"
                .ValueGrayed = "0"
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = "0"
            End With
            RaiseEvent filldata()
        Catch ex As Exception
            ShowErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            Select Case e.Item.Name
                Case "FS" : RaiseEvent SaveToolClick()
                Case "FR" : RaiseEvent filldata()
                Case "FRA" : RaiseEvent AuthorizeToolClick()
                Case "FE" : RaiseEvent CloseToolClick()
            End Select
        Catch ex As Exception
            ShowErrorMsg(ex, Me)
        End Try
    End Sub


#End Region

End Class
