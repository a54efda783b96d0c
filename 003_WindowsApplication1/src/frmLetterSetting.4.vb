' Manages a letter-settings form. It fills four grids from queries that the utility's
' getLettersetting builds from numbered selectors. It loads per-firm RTF or HTML files, chosen by
' the menu index and firm name, into the rich editors, and can set the settings grid's ticks from
' a per-firm text file. On OK, the checked settings rows are joined with HTML breaks and published
' to the shared application container, the paragraph saves run, and the ribbon's header font is
' stored for the user. The checkbox editor from initializeobject keeps the VALUE column at 1 or 0,
' which the OK handler and the text-file load both depend on.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports LW = TORVEDOR.clsUtility
Imports System.Text

Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Ribbon font picker; CmdOk_Click reads its EditValue as the header font name to store for the
    ''' current user.
    ''' </summary>
    Friend WithEvents ChangeFontNameItem1 As DevExpress.XtraRichEdit.UI.ChangeFontNameItem

    Dim mcletter As clsletter
    ''' <summary>
    ''' Menu index that selects which RTF files load, which query starts the OK text and whether
    ''' saveHTMLpara runs.
    ''' </summary>
    Private mnIndex As Integer
    Public Property pnMenuIndex As Integer
    ''' <summary>
    ''' Set before the OK loop and cleared at the first checked settings row.
    ''' </summary>
    Private mbRowCellValue As Boolean
    ''' <summary>
    ''' Checkbox editor shared by the settings and links grids, mapping ticked and unticked to
    ''' decimal 1 and 0.
    ''' </summary>
    Private reped As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Header font name captured on OK, before it is written through selector 18 or 19.
    ''' </summary>
    Public mcheaderfont As String
    ''' <summary>
    ''' Builds every SQL text here from a numeric selector, a text argument, a number and either the
    ''' user id or a translated word.
    ''' </summary>
    Private moLWUtility As LW

    ''' <summary>
    ''' Loads the HTML user guide for the current menu. It reads pnMenuIndex on the default form
    ''' instance rather than mnIndex, mapping 18 to 21 to their own file names and any other value
    ''' to a fallback file.
    ''' </summary>
    Private Sub getuserguide()
        Dim filenamestr As String
        Dim bExist As Boolean

        Try
            filenamestr = ""
            If My.Forms.frmLetterSetting.pnMenuIndex = 18 Then
                filenamestr = gsFormName & LL.GetTranByValue(4900780)

            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 19 Then
                filenamestr = gsFormName & LL.GetTranByValue(4900857)

            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 20 Then
                filenamestr = gsFormName & LL.GetTranByValue(4900934)
            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 21 Then
                filenamestr = gsFormName & LL.GetTranByValue(4901021)
            Else
                filenamestr = gsFormName & LL.GetTranByValue(4901102)
            End If


            ' When the guide file is missing, the editor is left as it was and no message is
            ' shown, unlike the RTF loaders below.
            If System.IO.File.Exists(filenamestr) Then
                bExist = rchtxtEmailBody.LoadDocument(filenamestr, DevExpress.XtraRichEdit.DocumentFormat.Html)
            End If
        Catch ex As Exception
            moAppcontainer.moAppContainer.showerror(ex, Me)
        End Try

    End Sub
    Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim lsSQL As String
        ' The wait form is hidden again on both the success path and the Catch path.
        WaitForm.Instance.visible = True
        Try
            ' Ending any open cell edit commits typed values, so GetRowCellValue below sees them.
            Me.grvwCompliance.CloseEditor()
            Me.grvwDP.CloseEditor()
            Me.grvwLinks.CloseEditor()
            Me.grvwSetting.CloseEditor()

            lsSQL = ""

            moDataTable = Nothing

            ' Row handles 10, 11 and 12 all checked picks selector 14, otherwise 15.
            If ((Me.grvwSetting.GetRowCellValue(10, "VALUE") = 1) And (Me.grvwSetting.GetRowCellValue(11, "VALUE") = 1) And (Me.grvwSetting.GetRowCellValue(12, "VALUE") = 1)) Then
                lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 14, "", 0, LL.GetTranByValue("SELECT"))

            Else
                lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 15, "", 0, LL.GetTranByValue("SELECT"))
            End If

            ' Outside menus 19 and 21, selector 16 replaces the text from 14 or 15, and
            ' saveHTMLpara runs below.
            If mnIndex <> 19 And mnIndex <> 21 Then
                lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 16, "", 0, LL.GetTranByValue("SELECT"))
            End If

            mbRowCellValue = True
            ' build string with all the settings

            Dim i As Integer
            ' Each checked row adds "<br>", its DESCRIPTION and "<br>"; rows 18 and 19 start with
            ' "<br><p><br>" instead. For example, checking only row 3 with description "Fees"
            ' appends "<br>Fees<br>".
            For i = 0 To Me.grvwSetting.RowCount - 1
                If Me.grvwSetting.GetRowCellValue(i, "VALUE") = 1 Then
                    If mbRowCellValue Then
                    Else
                        lsSQL = lsSQL & ""
                    End If
                    mbRowCellValue = False
                    If (i = 18) Or (i = 19) Then
                        lsSQL = lsSQL & "<br><p><br>"
                    Else
                        lsSQL = lsSQL & "<br>"
                    End If
                    lsSQL = lsSQL & ("" & Me.grvwSetting.GetRowCellValue(i, "DESCRIPTION"))

                    lsSQL = lsSQL & "<br>"

                End If

            Next

            ' Any checked row leaves the text ending in "<br>", so this trim only touches the
            ' starting text when no row was checked.
            If Not lsSQL.EndsWith("<br>") Then lsSQL = lsSQL.Substring(0, Trim(lsSQL).ToString.Length - 1)
            lsSQL = lsSQL & "<br>"
            mcletter = New clsletter

            ' Published to the shared container so other code can read the finished letter text.
            moAppcontainer.moAppContainer.IsSaveLetter = True
            moAppcontainer.moAppContainer.gscontent = lsSQL
            If mnIndex <> 19 And mnIndex <> 21 Then
                saveHTMLpara()
            End If
            savePara()

            mcheaderfont = ChangeFontNameItem1.EditValue.ToString

            lsSQL = ""
            Dim xx As Integer = 0
            Dim FR_DT As DataTable
            FR_DT = New DataTable
            Dim errmsg As String
            errmsg = ""
            ' Selector 17 looks up the user's existing rows. Selector 18 is used when some exist
            ' and selector 19 when none do, both carrying the chosen font.
            lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 17, "", 0, moAppcontainer.moAppContainer.guser_id)
            FR_DT = moDwf.GetData(lsSQL, moAppcontainer.moAppContainer.moSQLconnect, moAppcontainer.moAppContainer.moOraConnect, moAppcontainer.moAppContainer.mnDbType(0), errmsg, moAppcontainer.moAppContainer.guser_id)
            lsSQL = ""
            If FR_DT.Rows.Count > 0 Then
                lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 18, mcheaderfont, 0, moAppcontainer.moAppContainer.guser_id)
                xx = CInt(moDwf.ExecuteScalar(lsSQL, moAppcontainer.moAppContainer.guser_id))
            Else
                lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 19, mcheaderfont, 0, moAppcontainer.moAppContainer.guser_id)
                xx = CInt(moDwf.ExecuteScalar(lsSQL, moAppcontainer.moAppContainer.guser_id))

            End If
            WaitForm.Instance.visible = False


            ' The form closes only after every step succeeds; on an exception the error is shown
            ' and the form stays open.
            Me.Close()


        Catch ex As Exception
            WaitForm.Instance.visible = False
            moAppcontainer.moAppContainer.showerror(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Sets settings-grid ticks from the firm's text file, one line per grid row in order. A line
    ''' that trims to 1 sets VALUE to 1 and any other number sets 0. Reading stops at end of file or
    ''' at a line starting with "#".
    ''' </summary>
    Private Sub populateText()
        Dim loSR As System.IO.StreamReader = Nothing
        Dim filenamestr As String
        Dim moString As String
        Dim Moint As Integer
        Try
            Moint = 0
            moString = ""
            filenamestr = ""
            ' A blank firm name builds no path, so the missing-file message below is shown.
            If leFirmName.EditValue.ToString.Trim <> "" Then
                moString = leFirmName.EditValue.ToString.Trim
                filenamestr = gsFormName & LL.GetTranByValue("client") & moString & LL.GetTranByValue(".txt")
            End If


            If System.IO.File.Exists(filenamestr) = False Then
                Dim loResult As System.Windows.Forms.DialogResult

                loResult = DevExpress.XtraEditors.XtraMessageBox.Show(LL.GetTranByValue("Cannot find File ") & filenamestr & LL.GetTranByValue("."), LL.GetTranByValue("EXPORT ") & Me.Text)
                Exit Sub
            End If


            ' The file is read with the Windows-1252 code page.
            loSR = New System.IO.StreamReader(filenamestr, System.Text.Encoding.GetEncoding(1252))

            Dim lsvalue As String

            Do

                lsvalue = loSR.ReadLine()

                If lsvalue Is Nothing Then
                    Exit Do
                Else
                    ' An empty line makes Substring throw, and the Catch closes the reader and
                    ' reports it.
                    Select Case lsvalue.Substring(0, 1)

                        Case LL.GetTranByValue("#")
                            Exit Do
                        Case Else


                            If lsvalue IsNot Nothing Then
                                ' Under late binding the line is converted to a number before
                                ' comparing, so a non-numeric line also throws into the Catch.
                                If lsvalue.ToString.Trim = 1 Then

                                    grvwSetting.SetRowCellValue(Moint, "VALUE", 1)


                                Else
                                    grvwSetting.SetRowCellValue(Moint, "VALUE", 0)

                                End If

                                Moint = Moint + 1
                            End If

                    End Select

                End If

            Loop While lsvalue IsNot Nothing
            loSR.Close()

            ' For menu 16, rows 6 to 19 are unticked after loading, whatever the file said:
            ' fourteen rows in all.
            If ((mnIndex = 16)) Then
                Moint = 6
                Do

                    grvwSetting.SetRowCellValue(Moint, "VALUE", 0)
                    Moint = Moint + 1

                Loop While Moint <= 19

            End If

        Catch ex As Exception
            If loSR IsNot Nothing Then loSR.Close()
            moAppcontainer.moAppContainer.showerror(ex, Me)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Loads the firm's main paragraph RTF into rchtxtpara. The file prefix comes from mnIndex: 14
    ''' Client; 15, 16, 22 and 24 Compliance; 23 Consolidation; 17 Financial_Reports; 18 Logo; 20
    ''' Letter_Heading.
    ''' </summary>
    Private Sub loadHTMLpara()
        Dim bExist As Boolean
        Dim filenamestr As String
        Dim moString As String

        Try
            moString = ""
            ' Clearing first means a missing file leaves the editor empty, not showing the
            ' previous firm's text.
            rchtxtpara.Text = String.Empty
            Dim xx As Integer = 0
            filenamestr = String.Empty

            If Not leFirmName.EditValue.ToString.Trim = "" Then
                moString = leFirmName.EditValue.ToString.Trim
                ' Any other menu index, such as 19 or 21, leaves the path empty and reaches the
                ' missing-file message.
                Select Case mnIndex
                    Case 14
                        filenamestr = gsFormName & LL.GetTranByValue("Client") & moString & LL.GetTranByValue(".rtf")

                    Case 15, 16, 22, 24
                        filenamestr = gsFormName & LL.GetTranByValue("Compliance") & moString & LL.GetTranByValue(".rtf")

                    Case 23
                        filenamestr = gsFormName & LL.GetTranByValue("Consolidation") & moString & LL.GetTranByValue(".rtf")

                    Case 17
                        filenamestr = gsFormName & LL.GetTranByValue("Financial_Reports") & moString & LL.GetTranByValue(".rtf")
                    Case 18
                        filenamestr = gsFormName & LL.GetTranByValue("Logo") & moString & LL.GetTranByValue(".rtf")

                    Case 20
                        filenamestr = gsFormName & LL.GetTranByValue("Letter_Heading") & moString & LL.GetTranByValue(".rtf")


                End Select


            End If

            If System.IO.File.Exists(filenamestr) = False Then
                Dim loResult As System.Windows.Forms.DialogResult

                loResult = DevExpress.XtraEditors.XtraMessageBox.Show(LL.GetTranByValue("Cannot find File ") & filenamestr & LL.GetTranByValue("."), LL.GetTranByValue("EXPORT ") & Me.Text)
                Exit Sub
            End If


            bExist = Me.rchtxtpara.LoadDocument(filenamestr, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

        Catch ex As Exception
            moAppcontainer.moAppContainer.showerror(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Same menu-to-prefix mapping as loadHTMLpara but with "_Para" names, loading into
    ''' rchtxtFooter, which is cleared first for the same reason.
    ''' </summary>
    Private Sub loadPara()
        Dim bExist As Boolean
        Dim filenamestr As String
        Dim moString As String

        Try
            moString = ""
            rchtxtFooter.Text = String.Empty

            Dim xx As Integer = 0
            filenamestr = String.Empty

            If Not leFirmName.EditValue.ToString.Trim = "" Then
                moString = leFirmName.EditValue.ToString.Trim
                Select Case mnIndex
                    Case 14
                        filenamestr = gsFormName & LL.GetTranByValue("Client_Para") & moString & LL.GetTranByValue(".rtf")
                    Case 15, 16, 22, 24
                        filenamestr = gsFormName & LL.GetTranByValue("Compliance_Para") & moString & LL.GetTranByValue(".rtf")

                    Case 23
                        filenamestr = gsFormName & LL.GetTranByValue("Consolidation_Para") & moString & LL.GetTranByValue(".rtf")


                    Case 17
                        filenamestr = gsFormName & LL.GetTranByValue("Financial_Reports_Para") & moString & LL.GetTranByValue(".rtf")

                    Case 18
                        filenamestr = gsFormName & LL.GetTranByValue("Logo_Para") & moString & LL.GetTranByValue(".rtf")

                    Case 20
                        filenamestr = gsFormName & LL.GetTranByValue("letter_Heading_Para") & moString & LL.GetTranByValue(".rtf")


                End Select

            End If

            If System.IO.File.Exists(filenamestr) = False Then
                Dim loResult As System.Windows.Forms.DialogResult

                loResult = DevExpress.XtraEditors.XtraMessageBox.Show(LL.GetTranByValue("Cannot find File ") & filenamestr & LL.GetTranByValue("."), LL.GetTranByValue("EXPORT ") & Me.Text)
                Exit Sub
            End If


            bExist = Me.rchtxtFooter.LoadDocument(filenamestr, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

        Catch ex As Exception
            moAppcontainer.moAppContainer.showerror(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Sets up the checkbox editor, then binds the settings, links, compliance and
    ''' designated-person grids from selectors 2 to 5 in turn.
    ''' </summary>
    Private Sub initializeobject()
        Dim lsSQL As String
        Dim MoDataTable As DataTable
        Dim field_name As String
        Try
            ' Decimal 1 and 0 are used, so checked cells compare equal to 1 in CmdOk_Click; a null
            ' cell displays as unchecked.
            With reped
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            'messages and link result query
            lsSQL = ""
            field_name = ""
            lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 2, "", 0, moAppcontainer.moAppContainer.guser_id)

            MoDataTable = moDwf.GetData(lsSQL, moAppcontainer.moAppContainer.moSQLconnect, moAppcontainer.moAppContainer.moOraConnect, moAppcontainer.moAppContainer.mnDbType(0), field_name, moAppcontainer.moAppContainer.guser_id)

            ' The settings grid is bound and styled only when selector 2 returns rows. Column 2
            ' gets the checkbox, column 1 is hidden and column 0 is read-only.
            If Not MoDataTable Is Nothing Then
                If MoDataTable.Rows.Count > 0 Then
                    gcSetting.DataSource = MoDataTable.DefaultView
                    With grvwSetting
                        .Columns(2).ColumnEdit = Me.reped
                        .Columns(1).Visible = False
                        .Columns(0).OptionsColumn.AllowEdit = False
                        moAppcontainer.moAppContainer.initGridview(grvwSetting)
                    End With
                End If
            End If

            ' The links grid takes the checkbox on column 1 and keeps column 0 read-only.
            lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 3, "", 0, moAppcontainer.moAppContainer.guser_id)
            MoDataTable = moDwf.GetData(lsSQL, moAppcontainer.moAppContainer.moSQLconnect, moAppcontainer.moAppContainer.moOraConnect, moAppcontainer.moAppContainer.mnDbType(0), field_name, moAppcontainer.moAppContainer.guser_id)
            gclinks.DataSource = MoDataTable.DefaultView

            grvwLinks.Columns(1).ColumnEdit = Me.reped
            grvwLinks.Columns(0).OptionsColumn.AllowEdit = False

            'compliance link
            lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 4, "", 0, moAppcontainer.moAppContainer.guser_id)
            ' The compliance and designated-person grids stay editable except for their first
            ' column.
            MoDataTable = moDwf.GetData(lsSQL, moAppcontainer.moAppContainer.moSQLconnect, moAppcontainer.moAppContainer.moOraConnect, moAppcontainer.moAppContainer.mnDbType(0), field_name, moAppcontainer.moAppContainer.guser_id)
            gcCompliance.DataSource = MoDataTable.DefaultView
            grvwCompliance.OptionsBehavior.Editable = True
            grvwCompliance.Columns(0).OptionsColumn.AllowEdit = False


            ' designated person
            lsSQL = moLWUtility.getLettersetting(moAppcontainer.moAppContainer.moDwei, 5, "", 0, moAppcontainer.moAppContainer.guser_id)

            MoDataTable = moDwf.GetData(lsSQL, moAppcontainer.moAppContainer.moSQLconnect, moAppcontainer.moAppContainer.moOraConnect, moAppcontainer.moAppContainer.mnDbType(0), field_name, moAppcontainer.moAppContainer.guser_id)
            grconDP.DataSource = MoDataTable.DefaultView
            grvwDP.OptionsBehavior.Editable = True
            grvwDP.Columns(0).OptionsColumn.AllowEdit = False


        Catch ex As Exception
            moAppcontainer.moAppContainer.showerror(ex, Me)
        End Try


    End Sub

End Class
