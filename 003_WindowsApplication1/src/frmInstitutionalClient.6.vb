' Saves an institutional client's settings when the toolbar save event fires, but only after the
' user answers Yes to a confirmation box. It first queries a data table, then writes one delimited
' text line per grid row, merging grid cells with the first matching table row. Once that file is
' closed it is uploaded, and only after a successful upload does it send a list of prefixed form
' values, including mcTransferFileName, in a single call. The two-character status at the front of
' the reply decides which message is shown and whether the form is reloaded and locked. Option
' Compare Text makes every = and <> string test below case-insensitive, including the flag check
' and both status checks.
Option Compare Text
Option Explicit On

Imports System.Xml.Schema
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography.X509Certificates

Imports DevExpress.Pdf.Native
Imports System.Data.Common
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmInstitutionalClient
    ''' <summary>
    ''' Runs as the handler for ToolbarSaveClicked. The steps must stay in order: query, then file,
    ''' then upload, then the save call. The list sent at the end names the file by
    ''' mcTransferFileName, so that file has to be fully written and uploaded before the call. Any
    ''' exception raised on the way ends in the single Catch at the bottom.
    ''' </summary>
    Private Sub SaveInstitutionalClientDetails() Handles Me.ToolbarSaveClicked
        Try

            Dim resultvalue As String
            ' The caption is the looked-up text 1127371 joined to the form's title. Every later
            ' message box in this method builds its caption the same way.
            resultvalue = DevExpress.XtraEditors.XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1896365), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) & Me.Text, MessageBoxButtons.YesNoCancel)
            ' Only a Yes answer does any work. No and Cancel fall through to the empty branches at
            ' the end and change nothing.
            If resultvalue = DialogResult.Yes Then
                Dim strArraylist As ArrayList = New ArrayList()
