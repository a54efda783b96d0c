' Lets the user edit and save letter templates and their supporting setting lists. The
' default-save handler writes the two rich-text editors to RTF files chosen by mnMenuIndex. It
' then rewrites the header, compliance, DP and links text files from their grids, and reloads
' every setting through the load methods. The PCR handlers store and fetch an HTML body in
' tblclrequestdesc, choosing the column by the Modify/Reject option and the row by the request
' number. loaddata fills those two lookups, and the exchange and book-type helpers fill repository
' combo boxes from queries.
Option Compare Text
Option Explicit On
Imports DevExpress.XtraGrid
Imports System
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.ServiceModel
Imports System.ComponentModel
Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Steps run in a fixed order: RTF footer and body, then header.txt; then compliance, DP and
    ''' links, which menu indexes 19 and 21 skip by handing off to cmdOK_Click; then the button
    ''' reset and reload.
    ''' </summary>
    Private Sub cmddefaultsave_Click(sender As Object, e As EventArgs) Handles cmddefaultsave.Click
        Try
            Dim lcBodypath, lcFooterPath, lcSetpath As String
            Dim lnCount As Integer
            Dim lcData As String
            lcBodypath = ""
            lcFooterPath = ""
            ' Any index not listed leaves both paths empty; File.Exists("") is False, so two "does
            ' not exist" messages appear and no RTF is saved.
            Select Case mnMenuIndex
                Case 14
                    lcFooterPath = gcApplPath & "\lettersetting\Footer.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\Matter.rtf"
                Case 15, 16, 22, 24
                    lcFooterPath = gcApplPath & "\lettersetting\ModifyFooter.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\ModifyMatter.rtf"
                Case 23
                    lcFooterPath = gcApplPath & "\lettersetting\RejectFooter.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\RejectMatter.rtf"
                Case 17
                    lcFooterPath = gcApplPath & "\lettersetting\RENRIZAFooter.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\RENRIZAMatter.rtf"
                Case 18
                    lcFooterPath = gcApplPath & "\lettersetting\ClosureFooter.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\ClosureMatter.rtf"
                Case 19
                    lcFooterPath = gcApplPath & "\lettersetting\DPCLoseFooter.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\DPCLoseMatter.rtf"
                Case 20
                    lcFooterPath = gcApplPath & "\lettersetting\SegmentFooter.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\SegmentMatter.rtf"
                Case 21
                    lcFooterPath = gcApplPath & "\lettersetting\NSDLCLoseFooter.rtf"
                    lcBodypath = gcApplPath & "\lettersetting\NSDLCLoseMatter.rtf"
            End Select
            ' The RTF templates are only overwritten, never created; a missing file is reported
            ' and skipped while the rest of the save still runs.
            If Not System.IO.File.Exists(lcFooterPath) Then
                XtraMessageBox.Show("The File " & lcFooterPath & " does not exist.", "ZENSATRO - " & Text)
            Else
                rchtxtFooter.SaveDocument(lcFooterPath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            End If
            If Not System.IO.File.Exists(lcBodypath) Then
                XtraMessageBox.Show("The File " & lcBodypath & " does not exist.", "ZENSATRO - " & Text)
            Else
                rchtxtpara.SaveDocument(lcBodypath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            End If
            lcSetpath = ""
            lcData = ""
            lcSetpath = gcApplPath & "\lettersetting\header.txt"
            ' If header.txt is missing, an empty file is created and the grid is not written on
            ' this pass; only an existing file gets the rows.
            If Not System.IO.File.Exists(lcSetpath) Then
                System.IO.File.Create(lcSetpath).Dispose()
            Else
                FileSystem.Kill(lcSetpath)
                ' Kill followed by Append gives a fresh file; every block reuses file number 1, so
                ' each must close it before the next opens it.
                FileOpen(1, lcSetpath, OpenMode.Append)
                For lnCount = 0 To grvwSetting.RowCount - 1
                    lcData = ""
                    ' Concatenating the cell object turns a missing value into an empty string, so
                    ' each header line holds just that row's Select value.
                    lcData &= grvwSetting.GetRowCellValue(lnCount, "Select")
                    ' Print adds no line break itself, so each row supplies vbNewLine; the closing
                    ' ",,,," line therefore ends without one.
                    Print(1, lcData & vbNewLine)

                Next
                Print(1, ",,,,")
                FileClose(1)
            End If
            If mnMenuIndex = 19 Or mnMenuIndex = 21 Then
                cmdOK_Click(sender, e)
                Exit Sub
            End If


            ' Unlike header.txt and links.txt, a missing compliance file is only reported, not
            ' created.
            lcSetpath = gcApplPath & "\lettersetting\compliance.txt"
            If Not System.IO.File.Exists(lcSetpath) Then
                XtraMessageBox.Show("The File " & lcSetpath & " does not exist.", "ZENSATRO - " & Text)
            Else
                FileSystem.Kill(lcSetpath)
                FileOpen(1, lcSetpath, OpenMode.Append)
                For lnCount = 0 To grvwCompliance.RowCount - 1
                    lcData = ""
                    ' Convert.ToString yields "" for Nothing or DBNull, so blank cells still keep
                    ' four fields, e.g. "Name,,123,Seg".
                    lcData &= Convert.ToString(grvwCompliance.GetRowCellValue(lnCount, "Name")).Trim & ","
                    lcData &= Convert.ToString(grvwCompliance.GetRowCellValue(lnCount, "EmailID")).Trim & ","
                    lcData &= Convert.ToString(grvwCompliance.GetRowCellValue(lnCount, "ContactNo.")).Trim & ","
                    lcData &= Convert.ToString(grvwCompliance.GetRowCellValue(lnCount, "Segments")).Trim
                    Print(1, lcData & vbNewLine)
                Next
                Print(1, ",,,,")
                FileClose(1)
            End If

            lcSetpath = gcApplPath & "\lettersetting\DPDetails.txt"
            If Not System.IO.File.Exists(lcSetpath) Then
                XtraMessageBox.Show("The File " & lcSetpath & " does not exist.", "ZENSATRO - " & Text)
            Else
                FileSystem.Kill(lcSetpath)
                FileOpen(1, lcSetpath, OpenMode.Append)
                For lnCount = 0 To grvwDP.RowCount - 1
                    lcData = ""
                    ' These cells use ToString directly, so a cell with no value throws and
                    ' control jumps to the Catch handler, which closes file 1.
                    lcData &= grvwDP.GetRowCellValue(lnCount, "EXCHANGE").ToString().Trim & ","
                    lcData &= grvwDP.GetRowCellValue(lnCount, "CMBPID").ToString().Trim & ","
                    lcData &= grvwDP.GetRowCellValue(lnCount, "CMNAME").ToString().Trim
                    Print(1, lcData & vbNewLine)
                Next
                Print(1, ",,,,")
                FileClose(1)
            End If


            lcSetpath = gcApplPath & "\lettersetting\links.txt"
            If Not System.IO.File.Exists(lcSetpath) Then
                System.IO.File.Create(lcSetpath).Dispose()
            Else
                FileSystem.Kill(lcSetpath)
                FileOpen(1, lcSetpath, OpenMode.Append)
                For lnCount = 0 To grvwLinks.RowCount - 1
                    lcData = ""
                    ' Lines start with a one-based row number, so grid row index 2 writes "3,"
                    ' followed by the Select value and the link text.
                    lcData &= (lnCount + 1).ToString() & ","
                    lcData &= grvwLinks.GetRowCellValue(lnCount, "Select").ToString().Trim & ","
                    lcData &= grvwLinks.GetRowCellValue(lnCount, "links")

                    Print(1, lcData & vbNewLine)
                Next
                Print(1, ",,,,")
                FileClose(1)
            End If

            ' The buttons are restored to their normal state, and each load method then re-reads
            ' the files so the grids and editors show what was just written.
            cmddefaultSetting.Visible = True
            cmddefaultsave.Visible = False
            leFirmName.Enabled = True
            CmdOk.Enabled = True
            CmdExit.Enabled = True
            loadparaSetting()
            loadFooterSetting()
            loadComplianceSetting()
            loaddpSetting()
            loadLinkSetting()
            loadHeaderSetting()
        Catch ex As Exception
            ' Closes file 1 in case an exception left it open mid-write, so the next save can
            ' reopen that file number.
            FileClose(1)
            CatchOperations(ex, Me)
        End Try
    End Sub
    
    ''' <summary>
    ''' The checker uses US English; only tabs 0, 1, 6 and 7 have an editor mapped, so on any other
    ''' tab this does nothing.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSpellChk.ItemClick
        SpellChecker.Culture = New Globalization.CultureInfo("en-us")
        If XtraTabControl1.SelectedTabPageIndex = 0 Then
            SpellChecker.Check(rchtxtpara)
        ElseIf XtraTabControl1.SelectedTabPageIndex = 1 Then
            SpellChecker.Check(rchtxtFooter)
        ElseIf XtraTabControl1.SelectedTabPageIndex = 6 Then
            SpellChecker.Check(rchtxtEmailBody)
        ElseIf XtraTabControl1.SelectedTabPageIndex = 7 Then
            SpellChecker.Check(rchtxtpcrbody)
        End If
    End Sub

    ''' <summary>
    ''' Items are cleared first so repeated calls don't stack duplicates; a null code becomes an
    ''' empty entry.
    ''' </summary>
    Private Sub SetRepoExch()
        Try
            repoccboExchEdit.Items.Clear()
            Dim lcSql, lcWhere As String
            Dim dt_Mastdata As New DataTable
            lcSql = ""
            lcWhere = ""
            lcWhere = ""
            lcWhere &= "select distinct trim(exchange.code) as ""EXCHANGE"" from exchange@cmldlink order by EXCHANGE "
            dt_Mastdata = GetDataTable(lcWhere)
            If dt_Mastdata IsNot Nothing Then
                If dt_Mastdata.Rows.Count > 0 Then
                    For lcCount As Integer = 0 To dt_Mastdata.Rows.Count - 1
                        repoccboExchEdit.Items.Add(If(IsDBNull(dt_Mastdata.Rows(lcCount)("EXCHANGE")), "", dt_Mastdata.Rows(lcCount)("EXCHANGE").ToString.Trim))
                    Next
                End If
            End If
            ' The font is applied even when the query returns no rows.
            repoccboExchEdit.Appearance.Font = New Font("Bookman Old Style", 7.8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The argument is a comma-and-space list from a multi-select, e.g. "BSE, NSE" becomes
    ''' "BSE','NSE" and so yields IN ('BSE','NSE'); Nothing leaves the list cleared and empty.
    ''' </summary>
    Private Sub SetRepoBookType(lcExch As String)
        Try
            repoccboBookType.Items.Clear()
            Dim lcSql, lcWhere As String
            Dim dt_Mastdata As New DataTable
            lcSql = ""
            lcWhere = ""
            If lcExch Is Nothing Then
                Exit Sub
            End If
            ' Quotes are doubled before the separators are rewritten, so the quotes inserted for
            ' the IN list are not doubled too.
            lcExch = lcExch.Replace("'", "''")
            lcExch = lcExch.Replace(", ", "','")
            lcWhere = ""
            lcWhere &= " select distinct trim(exgroup.booktype) as ""BOOKTYPE"" from exgroup@cmldlink"
            lcWhere &= " where exgroup.code in ('" & lcExch & "')"
            lcWhere &= " Order by booktype"
            dt_Mastdata = GetDataTable(lcWhere)
            If dt_Mastdata IsNot Nothing Then
                If dt_Mastdata.Rows.Count > 0 Then
                    For lcCount As Integer = 0 To dt_Mastdata.Rows.Count - 1
                        repoccboBookType.Items.Add(If(IsDBNull(dt_Mastdata.Rows(lcCount)("BOOKTYPE")), "", dt_Mastdata.Rows(lcCount)("BOOKTYPE").ToString.Trim))
                    Next
                End If
            End If
            repoccboBookType.Appearance.Font = New Font("Bookman Old Style", 7.8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    
    Private Sub frmLetterSetting_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Hides the shared wait form once the form is actually on screen.
        WaitForm.Instance("Loading...") = False
    End Sub
    Private Sub rchtxtpara_Click(sender As Object, e As EventArgs) Handles rchtxtpara.Click

    End Sub
    
    ''' <summary>
    ''' Stores the PCR editor's HTML with single quotes doubled for the SQL literal; LD_Execute's
    ''' affected-row count decides the message, and zero or less means no request matched.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Dim lcSql As String
        Dim lnAffect As Integer = 0
        Dim lcData As String = ""
        lcData = rchtxtpcrbody.HtmlText.ToString
        lcData = lcData.Replace("'", "''")
        ' Any option value other than "Modify" is treated as Reject and written to crejectmatter.
        If leoption.EditValue = "Modify" Then
            lcSql &= "update tblclrequestdesc  set cmodifymatter = '" & lcData & "'  where nrequestno = '" & leRequestdesc.EditValue & "'"
            lnAffect = LD_Execute(lcSql)
            If lnAffect <= 0 Then
                ZensatroShowMessage("No record was updated", "ZENSATRO - Modify Matter", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
                Exit Sub
            End If
            ZensatroShowMessage("Updated Sucessfully", "ZENSATRO - Modify Matter", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
        Else
            lcSql &= "update tblclrequestdesc  set crejectmatter = '" & lcData & "'  where nrequestno = '" & leRequestdesc.EditValue & "'"
            lnAffect = LD_Execute(lcSql)
            If lnAffect <= 0 Then
                ZensatroShowMessage("No record was updated", "ZENSATRO - Reject Matter", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
                Exit Sub
            End If
            ZensatroShowMessage("Updated Sucessfully", "ZENSATRO - Reject Matter", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
        End If
       
    End Sub
    ''' <summary>
    ''' Needs a request selected; loads the column matching the option into the PCR editor, and
    ''' shows the error text if there is one, otherwise a no-match notice.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim lcError, lcSql As String
        Dim dt As New DataTable
        lcError = ""
        If leRequestdesc.Text = "" Then
            ZensatroShowMessage("Please select the request description", "ZENSATRO - PCR Letter setting", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
            Exit Sub
        Else
            If leoption.EditValue = "Modify" Then
                lcSql = "select cmodifymatter from tblclrequestdesc where nrequestno = '" & leRequestdesc.EditValue & "' "
                dt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
                If lcError <> "" OrElse dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    ZensatroShowMessage(If(lcError <> "", lcError, "No matter found for the selected request"), "ZENSATRO - PCR Letter setting", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
                    Exit Sub
                End If
                rchtxtpcrbody.HtmlText = dt.Rows(0).Item("cmodifymatter").ToString
            Else
                lcSql = "select crejectmatter from tblclrequestdesc where nrequestno = '" & leRequestdesc.EditValue & "' "
                dt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
                If lcError <> "" OrElse dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    ZensatroShowMessage(If(lcError <> "", lcError, "No matter found for the selected request"), "ZENSATRO - PCR Letter setting", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information, Nothing)
                    Exit Sub
                End If
                rchtxtpcrbody.HtmlText = dt.Rows(0).Item("crejectmatter").ToString
            End If
            
        End If
    End Sub
   
    ''' <summary>
    ''' Fills the option and request lookups and preselects the first row of each; it has no Return,
    ''' so callers receive Nothing.
    ''' </summary>
    Function loaddata() As Object
        Dim lcSql As String
        Dim dtreq As New DataTable

        lcSql = ""
        ' Builds the Modify/Reject choices as a two-row table from dual rather than from a stored
        ' list.
        lcSql &= " select 'Modify' as COPTION  from dual "
        lcSql &= " union select 'Reject' as COPTION from dual"

        With leoption
            .Properties.DataSource = GetDataTable(lcSql)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COPTION", 10, "COPTION"))
            .Properties.ValueMember = "COPTION"
            .Properties.DisplayMember = "COPTION"
        End With
        ' The first option row becomes the default that CmdSave and cmdRefresh branch on.
        leoption.EditValue = leoption.Properties.DataSource.rows(0).Item("COPTION").ToString

        lcSql = ""
        lcSql &= " select  NREQUESTNO , CREQUESTDESC  from tblclrequestdesc "

        With leRequestdesc
            .Properties.DataSource = GetDataTable(lcSql)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NREQUESTNO", 10, "NREQUESTNO"))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CREQUESTDESC", 30, "CREQUESTDESC"))
            ' The number column is hidden; users pick by description while EditValue holds
            ' NREQUESTNO, which the update and select statements match on.
            .Properties.Columns(0).Visible = False
            .Properties.ValueMember = "NREQUESTNO"
            .Properties.DisplayMember = "CREQUESTDESC"
        End With
        ' Requires at least one request row; with an empty table, rows(0) throws, and there is no
        ' handler here.
        leRequestdesc.EditValue = leRequestdesc.Properties.DataSource.rows(0).Item("NREQUESTNO")

    End Function
End Class
