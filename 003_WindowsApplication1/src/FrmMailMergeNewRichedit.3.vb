' Option Compare Text makes string comparisons in this file case-insensitive, which affects the
' Select Case checks on combo text. cmdRefresh_Click loads the chosen letter's RTF template into
' two rich edit controls. It then builds query conditions from the check boxes, runs the query
' method that matches the letter name, binds the result to the grid with only the selection column
' editable, and loads the stored HTML email body. cmdmail_Click sets strsenttos and then calls
' composemail. AddPdf copies pages from a PDF file into an iTextSharp document that is already
' open, optionally limited to a page list.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker
Imports System.Net.Mail

Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True only when the user confirms closing through CmdExit.
    ''' </summary>
    Dim isbuttonclose As Boolean
    ''' <summary>
    ''' Check editor attached to the DBCOLUMN0095 selection column on each refresh.
    ''' </summary>
    Dim ce_rowselect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Appended to the conditions for the blank-email and bank-email filters.
    ''' </summary>
    Dim oObject As Object
    ''' <summary>
    ''' Every branch of the letter-name Select Case sets this to an empty string before it is passed
    ''' to setQueryCondition.
    ''' </summary>
    Dim squery As String
    ''' <summary>
    ''' Set by cmdmail_Click before composemail runs.
    ''' </summary>
    Dim strsenttos As String

    ''' <summary>
    ''' Refreshes the template, the recipient grid and the email body for the selected letter and
    ''' sub-letter. Any exception is shown through ExceptionMsg.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        Dim dtdata As New DataTable()
        Dim dset As New DataSet
        Dim oQuery As New clsquery()

        Dim ssql As String = String.Empty
        Dim sinnerjoinquery As String = String.Empty

        Try
            ' The bounce-email filter needs both send dates, so the refresh stops here and focus
            ' goes to the start date.
            If chkonlyBounceEmail.Checked = True Then
                Select Case True
                    Case ddpEmailSendStart.Text.Trim = "" Or ddpEmailSendEnd.Text.Trim = ""
                        Dim rst As DialogResult = XtraMessageBox.Show(CCMService.Common.MSG0031, Me.Text)
                        ddpEmailSendStart.Focus()
                        Exit Sub
                End Select
            End If
            ' Defaults to CONFIG0005 and changes with the date criterion chosen. Only the
            ' welcome-letter query (DATA0063) receives it.
            Dim permanentaddress As String = CCMService.Common.CONFIG0005
            Select Case cboDateCriteria.Text

                Case "Record Date"
                    permanentaddress = CCMService.Common.MSG0078

                Case "Account Opening Date"
                    permanentaddress = CCMService.Common.MSG0080

                Case "Correct Account Open Date"
                    permanentaddress = CCMService.Common.CONFIG0117

                Case "Softex Update Date"
                    permanentaddress = CCMService.Common.MSG0079
            End Select

            Dim mailDtTable As New DataTable
            ssql = ""
            ssql = ssql & CCMService.Common.MSG0075
            ' Names are upper-cased and single quotes are doubled, so a name such as O'BRIEN
            ' becomes 'O''BRIEN' and does not end the SQL literal early.
            ssql = ssql & vbCrLf & CCMService.Common.MSG0184 & CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "'"
            ssql = ssql & CCMService.Common.MSG0185 & cbosublettername.Text.Trim.ToUpper.Replace("'", "''") & "'"

            ' When SQL encryption is on, a random Rnd() value is appended and the plain query is
            ' logged. The query is then encrypted and logged again, and ogetdata receives the same
            ' flag.
            If clsgeneral.encryptsql = CCMService.Common.CONFIG0002 Then

                sRancombuilder = Rnd()
                ssql = ssql & CCMService.Common.CONFIG0001 & sRancombuilder
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, CCMService.Common.MSG0073 & ssql)

                ssql = CCMService.Common.CommonCryptoEngine.EncryptSql(ssql, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, CCMService.Common.MSG0072 & ssql)
            End If

            mailDtTable = tblogin.ogetdata(ssql, clsgeneral.encryptsql)
            If mailDtTable.Rows.Count > 0 Then
                Dim ms As MemoryStream = New MemoryStream
                ' The template column of the first row holds the RTF bytes.
                Dim byteArray As Byte() = mailDtTable.Rows(0).Item(CCMService.Common.DBCOLUMN0017)
                ms = New MemoryStream(byteArray)
                If byteArray.Length > 0 Then
                    RichEditControl1.LoadDocument(ms, DocumentFormat.Rtf)
                    ' The first LoadDocument leaves the stream at its end, so it is rewound before
                    ' the same bytes are loaded into the second control.
                    ms.Position = 0
                    RichEditControl2.LoadDocument(ms, DocumentFormat.Rtf)
                End If
                cTxtLetterDesc.Text = mailDtTable.Rows(0).Item(CCMService.Common.MSG0069)

            End If

            ' These conditions assign p_condition rather than append to it. If several boxes are
            ' checked, bounce-only overrides bank-only, which overrides ignore-blank.
            If chkIgnoreBlankEmail.Checked = True And clsgeneral.sloginusers(16) = CCMService.Common.CONFIG0701 Then
                oQuery.p_condition = CCMService.Common.CONFIG0122 & oObject
            End If

            If chkonlybankemail.Checked = True And clsgeneral.sloginusers(16) = CCMService.Common.CONFIG0701 Then
                oQuery.p_condition = CCMService.Common.CONFIG0121 & oObject
            End If

            If chkonlyBounceEmail.Checked = True Then
                ' Occurrences of CONFIG0005 in the sub-letter name are replaced by "2" before it
                ' goes into the bounce condition along with the quoted start and end dates.
                oQuery.p_condition = CCMService.Common.CONFIG0120 & Replace(cbosublettername.Text.Trim.Replace("'", "''"), CCMService.Common.CONFIG0005, "2") & CCMService.Common.CONFIG0119 & ddpEmailSendStart.Text.Replace("'", "''") & CCMService.Common.CONFIG0118 & ddpEmailSendEnd.Text.Replace("'", "''") & CCMService.Common.CONFIG0003

            End If

            If chkactiveclient.Checked = True Then
                oQuery.p_activeclient = CCMService.Common.CONFIG0127
            End If

            If frmLogin.usergroupkey = frmLogin.group_management Then
                ' For the management user group, the branch condition is appended to whatever
                ' condition was set above.
                oQuery.p_condition = oQuery.p_condition & Class_OpeningForm.rstcommoncondition_rm_branch(CCMService.Common.CONFIG0130, CCMService.Common.CONFIG0131)

            End If


            Select Case CboLetterName.Text.Trim
                Case CCMService.Common.DATA0032, CCMService.Common.DATA0113, CCMService.Common.DATA0119
                    squery = ""
                Case CCMService.Common.DATA0015
                    squery = ""
                Case CCMService.Common.DATA0106
                    squery = ""
                Case ""
                    squery = ""
                Case Else
                    squery = ""

            End Select

            oQuery.setQueryCondition(squery, CboLetterName.Text.Trim, cbosublettername.Text.Trim)

            Select Case CboLetterName.Text.Trim

                Case CCMService.Common.DATA0062


                    dset = oQuery.comrptUserdefined(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)


                Case CCMService.Common.DATA0063

                    dset = oQuery.comrptWelcome(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text, permanentaddress)


                Case CCMService.Common.DATA0032, CCMService.Common.DATA0113, CCMService.Common.DATA0119

                    dset = oQuery.comRptCDDReminder(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text, CboLetterName.Text.Trim)


                Case CCMService.Common.DATA0092

                    dset = oQuery.comrptAddressModify(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text, chkSendOnBothaddress.CheckState)

                Case CCMService.Common.DATA0125
                    dset = oQuery.comrptContactModify(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)


                Case CCMService.Common.DATA0154
                    dset = oQuery.comrptBankModify(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                Case CCMService.Common.DATA0015
                    dset = oQuery.comRptCIPLetter(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text, cmbRiskprofile.Text.Trim, chkSeniorCitizen.CheckState)

                Case CCMService.Common.DATA0106, CCMService.Common.DATA0107, CCMService.Common.DATA0108
                    dset = oQuery.comRptClosureLetter(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text, CboLetterName.Text.Trim)
                Case CCMService.Common.DATA0033
                    dset = oQuery.comrptEkycfinalpdf(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text, "")

                Case CCMService.Common.DATA0034
                    dset = oQuery.comrptreactivationletter(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)
            End Select
            ' An empty result only shows a message; the empty table is still bound, which clears
            ' the grid.
            If dset.Tables(0).Rows.Count = 0 Then
                Dim rst As DialogResult = XtraMessageBox.Show(Me, CCMService.Common.MSG0009, CCMService.Common.CONFIG0038 & Me.Text, MessageBoxButtons.OK)
            End If
            dtdata = dset.Tables(0)
            ' The data source and columns are cleared first so the grid builds its columns from
            ' the new table's schema.
            grconData.DataSource = Nothing
            grvwdata.Columns.Clear()
            grconData.DataSource = dtdata
            grvwdata.Columns(CCMService.Common.DBCOLUMN0095).ColumnEdit = ce_rowselect

            ' Every column except the selection column is made read-only, so ticking rows is the
            ' only edit allowed.
            For i As Integer = 0 To grvwdata.Columns.Count - 1
                If grvwdata.Columns(i).FieldName <> CCMService.Common.DBCOLUMN0095 Then
                    grvwdata.Columns(i).OptionsColumn.ReadOnly = True
                End If
            Next
            Call General_Form_Level_Task(grvwdata)
            grvwdata.BestFitColumns()
            ssql = ""
            ' A second lookup on the same letter and sub-letter fetches the email body, with the
            ' same optional encryption.
            ssql = ssql & CCMService.Common.MSG0123
            ssql = ssql & vbCrLf & CCMService.Common.CONFIG0134 + CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "'"
            ssql = ssql & CCMService.Common.MSG0185 & cbosublettername.Text.Trim.ToUpper.Replace("'", "''") & "'"

            If clsgeneral.encryptsql = CCMService.Common.CONFIG0002 Then

                sRancombuilder = Rnd()
                ssql = ssql & CCMService.Common.CONFIG0001 & sRancombuilder
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, CCMService.Common.MSG0073 & ssql)

                ssql = CCMService.Common.CommonCryptoEngine.EncryptSql(ssql, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, CCMService.Common.MSG0072 & ssql)
            End If

            Dim dtEmailBody As DataTable = tblogin.ogetdata(ssql, clsgeneral.encryptsql)

            If dtEmailBody.Rows.Count > 0 Then
                Dim byteArray As Byte()
                Dim ms As MemoryStream = New MemoryStream
                ' A null body column is skipped, and so is a zero-length one, leaving the email
                ' body editor as it was.
                If IsDBNull(dtEmailBody.Rows(0).Item(CCMService.Common.DBCOLUMN0129)) = False Then
                    byteArray = dtEmailBody.Rows(0).Item(CCMService.Common.DBCOLUMN0129)
                    ms = New MemoryStream(byteArray)
                    If byteArray.Length > 0 Then
                        Dim rchcontent As Boolean = rchtxtEmailBody.LoadDocument(ms, DocumentFormat.Html)
                    End If
                End If
            End If


        Catch ex As Exception
            Call ExceptionMsg(ex, Me)
        End Try

    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' The form closes only on Yes, and isbuttonclose records that the close came from this
        ' button.
        Dim rst As DialogResult = XtraMessageBox.Show(CCMService.Common.MSG0024, Me.Text, MessageBoxButtons.YesNo)
        If rst = Windows.Forms.DialogResult.Yes Then
            isbuttonclose = True
            Me.Close()
        End If
    End Sub

    Private Sub cmdmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmail.Click
        strsenttos = CCMService.Common.CONFIG0159
        composemail()

    End Sub

    ''' <summary>
    ''' Appends pages of sInFilePath to oPdfDoc, one new page each, at each page's rotated size.
    ''' ipagelist is comma-separated: "1,3" copies only pages 1 and 3, and an empty list copies all
    ''' pages.
    ''' </summary>
    Public Sub AddPdf(ByVal sInFilePath As String, ByRef oPdfDoc As iTextSharp.text.Document, ByRef oPdfWriter As iTextSharp.text.pdf.PdfWriter, Optional ByRef ipagelist As String = "")
        Try
            Dim directContent As PdfContentByte = oPdfWriter.DirectContent
            Dim pr As PdfReader = New PdfReader(sInFilePath)
            ' n is the page count minus one, and m is incremented before use, so m runs from 1 up
            ' to NumberOfPages.
            Dim n As Integer = pr.NumberOfPages - 1
            Dim pagenumberarr() As String
            Dim m As Integer = 0
            If ipagelist <> "" Then
                pagenumberarr = ipagelist.ToString().Split(",")
            End If

            Do Until m > n

                m += 1

                If ipagelist = "" Then

                Else
                    If pagenumberarr.Count > 0 Then
                        ' An entry matches only if its text equals the page number as text, so
                        ' list items should have no spaces.
                        If pagenumberarr.Contains(m) Then
                        Else
                            Continue Do
                        End If
                    End If

                End If
                Dim p = pr.GetPageRotation(m)

                Dim page As PdfImportedPage = oPdfWriter.GetImportedPage(pr, m)
                ' The size is set before NewPage because iTextSharp applies it to the next page it
                ' opens.
                Dim rets = oPdfDoc.SetPageSize(pr.GetPageSizeWithRotation(m))

                Dim res = oPdfDoc.NewPage()

                ' For a page rotated 90 or 270, the matrix (0,-1,1,0,0,h) maps point (x,y) to
                ' (y,h-x). On an 842x595 rotated page, h is 595, so the imported origin (0,0)
                ' lands at (0,595).
                If p = 90 Or p = 270 Then
                    directContent.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, pr.GetPageSizeWithRotation(m).Height)

                Else
                    directContent.AddTemplate(page, 1.0F, 0, 0, 1.0F, 0, 0)
                End If

            Loop
            ' The reader is closed only after all pages are stamped, because the imported pages
            ' read from it until then.
            pr.Close()

        Catch exp As Exception
            ' Errors are shown but not rethrown, so the caller's document and writer stay open
            ' with whatever pages were already added.
            Call ExceptionMsg(exp, Me)
        End Try
    End Sub

End Class