#Region "Generate text file for excel file"
                Dim filepath As String = ""
                Dim str As String
                Dim strnow As String = ""
                Dim strinfo As String
                ' Builds the local file name from one looked-up prefix and the current time,
                ' formatted with format string 3699805. strnow is still empty here, so appending
                ' it adds nothing.
                filepath = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694238) & Now.ToString(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3699805)) & strnow
                ' Builds the name passed to the upload and to the save list. It uses a different
                ' looked-up prefix from filepath but the same time format. It is a form field, so
                ' it stays set after this method returns.
                Me.mcTransferFileName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694259) & Now.ToString(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3699805)) & strnow
                Dim dt As DataTable = Nothing
                Dim strfetch = ""
                ' The query text is built in pieces: two fixed pieces, then the key value and the
                ' firm value, each placed between looked-up opening and closing text.
                strfetch = strfetch & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4654727)
                strfetch = strfetch & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655125)
                ' Doubling each single quote keeps a quote inside the key value from closing the
                ' quoted literal early. For example, O'Neil becomes O''Neil.
                strfetch = strfetch & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2457484) & Replace(CStr(Me.c98e99ca44c2b6e07622b7ac335a51005), "'", "''") & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
                ' The firm name comes from the lookup editor's EditValue. If no firm is chosen,
                ' EditValue may be Nothing, and the ToString call would then throw into the Catch.
                strfetch = strfetch & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2457593) & Replace(Me.leldfirmname.EditValue.ToString, "'", "''") & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(14452)

                Dim qry As String
                ' Compares the shared flag with looked-up text 38015, case-insensitively because
                ' of Option Compare Text. When they match, the query is extended, logged and then
                ' replaced by its encrypted form.
                If A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                    ' Rnd returns a Single in the range from 0 up to, but not including, 1. It is
                    ' stored on the shared field before being appended, so the same value is still
                    ' there after this method.
                    A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                    strfetch = strfetch & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & A.c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                    Logger.WriteLog(LogCategory.Z_NOTSUREUSAGE, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & strfetch)
                    ' EncryptSql is called with key text 38056, and strfetch now holds its result.
                    ' That result, not the readable query, is what QueryDataTable receives. The
                    ' two log writes record the text before and after this step.
                    strfetch = CommonCryptoEngine.EncryptSql(strfetch, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                    Logger.WriteLog(LogCategory.Z_NOTSUREUSAGE, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & strfetch)
                End If
                ' Fetches dt once, before the file loop, using the stored login name, password and
                ' first data string. The loop's dt.Select lookups depend on this table, and the
                ' same flag checked above is passed along too.
                dt = A.DatabaseCalls.QueryDataTable(strfetch, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginUserName, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginPassword, A.c7f04194d4a9fa2e68032f4981205acf0.mcDataStrings(0), qry, A.c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)


                ' Append is False, so an existing file with the same name is overwritten.
                ' Encoding.Default writes in the system's default code page. The folder and file
                ' name are joined as plain strings with no separator added between them.
                Using sw As New StreamWriter(A.c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder & filepath, False, System.Text.Encoding.Default)
                ' Walks the visible grid rows by index. With zero rows the loop body never runs,
                ' but the trailing line after the loop is still written.
                For ic As Integer = 0 To GrvwInstitutional.RowCount - 1
                    ' row holds the whole grid view, not one row. Each cell is read through
                    ' GetRowCellValue with the index ic and a column name.
                    Dim row As DevExpress.XtraGrid.Views.Grid.GridView = GrvwInstitutional
                    ' Stops at the first row whose key cell is blank after trimming, and no later
                    ' rows are written. For grid keys "K1", "", "K2", only the K1 line reaches the
                    ' file.
                    If row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1438561)).ToString.Trim = "" Then
                        Exit For
                    End If
                    str = ""
                    ' Each line starts with the key cell. Every field, including the last, is
                    ' followed by separator text 4386.
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1438561)) + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    ' This line and the thirteen after it each keep only the first character of
                    ' their cell, so a cell holding "Yes" contributes "Y". An empty cell makes
                    ' Substring(0, 1) throw, which ends the save in the Catch.
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544176)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544249)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544322)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544391)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544462)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544539)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544612)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544687)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544774)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544837)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544892)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1544961)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545038)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545109)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    ' After the key and the fourteen one-character fields comes the trimmed firm
                    ' name. It is the same value on every line of the file.
                    str = str & Me.leldfirmname.EditValue.ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    Dim rowc As DataRow()
                    ' Looks up this row's key in dt, using the same quote doubling and the same
                    ' closing text 14452 as the firm clause in the query. If several rows match,
                    ' only rowc(0) is used.
                    rowc = dt.Select(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3803805) & Replace(row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1438561)).ToString, "'", "''") & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(14452))
                    ' When dt has a matching row, three of its columns are written trimmed, each
                    ' followed by the separator.
                    If rowc.Length > 0 Then
                        str = str & rowc(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1526813)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                        str = str & rowc(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1526937)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                        str = str & rowc(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527077)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    Else
                        ' When nothing matches, looked-up text 2694382 is appended three times in
                        ' place of the three table fields.
                        str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694382)
                        str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694382)
                        str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694382)
                    End If
                    ' Grid fields resume here. Some keep only their first character and others are
                    ' written trimmed in full.
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545178)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545257)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545429)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545502)).ToString.Substring(0, 1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    ' CallByName performs a late-bound property or method get, by the name in text
                    ' 2694382's neighbour 742805, on the cell's value, passing the arguments 0 and
                    ' 1. Its result is joined with + and then followed by the separator.
                    str = str & CallByName(row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545587)), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(742805), CallType.Get, 0, 1) + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)

                    ' A fixed piece of text and three copies of 2694382 are written on every line,
                    ' whatever the row holds.
                    str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3440265)
                    str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694382)
                    str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694382)
                    str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694382)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545767)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545837)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1545934)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    ' Reuses the same rowc match from above for one more table column, or the
                    ' 2694382 text when there was no match.
                    If rowc.Length > 0 Then
                        str = str & rowc(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1527556)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    Else
                        str = str & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694382)
                    End If
                    ' The last field still ends with the separator, so each written line ends with
                    ' text 4386 before the line break.
                    str = str & row.GetRowCellValue(ic, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1546015)).ToString.Trim & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386)
                    sw.WriteLine(str)
                Next
                str = ""
                ' One fixed closing line follows the data lines. It is written even when no row
                ' was written.
                sw.WriteLine(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2694225))
                ' The file is closed before the Using block ends, so it is complete on disk before
                ' UploadFileToRemote reads it.
                sw.Close()
                End Using
