' Backs a client-details form. Toolbar clicks become mcAction events for outside handlers. The UCC
' code box offers an F2 pick list, and when the box is left, a database lookup fills the client,
' branch and region boxes plus shared identifiers. Every query is built as SQL text, salted and
' encrypted when the secure stored procedure is configured, and run through ExecMultiGETDT.
' Addtabdelimiterr writes the grid rows to a dated pipe-separated text file under gmcDataPath,
' using the mcFileName, mcnow and mcstrline1 fields as scratch state.
Option Compare Text
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports CCMService.Common

Partial Public Class frmSIPclientDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' One event per toolbar button, raised by brMainMenu_ItemClick with no arguments, so handlers
    ''' must read any state they need from the form itself.
    ''' </summary>
    Public Event mcActionExit As mcActionExitEventHandler
    Public Event mcActionNew As mcActionNewEventHandler
    Public Event mcActionEdit As mcActionEditEventHandler
    Public Event mcActionCancel As mcActionCancelEventHandler
    Public Event mcActionSave As mcActionSaveEventHandler
    Public Event mcActionDelete As mcActionDeleteEventHandler
    Public Event mcActionGenerate As mcActionGenerateEventHandler

    ''' <summary>
    ''' Set by Addtabdelimiterr to the bare output file name, without the data path.
    ''' </summary>
    Dim mcFileName As String
    ''' <summary>
    ''' The date suffix of the export name, formatted as "dd-MMM-yy" followed by ".txt".
    ''' </summary>
    Dim mcnow As String
    ''' <summary>
    ''' Holds one pipe-separated export line; it is rebuilt from empty for each grid row.
    ''' </summary>
    Dim mcstrline1 As String

#Region "Event Handlers"
    ''' <summary>
    ''' Dispatches on the clicked item's name. Because of Option Compare Text, "BTNEW" matches as
    ''' well as "btNew". Names matching no branch raise nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "btNew" Then
                RaiseEvent mcActionNew()
            ElseIf e.Item.Name = "btEdit" Then
                RaiseEvent mcActionEdit()
            ElseIf e.Item.Name = "btExit" Then
                RaiseEvent mcActionExit()
            ElseIf e.Item.Name = "btSave" Then
                RaiseEvent mcActionSave()
            ElseIf e.Item.Name = "btCancel" Then
                RaiseEvent mcActionCancel()
            ElseIf e.Item.Name = "btDelete" Then
                RaiseEvent mcActionDelete()
            ElseIf e.Item.Name = "btGenerate" Then
                RaiseEvent mcActionGenerate()
            End If
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtUCCcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtUCCcode.KeyDown
        Try
            ' Only F2 opens the pick list; every other key passes through untouched.
            If e.KeyCode = Keys.F2 Then
                Dim mcsearchfield As String = ""
                Dim mcSearchOrder As String = ""
                Dim mcSQL As String = ""

                mcSQL &= "" & " SELECT c.UCC_CODE UCC_Code,"
                mcSQL &= "" & " c.CLNT_NAME CLIENT_COMPANY,"
                mcSQL &= "" & " b.BRNCH_NAME BRANCH_NAME,"
                mcSQL &= "" & " b.BRNCH_CODE BRANCH_CODE,"
                mcSQL &= "" & " f.uni_id"
                mcSQL &= "" & " FROM CT_CLNT c"
                mcSQL &= "" & " INNER JOIN ST_BRNCH b"
                mcSQL &= "" & " ON c.COMPNY_CODE = b.COMPNY_CODE AND c.BRNCH_CODE = b.BRNCH_CODE"
                mcSQL &= "" & " INNER JOIN cmn_otherinsti f"
                mcSQL &= "" & " ON   b.BRNCH_OTHR_INSTI_CODE = to_char(f.INSTI_CODE)"
                ' On the Test report server, SelectDbSyntax appends one of two row-limit clauses
                ' so that at most one row comes back.
                If gblReportServer = ReportServerType.Test Then
                    mcSQL &= SelectDbSyntax(" AND ROWNUM <=1", " LIMIT 1")
                End If
                ' The comma-separated column names passed to the search form, in the same order as
                ' the SELECT list.
                mcsearchfield = "UCC_Code, CLIENT_COMPANY, BRANCH_NAME,BRANCH_CODE,uni_id"
                Using oPickform As New frmCommonSearch
                With oPickform
                    ' Clears the shared search criteria before the dialog opens, so an earlier
                    ' search cannot carry over into this one.
                    pcSearchCriteria = ""
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = mcsearchfield
                    .SearchSQL = mcSQL
                    .OrderBy = mcSearchOrder
                    .ShowDialog()
                    ' A blank ResultList means the dialog was closed without a pick, so nothing is
                    ' changed.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The picked row comes back as one '|'-joined string. Element 0 is written
                    ' into whichever control raised the key event.
                    Dim SearchRetStringArray() As String = Split(oPickform.pcSearchRetString, "|")
                    CType(sender, Object).text = SearchRetStringArray(0)
                    gblGBL_UNIC_ID = SearchRetStringArray(3)
                End With
                End Using
            End If
        Catch ex As Exception
            DisplayError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtUCCcode_MouseEnter(sender As Object, e As EventArgs) Handles ctxtUCCcode.MouseEnter
    End Sub

    Private Sub ctxtUCCcode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtUCCcode.Validating
        Dim lcsql As String = ""
        Dim lcError As String = ""
        Dim dttable As New DataTable
        Try
            lcsql = ""
            lcsql &= ""
            lcsql &= ""
            lcsql &= " INNER JOIN ST_BRNCH b"
            lcsql &= " ON c.COMPNY_CODE = b.COMPNY_CODE AND c.BRNCH_CODE = b.BRNCH_CODE"
            lcsql &= " INNER JOIN cmn_otherinsti f"
            lcsql &= " ON   b.BRNCH_OTHR_INSTI_CODE = to_char(f.INSTI_CODE)"
            ' Single quotes in the typed code are doubled, so O'Neil becomes O''Neil inside the
            ' literal.
            lcsql &= " WHERE c.UCC_CODE = '" & Replace(ctxtUCCcode.Text, "'", "''") & "' "
            If gblReportServer = ReportServerType.Test Then
                lcsql &= SelectDbSyntax(" AND ROWNUM <=1", " LIMIT 1")
            End If
            ' The configured procedure name is compared without regard to case, so the secure path
            ' is also chosen for a lower-case setting.
            If gblGBL_SP_USP_EXEC_MULTI_GET = "USP_EXEC_MULTI_GET_SEC" Then
                Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                    Dim saltBytes(3) As Byte
                    rng.GetBytes(saltBytes)
                    ' Four random bytes become a UInt32, and shifting right by 8 keeps a 24-bit
                    ' value. Dividing by 2^24 gives a fraction in [0, 1), so 0x80000000 shifts to
                    ' 8388608 and yields 0.5.
                    gblSqlSalt = CStr((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0F)
                End Using
                ' The salt is appended as a trailing SQL comment, so the query result is unchanged
                ' while the text differs on every call before encryption.
                lcsql = lcsql & " --" & gblSqlSalt
                Logger.WriteLog(LogCategory.Debug, "SQL : " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & lcsql)
            End If
            dttable = ExecMultiGETDT(lcsql, GblTmptblNm, gblGBL_DB_Schema, GblInFields(0), lcError, gblGBL_SP_USP_EXEC_MULTI_GET)
            ' Only the first row is used. The form fields and mcfirmnumber, mcowncode and
            ' gblGBL_UNIC_ID all come from it.
            If dttable.Rows.Count > 0 Then
                ctxtClientname.Text = dttable.Rows(0).Item("CLNT_NAME").ToString.Trim
                ctxtBranchname.Text = dttable.Rows(0).Item("BRNCH_NAME").ToString.Trim
                ctxtBranchregion.Text = dttable.Rows(0).Item("RGN_CODE").ToString.Trim
                mcfirmnumber = dttable.Rows(0).Item("INSTI_CODE").ToString.Trim
                mcowncode = dttable.Rows(0).Item("BRNCH_DESC").ToString.Trim
                gblGBL_UNIC_ID = dttable.Rows(0).Item("uni_id").ToString.Trim
            Else
                ' When no row is found, only the three text boxes are cleared; mcfirmnumber,
                ' mcowncode and gblGBL_UNIC_ID keep their earlier values.
                ctxtClientname.Text = ""
                ctxtBranchname.Text = ""
                ctxtBranchregion.Text = ""
                Dim dr As DialogResult
                dr = DevExpress.XtraEditors.XtraMessageBox.Show("Client Code Does not exists in Cammas.Re-enter...", "Input Error")
                ' Focus returns to the code box, but e.Cancel is left unset.
                ctxtUCCcode.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try
    End Sub

    Private Sub leTriggerDate_HandleCreated(sender As Object, e As EventArgs) Handles leTriggerDate.HandleCreated
        Dim lcsql As String = ""
        Dim lcError As String = ""
        Try
            ' The list is loaded only once. A recreated handle skips both the query and a second
            ' add of the tdate column.
            If leTriggerDate.Properties.DataSource Is Nothing Then
                lcsql &= ""
                ' Lists each distinct run date once, newest first.
                lcsql &= " SELECT distinct(a.run_dte) tdate"
                lcsql &= " FROM ut_aip_auto_trigger a"
                lcsql &= " ORDER BY a.run_dte Desc"
                If gblGBL_SP_USP_EXEC_MULTI_GET = "USP_EXEC_MULTI_GET_SEC" Then
                    Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                        Dim saltBytes(3) As Byte
                        rng.GetBytes(saltBytes)
                        gblSqlSalt = CStr((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0F)
                    End Using
                    lcsql = lcsql & " --" & gblSqlSalt
                    Logger.WriteLog(LogCategory.Debug, "SQL : " & lcsql)
                    lcsql = CommonCryptoEngine.EncryptSql(lcsql, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & lcsql)
                End If
                With leTriggerDate
                    .Properties.DataSource = ExecMultiGETDT(lcsql, GblTmptblNm, gblGBL_DB_Schema, GblInFields(0), lcError, gblGBL_SP_USP_EXEC_MULTI_GET).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup never opens by itself, and Space closes it. Selection works by
                    ' auto-complete typing with the text editor hidden.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tdate", 40, "tdate"))
                    ' The display and value members are both tdate, so EditValue is the run date
                    ' itself.
                    .Properties.DisplayMember = "tdate"
                    .Properties.ValueMember = "tdate"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            DisplayError(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Methods"

    Private Sub Addtabdelimiterr()
        Dim mcFilePath As String
        Dim mccnt As Integer
        Try
            mcFilePath = ""
            ' The date is formatted with Format(Now, ...), so a second export on the same day
            ' overwrites the same file name.
            mcnow = Format(Now, "dd-MMM-yy") & ".txt"
            mcFileName = "uccDATAFILENEFT" & mcnow
            mcFilePath = "\uccDATAFILENEFT" & mcnow
            If File.Exists(mcFilePath) Then Kill(mcFilePath)
            ' Append is False, so an existing file at this path is truncated. Encoding.Default
            ' writes in the system's ANSI code page.
            Dim sw As New StreamWriter(gmcDataPath & mcFilePath, False, Encoding.Default)
            With grvwSIPclientDet
                For mcii As Integer = 0 To .RowCount - 1
                    ' Export stops at the first row whose ucc_code is missing or blank; later rows
                    ' are not written.
                    If .GetRowCellValue(mcii, "ucc_code") Is Nothing Then
                        Exit For
                    End If
                    If .GetRowCellValue(mcii, "ucc_code").ToString.Trim = "" Then
                        Exit For
                    End If
                    If .GetRowCellValue(mcii, "ucc_code").ToString.Trim <> "" Then
                        ' A blank PAN aborts the whole export after closing the writer. Rows
                        ' already written stay in the file.
                        If .GetRowCellValue(mcii, "pan_number").ToString.Trim = "" Then
                            Dim dr As DialogResult
                            dr = DevExpress.XtraEditors.XtraMessageBox.Show("Client does not have PAN Enter/Update PAN details and Upload Aadhar Card", "Input Error")
                            sw.Close()
                            Exit Sub
                        End If
                    End If
                    mcstrline1 = ""
                    ' Each line ends with a trailing pipe: code A1, name X and PAN P give
                    ' "A1|X|P|".
                    mcstrline1 &= .GetRowCellValue(mcii, "ucc_code") + "|"
                    mcstrline1 &= .GetRowCellValue(mcii, "clnt_name") + "|"
                    mcstrline1 &= .GetRowCellValue(mcii, "pan_number").ToString + "|"
                    sw.WriteLine(mcstrline1)
                Next
            End With
            ' A blank line is written after the last row before the file is closed.
            sw.WriteLine("")
            sw.Close()
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try
    End Sub
#End Region
End Class
