' Handles a bulk sub-brokerage form: it imports a file through gcFormsDLL.gfBulkImportFile and
' shows the returned table in a read-only grid. It also writes a sample file to a path the user
' picks and then opens it. Text fields are validated by calling OtherValidate, and F2 on the four
' volume brokerage fields opens a search dialog whose first returned value fills the field. A firm
' must be chosen in leBulkfirm before btnBulkSelectFile is enabled, and a successful import
' disables btnBulkImportFile.
Option Compare Text

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Imports System.ComponentModel

Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Imports CCMService.Common

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These four flags are tested together after OtherValidate in the three trade validators; when
    ''' all four are False the entry is rejected and cleared.
    ''' </summary>
    Dim M_Buying_CM As Boolean
    Dim M_Selling_CM As Boolean
    Dim M_Buying_FA As Boolean
    Dim M_Selling_FA As Boolean
    ''' <summary>
    ''' Appended to the second import parameter; it is not assigned anywhere in this code.
    ''' </summary>
    Dim pcResult As String

    ''' <summary>
    ''' leBulkfirm.EditValue must hold a value, because ToString is called on it directly and this
    ''' handler has no Try block.
    ''' </summary>
    Private Sub btnBulkImportFile_Click(sender As Object, e As EventArgs) Handles btnBulkImportFile.Click
        picedit.Visible = True
        Dim pcFileCaption As String = ""
        Dim strReturn As String = ""
        Dim ds1 As New DataSet

        ' The two strings are joined into one caption, which travels to the import call as the
        ' only element of lReturn.
        pcFileCaption = gnc("3700622")
        pcFileCaption = pcFileCaption & gnc("3700978")

        Dim lParam = New ArrayList
        Dim lReturn = New ArrayList


        ' The five parameters are positional, so the order of these Add calls must be kept.
        With lParam
            .Add(gnc("1891"))
            .Add(gnc("1846752") & pcResult)
            .Add(gnc("1926586") & pcExPath)
            .Add(gnc("752147") & leBulkfirm.EditValue.ToString)
            .Add(gnc("762920") & pWork1)
        End With

        lReturn.Add(pcFileCaption)


        ' When the AES setting matches, a random suffix is appended to the caption and the whole
        ' text is encrypted, with a debug log entry before and after.
        If CCMNewForm.pc_AES_NO_AES_YES = gnc("38015") Then 'Encrypt
            vRANDOM = Rnd()
            lReturn(0) &= gnc("38018") & vRANDOM
            Logger.WriteLog(Category:=LogCategory.Debug, Message:=gnc("38023") & lReturn(0))
            lReturn(0) = CommonCryptoEngine.EncryptSql(lReturn(0), gnc("38056"))
            Logger.WriteLog(Category:=LogCategory.Debug, Message:=gnc("38089") & lReturn(0))
        End If

        ' The dataset comes back as the return value, and a status text is written into strReturn.
        ds1 = gcFormsDLL.gfBulkImportFile(gnc("3701049"), lParam, 1, lReturn, strReturn)

        ' Any status prefix other than the expected one counts as failure: the text from character
        ' seven on is shown and the grid is left untouched. strReturn needs at least two
        ' characters here, and seven on failure, or Substring throws.
        If Not strReturn.Substring(0, 2) = gnc("2104") Then
            Dim intRet As DialogResult = XtraMessageBox.Show(strReturn.Substring(7), gnc("1127371") & Me.Text, MessageBoxButtons.OK)
            picedit.Visible = False
            Exit Sub
        End If

        ' On success, the message is everything after the two-character status code.
        Dim intRetBranch As DialogResult = XtraMessageBox.Show(strReturn.Substring(2), gnc("1127371") & Me.Text, MessageBoxButtons.OK)

        ' The old source is detached before the new table is bound.
        grConMain.DataSource = Nothing

        grConMain.DataSource = ds1.Tables(0)

        grVwMain.OptionsBehavior.Editable = False

        ' Count summaries go on the first two columns, so the returned table must have at least
        ' two columns.
        grVwMain.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        grVwMain.Columns(0).SummaryItem.DisplayFormat = gnc("1142382")

        grVwMain.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        grVwMain.Columns(1).SummaryItem.DisplayFormat = gnc("63876")

        ' Import stays disabled once a result has been shown.
        btnBulkImportFile.Enabled = False

        picedit.Visible = False

        lParam.Clear()
        ds1.Dispose()
    End Sub

    ''' <summary>
    ''' A blank firm only shows a message. e.Cancel is not set, so focus can still leave, but
    ''' btnBulkSelectFile is enabled only for a non-blank firm.
    ''' </summary>
    Private Sub leBulkfirm_Validating(sender As Object, e As CancelEventArgs) Handles leBulkfirm.Validating
        Try

            If leBulkfirm.Text.ToString.Trim = "" Then
                Dim intRet As DialogResult = XtraMessageBox.Show(gnc("3687599"), gnc("1127371") & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            btnBulkSelectFile.Enabled = True
        Catch ex As Exception
            Call errHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line to a temp file, asks the user where to save it, copies it there, deletes the
    ''' temp copy and opens the saved file.
    ''' </summary>
    Private Sub hylnkSampleFile_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink

        Try

            Dim pcXlFile As String = ""
            Dim pcOXlFile As String = ""

            Dim strFullFileName As String = ""
            Dim strUserSelFilePath As String = ""

            pcXlFile = gnc("3701094")
            pcOXlFile = gnc("3701155")

            ' The temp path is pTmp, then a separator string, then the sample file name.
            strFullFileName = pTmp & gnc("63866") & pcXlFile


            If System.IO.File.Exists(strFullFileName) Then
                System.IO.File.Delete(strFullFileName)
            End If

            Dim objWriter As New System.IO.StreamWriter(strFullFileName, False)
            objWriter.WriteLine(pcOXlFile)
            objWriter.Close()

            With Cmdlg.Cmdlg
                .Title = gnc("3702277")
                .InitialDirectory = pcExPath
                .FileName = pcXlFile
                ' CheckFileExists is False so the user can name a new file. An existing target is
                ' deleted before the copy, because File.Copy without overwrite throws when the
                ' destination exists.
                .CheckFileExists = False
                .CheckPathExists = True
                Dim M_cfDlgResult As DialogResult = .ShowDialog()
                If M_cfDlgResult <> DialogResult.OK Then Exit Sub
            End With

            If Cmdlg.Cmdlg.FileName = "" Then
                Exit Sub
            End If

            strUserSelFilePath = Cmdlg.Cmdlg.FileName

            If System.IO.File.Exists(strUserSelFilePath) Then
                System.IO.File.Delete(strUserSelFilePath)
            End If

            System.IO.File.Copy(strFullFileName, strUserSelFilePath)

            System.IO.File.Delete(strFullFileName)
            ' Process.Start opens the file with whatever program is associated with its extension.
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(strUserSelFilePath)


        Catch ex As Exception
            Call errHandle(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the branch combo always moves focus to cmdRefresh.
    ''' </summary>
    Private Sub ccboBranch_Validating(sender As Object, e As CancelEventArgs) Handles ccboBranch.Validating
        cmdRefresh.Focus()
    End Sub

    ''' <summary>
    ''' The three trade validators share one shape: skip when empty, call OtherValidate (its return
    ''' value is not used), then decide from the four flags.
    ''' </summary>
    Private Sub ctxtldNIFTYTrades_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldNIFTYTrades.Validating
        Try
            ' An empty field jumps past all checks to the label.
            If sender.Text.ToString = "" Then GoTo jother_validation
            Dim E_MSG As String = ""
            OtherValidate(gnc("3687790"), ctxtldNIFTYTrades.Text, E_MSG, "")
            ' e.Cancel is not set here; instead the field is cleared and focus is put back on it.
            If M_Buying_CM = False And M_Selling_CM = False And M_Selling_FA = False And M_Buying_FA = False Then
                XtraMessageBox.Show(gnc("3702300"), gnc("1669540"))
                ctxtldNIFTYTrades.Text = ""
                ctxtldNIFTYTrades.Focus()
            End If
jother_validation:
        Catch ex As Exception
            Call errHandle(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtLDStocktrades_Validating(sender As Object, e As CancelEventArgs) Handles ctxtLDStocktrades.Validating
        Try
            If sender.Text.ToString = "" Then GoTo jother_validation
            Dim E_MSG As String = ""
            OtherValidate(gnc("3687790"), ctxtLDStocktrades.Text, E_MSG, "")
            If M_Buying_CM = False And M_Selling_CM = False And M_Selling_FA = False And M_Buying_FA = False Then
                XtraMessageBox.Show(gnc("3702399"), gnc("1669540"))
                ctxtLDStocktrades.Text = ""
                ctxtLDStocktrades.Focus()
            End If
jother_validation:
        Catch ex As Exception
            Call errHandle(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldBankTrades_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldBankTrades.Validating
        Try
            If sender.Text.ToString = "" Then GoTo jother_validation
            Dim E_MSG As String = ""
            OtherValidate(gnc("3687790"), ctxtldBankTrades.Text, E_MSG, "")
            If M_Buying_CM = False And M_Selling_CM = False And M_Selling_FA = False And M_Buying_FA = False Then
                XtraMessageBox.Show(gnc("3702399"), gnc("1669540"))
                ctxtldBankTrades.Text = ""
                ctxtldBankTrades.Focus()
            End If
jother_validation:
        Catch ex As Exception
            Call errHandle(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' One validator serves four fields, and the caption is chosen by the sender's Name. If no name
    ''' matches, pccaption stays empty.
    ''' </summary>
    Private Sub ctxtvolbrokerage_Validating(sender As Object, e As CancelEventArgs) Handles ctxtvolbrokerage1.Validating, ctxtvolbrokerage2.Validating, ctxtvolbrokerage3.Validating, ctxtvolbrokerage4.Validating
        Try
            Dim pccaption As String = ""

            If sender.Text.Trim = "" Then Exit Sub

            If sender.Name = gnc("3690920") Then
                pccaption = gnc("3693895")
            ElseIf sender.Name = gnc("3690705") Then
                pccaption = gnc("3693930")
            ElseIf sender.Name = gnc("3690461") Then
                pccaption = gnc("3693965")
            ElseIf sender.Name = gnc("3690217") Then
                pccaption = gnc("3694000")
            End If

            ' A False result cancels validation, which keeps focus in the field.
            If Not OtherValidate(gnc("3693878"), sender.Text, pccaption, "") Then
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            Call errHandle(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 builds a query string, passes it through the AES steps when enabled, and hands it to
    ''' frmCommonSearch. The first value of the chosen row is written back into the field that
    ''' raised the key.
    ''' </summary>
    Private Sub ctxtvolbrokerage_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtvolbrokerage1.KeyDown, ctxtvolbrokerage2.KeyDown, ctxtvolbrokerage3.KeyDown, ctxtvolbrokerage4.KeyDown
        Dim pchk_brok As frmCommonSearch = Nothing
        Try
            Dim pctmp_val As String = ""
            Dim strRetAry() As String
            Dim strAES As String = ""
            Dim strAESArray() As String

            If e.KeyCode = Keys.F2 Then

                strAES = ""
                strAES = strAES & gnc("3702496")

                strAES = strAES & gnc("3694165")

                ' Single quotes in the firm name are doubled, so O'Neil becomes O''Neil inside the
                ' quoted text.
                strAES &= gnc("3702692") & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & gnc("4414")

                If CCMNewForm.pc_AES_NO_AES_YES = gnc("38015") Then 'AES
                    vRANDOM = Rnd()
                    strAES = strAES & gnc("38018") & vRANDOM
                    Logger.WriteLog(Category:=LogCategory.Debug, Message:=gnc("38023") & strAES)
                    strAES = CommonCryptoEngine.EncryptSql(strAES, gnc("38056"))
                    Logger.WriteLog(Category:=LogCategory.Debug, Message:=gnc("38089") & strAES)
                End If

                ' Decrypts with a second key string and keeps only the text before the separator.
                If CCMNewForm.pc_AES_NO_AES_YES = gnc("38015") Then 'AES
                    strAES = CommonCryptoEngine.DecryptSql(strAES, gnc("69177"))
                    strAESArray = Split(strAES, gnc("38018"))
                    strAES = strAESArray(0)
                End If

                pchk_brok = New frmCommonSearch
                With pchk_brok
                    pcSearchResult = ""
                    .pcSearchFormCap = gnc("3702771")
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = gnc("3702800")
                    .SearchSQL = strAES
                    Dim SS As String = .ctxtSreachText.Text.ToUpper
                    Dim DResult As DialogResult = .ShowDialog()


                    ' An empty ResultList means nothing was chosen, so the field is left unchanged
                    ' and Finally still disposes the dialog.
                    If .ResultList.Trim = "" Then Exit Sub


                    ' pcSearchRetString is split on a separator string, and only its first element
                    ' is used.
                    strRetAry = Split(pchk_brok.pcSearchRetString, gnc("5304"))
                    sender.text = strRetAry(0).ToString
                End With


            End If
        Catch ex As Exception
            Call errHandle(ex, Nothing)
        Finally
            ' Disposing in Finally releases the dialog on every exit path, including the early
            ' Exit Sub.
            If pchk_brok IsNot Nothing Then pchk_brok.Dispose()
        End Try
    End Sub


End Class