#End Region
                ' Uploads from the local work folder by mcTransferFileName. When this returns
                ' False, nothing is sent and no message is shown; the method simply ends.
                If A.c7f04194d4a9fa2e68032f4981205acf0.UploadFileToRemote(A.c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder, Me.mcTransferFileName) Then
                    With strArraylist
                        ' Each list entry is a looked-up prefix with a value appended. This first
                        ' entry has no value appended.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655190))
                        ' The key value is added here as is. Unlike in the query text, its quotes
                        ' are not doubled.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655215) & Me.c98e99ca44c2b6e07622b7ac335a51005)
                        ' Each checkbox adds text 2193 when checked and text 2134 when not. IIf
                        ' evaluates both branches, and both are plain lookups.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655266) & IIf(Me.chkldOwntradingac.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655305) & IIf(Me.chkldInstitutaionalclient.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655354) & IIf(Me.chkldFiiclient.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655387) & IIf(Me.chkldWarehousingclient.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655436) & IIf(Me.chkldServicetax.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655471) & IIf(Me.chkldTurnover.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655514) & IIf(Me.chkldStampcharges.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655551) & IIf(Me.chkldOthercharges.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655588) & IIf(Me.chkldSTTtax.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))

                        ' The five contract header lines and the custodian boxes are added as
                        ' trimmed text.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655621) & Me.ctxtcontractheaderline1.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655668) & Me.ctxtcontractheaderline2.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655715) & Me.ctxtcontractheaderline3.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655762) & Me.ctxtcontractheaderline4.Text.ToString.Trim)

                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655809) & Me.ctxtcontractheaderline5.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655856) & Me.ctxtbsecustodian.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655895) & Me.ctxtnsecustodian.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655934) & Me.ctxtBseFoCustodian.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4655977) & Me.ctxtNseFoCustodian.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656020) & Me.ctxtMCXCash.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656071) & Me.ctxtMCXFoCustodian.Text.ToString.Trim)

                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656118) & IIf(Me.chkPrintbranchcontract.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656167) & IIf(Me.chkPrintbranchbill.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))

                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656208) & leldstpprovider.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656245) & ctxtldclientexchangecode.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656296) & ctxtldfundsmanagercode.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656345) & ctxtldcustodiansebi.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656386) & leContractdelivery.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656433) & Me.ctxt6A7Abankcode.Text.ToString.Trim)
                        ' This checkbox, and the GST checkbox at the end of the list, use texts
                        ' 38015 and 38878 instead of 2193 and 2134. Text 38015 is also the value
                        ' the flag was compared with before the query.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656472) & IIf(Me.ctxt6A7Ataxesinclusive.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656521) & ctxtSEBIregistration.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656554) & IIf(Me.Chkldinstitutionalpagebreak.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)))
                        ' A second entry that is a prefix with no value appended.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656595))
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656636) & Me.leldfirmname.EditValue.ToString.Trim)
                        ' Carries the same mcTransferFileName used for the upload, which links
                        ' this save request to the file just sent.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2699156) & Me.mcTransferFileName)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656671) & A.c7f04194d4a9fa2e68032f4981205acf0.UpdateFolder)
                        ' strinfo is appended as it stands; nothing in this method assigns it.
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656700) & strinfo)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656743) & ctxtonesidebrokerage.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656790) & ctxtdeliverybrokerage.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656839) & Me.ctxtturnoverbrokerage.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656900) & Me.ctxtfoturnoverbrokerage.Text.ToString.Trim)
                        strArraylist.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656953) & IIf(Me.chkInclusivegst.Checked, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)))
                    End With
                    Dim ss1 As String
                    ' Sends the whole list in one call under the name given by text 4656996, with
                    ' the stored credentials, the first data string and the argument 1. ss1 is
                    ' expected to start with a two-character status followed by message text.
                    ss1 = A.DatabaseCalls.c82dbd871a380ed9d576989a0d036527b(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4656996), strArraylist, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginUserName, A.c7f04194d4a9fa2e68032f4981205acf0.mcLoginPassword, A.c7f04194d4a9fa2e68032f4981205acf0.mcDataStrings(0), 1)
                    ' The save call above has already run by this point. With a blank code a
                    ' failure status shows the reply's message and returns; otherwise a fixed
                    ' message is shown.
                    If ctxtLDcode.Text = "" Then
                        ' A status other than text 2104 shows the rest of the reply and returns.
                        ' For a reply "XXNot saved", Substring(0, 2) gives "XX" and Substring(2)
                        ' gives "Not saved". A reply shorter than two characters throws into the
                        ' Catch.
                        If (ss1.Substring(0, 2) <> A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2104)) Then
                            XtraMessageBox.Show(ss1.Substring(2), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) & Me.Text, MessageBoxButtons.OK)
                            Return
                        End If
                        ' On success with a blank code, a fixed looked-up message is shown instead
                        ' of the reply text. The OK result is stored but never read.
                        Dim results As DialogResult = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4657053), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) & Me.Text, MessageBoxButtons.OK)
                        ' This call is made in both the blank-code and the filled-code success
                        ' paths, right after the success message.
                        Me.c5ac676c6f0e39c774f65b8c11d4a919f()
                    Else
                        ' Only the filled-code path sets this WaitForm indexer to False, and it
                        ' does so before the status check, so it happens on both success and
                        ' failure.
                        WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Nothing) = False
                        If (ss1.Substring(0, 2) <> A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2104)) Then
                            XtraMessageBox.Show(ss1.Substring(2), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) & Me.Text, MessageBoxButtons.OK)
                            Return
                        End If
                        ' On success in this path, the reply's own message is shown rather than a
                        ' fixed text.
                        XtraMessageBox.Show(ss1.Substring(2), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) & Me.Text, MessageBoxButtons.OK)
                        Me.c5ac676c6f0e39c774f65b8c11d4a919f()
                        ' Called with the same key and firm value that were used to build the
                        ' query.
                        Me.c7808efca45ecc396465ef44a4b598d0e(Me.c98e99ca44c2b6e07622b7ac335a51005, Me.leldfirmname.EditValue)
                        Me.c6567ecfcbc01aa31e43c6d0591cb1bec(Me.c98e99ca44c2b6e07622b7ac335a51005)
                        ' After a successful save with a filled code, the
                        ' c698f9921617832deabecd74731a017aa editor's text box is hidden and the
                        ' grid becomes read-only. The blank-code path leaves both as they were.
                        Me.c698f9921617832deabecd74731a017aa.TextEditStyle = TextEditStyles.HideTextEditor
                        Me.GrvwInstitutional.OptionsBehavior.ReadOnly = True
                    End If
                End If
            ElseIf resultvalue = DialogResult.No Then
            Else
                ' Both No and Cancel leave the form as it was: no file is written and nothing is
                ' sent.
                If resultvalue = DialogResult.Cancel Then
                End If
            End If


        Catch ex As Exception
            ' Every exception from the steps above goes to ReportException along with this form.
            ' Examples are a file write error, a failed query, a null EditValue or a too-short
            ' cell or reply. A file written before the failure stays in the work folder.
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub


End Class
