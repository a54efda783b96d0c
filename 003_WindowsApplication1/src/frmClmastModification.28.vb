' Turns three parts of the client-master modification screen into delimited text and posts each
' part to the back office: the segment grid rows, the check-entry grid rows and thirty
' user-defined text boxes. It also builds a document-image query, asks the user for a save path
' and looks up an existing transaction. Each posting routine runs in the same order. It builds the
' payload from a child control, formats sFormatInsertBackOfficeApplication with the transaction
' number, gets a key from fncGetKey, inserts the payload under that key and then calls
' fncLogicalCommitSegment with a section tag. The commit uses the same key, so it runs only after
' a successful insert. Failures come back as False, and exceptions go to ShowErrMessage instead of
' propagating.
Option Compare Text

#Region "Imports"

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer
Imports CCMService.Common
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpellChecker
Imports WindowsApplication1.modulahan
Imports System.ServiceModel
Imports System.Web.Script.Serialization

Imports System.Text


#End Region
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Data Member"



#End Region

#Region "Function n Sub"

    ''' <summary>
    ''' Builds one record per segment grid row: seven fields, each followed by sCommaDelimeter, then
    ''' the tag SEGMENT. Records are joined by sNewDelimeter. The text is then posted and committed
    ''' under the SEGMENT tag, and the function returns True only when both the insert and the
    ''' commit succeed.
    ''' </summary>
    Private Function LoadingDataSegment(ByVal cTransNumber As String) As Boolean


        Try
            Dim sbInsert As New System.Text.StringBuilder
            Dim cQuery As String
            Dim mFrmSegmentDetails = lousrsegmentdetails.grvwsegment

            ' With two rows the text is fields1,SEGMENT{new}fields2,SEGMENT followed by one more
            ' comma delimiter and a line break. With zero rows the loop is skipped, and only that
            ' trailing delimiter and line break are posted and committed.
            For i As Integer = 0 To mFrmSegmentDetails.RowCount - 1
                sbInsert.Append(mFrmSegmentDetails.GetRowCellValue(i, "SEGMENT_PARTICIPANT_CODE").ToString.Trim & sCommaDelimeter)
                sbInsert.Append(mFrmSegmentDetails.GetRowCellValue(i, "SEGMENT_CODE").ToString.Trim & sCommaDelimeter)
                sbInsert.Append(mFrmSegmentDetails.GetRowCellValue(i, "EXCHANGE_CODE").ToString.Trim & sCommaDelimeter)
                sbInsert.Append(mFrmSegmentDetails.GetRowCellValue(i, "TRADE_PARTY_CODE").ToString.Trim & sCommaDelimeter)
                sbInsert.Append(mFrmSegmentDetails.GetRowCellValue(i, "LONG_CYCLE_NUMBER").ToString.Trim & sCommaDelimeter)
                sbInsert.Append(mFrmSegmentDetails.GetRowCellValue(i, "SHORT_CYCLE_NUMBER").ToString.Trim & sCommaDelimeter)
                ' The seventh field of every row is the current firm number, not a grid value.
                sbInsert.Append(CurrentFirmNumber.Trim & sCommaDelimeter)
                ' The last row gets no sNewDelimeter, so the record list does not end in an empty
                ' record.
                If i = mFrmSegmentDetails.RowCount - 1 Then
                    sbInsert.Append("SEGMENT")
                Else
                    sbInsert.Append("SEGMENT" & sNewDelimeter)
                End If


            Next
            sbInsert.AppendLine(sCommaDelimeter)

            ' The key returned here links the insert to the later commit, and both calls below
            ' receive it.
            cQuery = String.Format(sFormatInsertBackOfficeApplication, cTransNumber)
            Dim cKey = fncGetKey(cQuery)

            'Format for Insert
            'InsertBackOfficeApplication
            If Not fncInsertBackOfficeApplication(cKey, sbInsert.ToString) Then
                Return False
            End If

            If Not fncLogicalCommitSegment("SEGMENT", cKey) Then
                CommonClient.WaitForm.Instance.ShowWaitForm = False
                CommonClient.MessageBox("Faill Commit Segment Condition.", "Error Commit Segment", MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

        Catch ex As Exception
            ' Any exception, including one raised while reading a grid cell, is reported through
            ' ShowErrMessage and turned into False, so the caller only ever receives a Boolean.
            ShowErrMessage(ex, Me)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Turns the check-entry grid into records tagged SSLCHECKENTRY, then posts and commits them
    ''' with the same key steps as the segment routine.
    ''' </summary>
    Private Function LoadingDataCheckEntry(ByVal cTransNumber As String) As Boolean

        Try
            Dim sbInsert As New Text.StringBuilder
            Dim cQuery As String
            Dim mFrmCheckEntry = lousrcheckentry.grvwsslcheckentry

            For i As Integer = 0 To mFrmCheckEntry.RowCount - 1
                ' Rows whose CODE_IDENTIFIER is blank after trimming are skipped entirely and add
                ' neither fields nor a separator.
                If (mFrmCheckEntry.GetRowCellValue(i, "CODE_IDENTIFIER").ToString.Trim <> "") Then
                    ' The separator goes before every included record except the first, so rows
                    ' skipped above never leave an empty record between separators.
                    If sbInsert.Length > 0 Then sbInsert.Append(sNewDelimeter)
                    ' Under Option Compare Text these cases match without regard to case. For
                    ' example, a cell holding code_identifier2 matches the second case and writes
                    ' CODE_IDENTIFIER2 as a leading field, and the next append writes
                    ' code_identifier2 again as typed. Any other value gets no leading field, so
                    ' its record is one field shorter.
                    Select Case mFrmCheckEntry.GetRowCellValue(i, "CODE_IDENTIFIER").ToString.Trim
                        Case "CODE_IDENTIFIER1"
                            sbInsert.Append("CODE_IDENTIFIER1" & sCommaDelimeter)
                        Case "CODE_IDENTIFIER2"
                            sbInsert.Append("CODE_IDENTIFIER2" & sCommaDelimeter)
                        Case "CODE_IDENTIFIER3"
                            sbInsert.Append("CODE_IDENTIFIER3" & sCommaDelimeter)
                        Case "CODE_IDENTIFIER4"
                            sbInsert.Append("CODE_IDENTIFIER4" & sCommaDelimeter)
                    End Select
                    sbInsert.Append(mFrmCheckEntry.GetRowCellValue(i, "CODE_IDENTIFIER").ToString.Trim & sCommaDelimeter)
                    sbInsert.Append(mFrmCheckEntry.GetRowCellValue(i, "RELATIVE_POSITION").ToString.Trim & sCommaDelimeter)
                    sbInsert.Append(mFrmCheckEntry.GetRowCellValue(i, "COMPARE_OPERATOR").ToString.Trim & sCommaDelimeter)
                    sbInsert.Append(mFrmCheckEntry.GetRowCellValue(i, "LATITUDE_LOW").ToString.Trim & sCommaDelimeter)
                    sbInsert.Append(mFrmCheckEntry.GetRowCellValue(i, "LONGITUDE_LOW").ToString.Trim & sCommaDelimeter)
                    sbInsert.Append(mFrmCheckEntry.GetRowCellValue(i, "LATITUDE_HIGH").ToString.Trim & sCommaDelimeter)
                    sbInsert.Append(mFrmCheckEntry.GetRowCellValue(i, "LONGITUDE_HIGH").ToString.Trim & sCommaDelimeter)
                    ' Unlike in the segment routine, the firm number is appended here without
                    ' trimming.
                    sbInsert.Append(CurrentFirmNumber & sCommaDelimeter)
                    sbInsert.Append("SSLCHECKENTRY")
                End If
            Next

            ' When no rows are included, the payload is only this trailing delimiter and line
            ' break, and it is still inserted and committed.
            sbInsert.AppendLine(sCommaDelimeter)
            cQuery = String.Format(sFormatInsertBackOfficeApplication, cTransNumber)
            Dim cKey = fncGetKey(cQuery)

            'Format for Insert
            'InsertBackOfficeApplication
            If Not fncInsertBackOfficeApplication(cKey, sbInsert.ToString) Then
                Return False
            End If

            If Not fncLogicalCommitSegment("SSLCHECKENTRY", cKey) Then
                CommonClient.WaitForm.Instance.ShowWaitForm = False
                CommonClient.MessageBox("Faill Commit Segment Condition.", "Error Commit Segment", MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

        Catch ex As Exception
            ShowErrMessage(ex, Me)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Posts the thirty label identifier boxes of the user-defined panel as one record and commits
    ''' it under USERDEFINEDCLDATA. The box texts are used as entered, without trimming, so any
    ''' spaces typed by the user go into the payload.
    ''' </summary>
    Private Function LoadingDataUserDefined(ByVal cTransNumber As String) As Boolean

        Try
            Dim sbInsert As New System.Text.StringBuilder
            Dim cQuery As String
            Dim mFrmuserdefined = lousruserdefined


            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier1.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier2.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier3.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier4.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier5.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier6.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier7.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier8.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier9.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier10.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier11.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier12.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier13.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier14.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier15.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier16.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier17.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier18.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier19.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier20.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier21.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier22.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier23.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier24.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier25.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier26.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier27.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier28.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier29.Text & sCommaDelimeter)
            sbInsert.Append(mFrmuserdefined.ctxtldlabelidentifier30.Text & sCommaDelimeter)
            ' Every box is already followed by a delimiter, so this adds a second one before the
            ' line break. Empty boxes still take their position, which keeps the thirty fields in
            ' a fixed order.
            sbInsert.AppendLine(sCommaDelimeter)


            cQuery = String.Format(sFormatInsertBackOfficeApplication, cTransNumber)
            Dim cKey = fncGetKey(cQuery)

            'Format for Insert
            'InsertBackOfficeApplication
            If Not fncInsertBackOfficeApplication(cKey, sbInsert.ToString) Then
                Return False
            End If

            If Not fncLogicalCommitSegment("USERDEFINEDCLDATA", cKey) Then
                CommonClient.WaitForm.Instance.ShowWaitForm = False
                CommonClient.MessageBox("Faill Commit Segment Condition.", "Error Commit Segment", MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

        Catch ex As Exception
            ShowErrMessage(ex, Me)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Asks the user for a save location, offering .doc and .docx filters and defaulting to the
    ''' given name plus .doc. Returns the full chosen path, or an empty string when the dialog
    ''' closes without OK, so callers can test for an empty result to detect a cancel.
    ''' </summary>
    Private Function SaveDoc(ByVal cFileName As String) As String
        Dim sDoc As New SaveFileDialog
        sDoc.Filter = "Documents (*.doc)|*.doc|Documents (*.docx)|*.docx"
        sDoc.FileName = cFileName & ".doc"
        If sDoc.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return sDoc.FileName
        End If
        Return ""

    End Function
    ''' <summary>
    ''' Returns SQL for tbltxtrefcl rows sorted by client, firm, category type and sequence. SQL
    ''' evaluates AND before OR, so a row matches when it has the current client and firm, or the
    ''' current client and transaction number. For example, with client 5, firm F1 and transaction
    ''' 9, a row for client 5, firm F2, transaction 9 is included. The values are concatenated
    ''' directly into the text.
    ''' </summary>
    Public Function GetDocImgQueryCommon() As String
        Return "SELECT * FROM ldccmuser.tbltxtrefcl" +
           " WHERE COMMON_CLIENT_NO = " + CurrentCommonClientNumber.ToString +
           " AND FIRM_NO = '" + CurrentFirmNumber.ToString +
           "' OR COMMON_CLIENT_NO = " + CurrentCommonClientNumber.ToString +
           " AND TRANS_NO = '" + CurrentTransNumber.ToString + "'" +
           " ORDER BY COMMON_CLIENT_NO, FIRM_NO, CATEGORY_TYPE, CATEGORY_SEQ "
    End Function

    ''' <summary>
    ''' Runs only for a company administrator whose mCucat is VIEWER, and looks for tbltxtrefcl2
    ''' rows matching the current client, the current firm and the given transaction number. When
    ''' any exist it shows a message and returns True. On every other path the function reaches its
    ''' end without setting a result, and because no return type is declared, that result is an
    ''' Object holding Nothing.
    ''' </summary>
    Private Function CheckTransactionExists(ByRef crni As Integer)
        ' The user type is trimmed, and under Option Compare Text the comparison ignores case, as
        ' does the VIEWER test below.
        If CommonClient.cUserObjectType.ToString.Trim = "COMPANY ADMINISTRATOR" Then
            Dim substituteinquery As String = ""
            '    'check dulu datanya ada ga...
            If mCucat = "VIEWER" Then
                substituteinquery = "SELECT * FROM ldccmuser.tbltxtrefcl2 WHERE COMMON_CLIENT_NO = " & CStr(CurrentCommonClientNumber) & _
                                    " AND FIRM_NO = '" & CurrentFirmNumber & "'" & _
                                    " AND TRANS_NO = " & CStr(crni)
                ' When query encryption is on, a random number from Rnd is stored in cValueDate
                ' and appended after a SQL line comment. This changes the encrypted text on each
                ' call without changing what the query selects. The combined text is logged,
                ' encrypted with EncryptSql and logged again.
                If CommonClient.cEncryptQuery = "Y" Then
                    CommonClient.cValueDate = CStr(Rnd())
                    substituteinquery = substituteinquery & "--" & CommonClient.cValueDate
                    Logger.WriteLog(LogCategory.Debug, "Update query enkrip --value date : " & substituteinquery)
                    substituteinquery = CommonCryptoEngine.EncryptSql(substituteinquery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Update query enkrip --queri  : " & substituteinquery)
                End If
                ' The query reaches fncGetDataTable in its final form, encrypted or plain
                ' depending on the flag above.
                Dim dtr = CommonClient.fncGetDataTable(substituteinquery, Nothing)

                If dtr.Rows.Count > 0 Then
                    Dim dc = DevExpress.XtraEditors.XtraMessageBox.Show("Please choose Firm !", "Saved Succeed !")
                    CheckTransactionExists = True
                    Exit Function
                End If
            End If
        End If
    End Function

#End Region

#Region "NEW PARAMETER"
    Private ce7df0d5186ba71da55a1d8b335a0136d As String
    Private c93e70d64539ebcbd514a48d5484d3ce0 As String
    Private c5bb6ca3c25bfa22968fae30d066f23f1 As String
    Private mcFieldSeparator As String

#End Region

End Class
