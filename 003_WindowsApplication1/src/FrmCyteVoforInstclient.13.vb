' Writes the brokerage rows from five grids on the form to five delimited text files, named by
' desk ID and date, and then, once the user confirms, submits a request carrying client details
' and related format file names. The click handler works in a fixed order: record the audit
' action, write the files one grid at a time with one reused StreamWriter, check five format file
' names through FileAlreadyOpen, prompt the user, then build a key-value list and send it through
' RequestDataActApp. Option Compare Text makes every string comparison here ignore letter case, so
' the strClientType check and the blank-symbol checks match regardless of capitals.
Option Compare Text

Imports TORVEDOR.ClsCmnOperation
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports TORVEDOR.ClsLoadDefault
Imports TORVEDOR.WIException
Imports TORVEDOR.ClsClient

Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports TORVEDOR.ClsClientBrokerage


Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nothing is written or sent unless strClientType equals "Save", but the audit action is
    ''' registered on every click. An exception thrown while writing files or before the prompt goes
    ''' to the outer Catch and HandleException, and any files already written stay on disk.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Declared outside the Try so the Finally can close whichever writer is still open if a
        ' row throws partway through. Each block also closes its own writer, and closing an
        ' already closed StreamWriter again does nothing.
        Dim sw As StreamWriter = Nothing
        Try
            Dim strTitle, strAddress, strPinCode, strCity, strState, dtCurrent As String
            strTitle = "" : strAddress = "" : strPinCode = "" : strCity = "" : strState = "" : dtCurrent = ""
            Dim str, strname, strname1, strname2, strname3, dtCurrent2, dtCurrent3, dtCurrent4, dtCurrent5, dtCurrent6, dtCurrent7 As String
            Dim RowIndex As Integer = 0
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, CurrentDetail.mnuldclbrokchange)
            If strClientType = "Save" Then
                Dim LDBrokStr As String = GetDBDeskID()
                ' The shared suffix is the desk ID, then the date as two-digit day, abbreviated
                ' month and four-digit year, then ".txt". Every file name and format name below is
                ' a prefix plus this suffix, so saving twice on one day reuses the same names.
                dtCurrent = Format(Now(), "dd-MMM-yyyy") & ".txt"
                dtCurrent = LDBrokStr & dtCurrent
                strname = "LDJobbing#" & dtCurrent
                strname1 = "LDJobbingFormat_" & dtCurrent

                ' Passing False for append means an existing file with this name is overwritten,
                ' not extended.
                sw = New StreamWriter(pathExcel & strname, False, System.Text.Encoding.Default)


                With grvwldjobbingbrokerage

                    ' Rows are read in the grid view's current order. The loop stops at the first
                    ' row whose UnderlyingSymbol is blank, so any filled rows after it are left
                    ' out.
                    For RowIndex = 0 To .RowCount - 1
                        If .GetRowCellValue(RowIndex, "UnderlyingSymbol").ToString.Trim = "" Then Exit For
                        str = ""
                        ' Every field, including the last, is followed by the delimiter d, so each
                        ' written line ends with a trailing d.
                        str = str & .GetRowCellValue(RowIndex, "UnderlyingSymbol") + d
                        str = str & .GetRowCellValue(RowIndex, "ExpirationDate") + d
                        str = str & .GetRowCellValue(RowIndex, "InstrumentType") + d

                        ' Only the first ten characters of the date text are kept. A value shorter
                        ' than ten characters throws here, and the rest of the save is abandoned.
                        str = str & .GetRowCellValue(RowIndex, "BrokerageDate").ToString.Substring(0, 10) & d
                        str = str & .GetRowCellValue(RowIndex, "BrokragePer1000") + d
                        str = str & .GetRowCellValue(RowIndex, "BrokerageAmount") + d
                        str = str & .GetRowCellValue(RowIndex, "StrikePrice").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "OptionType").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "Exchange").ToString & d
                        sw.WriteLine(str)
                    Next
                End With
                ' A line holding only a tab is written after the rows, so an empty grid still
                ' produces a file containing one tab line.
                sw.WriteLine(vbTab)
                sw.Close()

                ' strname2 names the file written from the delivery grid. strname3 is never
                ' written here; it is used only in the open check and in the request.
                strname2 = "Landelivery#" & dtCurrent
                strname3 = "FileookProdOrderFormat_" & dtCurrent
                sw = New StreamWriter(pathExcel & strname2, False, System.Text.Encoding.Default)
                With grvwlddeliverybrokerage

                    For RowIndex = 0 To .RowCount - 1
                        If .GetRowCellValue(RowIndex, "UnderlyingSymbol").ToString.Trim = "" Then Exit For
                        str = ""
                        str = str & .GetRowCellValue(RowIndex, "UnderlyingSymbol") + d
                        str = str & .GetRowCellValue(RowIndex, "ExpirationDate") + d
                        str = str & .GetRowCellValue(RowIndex, "InstrumentType") + d

                        str = str & .GetRowCellValue(RowIndex, "BrokerageDate").ToString.Substring(0, 10) & d
                        str = str & .GetRowCellValue(RowIndex, "BrokragePer1000") + d
                        str = str & .GetRowCellValue(RowIndex, "BrokerageAmount") + d
                        str = str & .GetRowCellValue(RowIndex, "StrikePrice").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "OptionType").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "Exchange").ToString & d
                        sw.WriteLine(str)
                    Next
                End With
                sw.WriteLine(vbTab)
                sw.Close()

                dtCurrent2 = "Turnover#" & dtCurrent
                dtCurrent5 = "AmexprodorderFormat_" & dtCurrent
                sw = New StreamWriter(pathExcel & dtCurrent2, False, System.Text.Encoding.Default)

                With grvwldturnoverbrokerage

                    For RowIndex = 0 To .RowCount - 1
                        If .GetRowCellValue(RowIndex, "UnderlyingSymbol").ToString.Trim = "" Then Exit For
                        str = ""
                        str = str & .GetRowCellValue(RowIndex, "UnderlyingSymbol") + d
                        str = str & .GetRowCellValue(RowIndex, "ExpirationDate") + d
                        str = str & .GetRowCellValue(RowIndex, "InstrumentType") + d

                        str = str & .GetRowCellValue(RowIndex, "BrokerageDate").ToString.Substring(0, 10) & d
                        str = str & .GetRowCellValue(RowIndex, "BrokragePer1000") + d
                        str = str & .GetRowCellValue(RowIndex, "BrokerageAmount") + d
                        str = str & .GetRowCellValue(RowIndex, "StrikePrice").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "OptionType").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "Exchange").ToString & d
                        sw.WriteLine(str)
                    Next
                End With
                sw.WriteLine(vbTab)
                sw.Close()

                dtCurrent3 = "extrabrokrage#" & dtCurrent
                dtCurrent6 = "AnyOtherFormat_" & dtCurrent
                sw = New StreamWriter(pathExcel & dtCurrent3, False, System.Text.Encoding.Default)

                With grvwextrabrokerage

                    For RowIndex = 0 To .RowCount - 1
                        If .GetRowCellValue(RowIndex, "UnderlyingSymbol").ToString.Trim = "" Then Exit For
                        str = ""
                        str = str & .GetRowCellValue(RowIndex, "UnderlyingSymbol") + d
                        str = str & .GetRowCellValue(RowIndex, "ExpirationDate") + d
                        str = str & .GetRowCellValue(RowIndex, "InstrumentType") + d

                        str = str & .GetRowCellValue(RowIndex, "BrokerageDate").ToString.Substring(0, 10) & d
                        str = str & .GetRowCellValue(RowIndex, "BrokragePer1000") + d
                        str = str & .GetRowCellValue(RowIndex, "BrokerageAmount") + d
                        str = str & .GetRowCellValue(RowIndex, "StrikePrice").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "OptionType").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "Exchange").ToString & d
                        sw.WriteLine(str)
                    Next
                End With
                sw.WriteLine(vbTab)
                sw.Close()

                dtCurrent4 = "carrybrokerage#" & dtCurrent
                dtCurrent7 = "clientexecutioncarryfordwardfile_" & dtCurrent
                sw = New StreamWriter(pathExcel & dtCurrent4, False, System.Text.Encoding.Default)

                With grvwldcarryforbrokerage

                    For RowIndex = 0 To .RowCount - 1
                        If .GetRowCellValue(RowIndex, "UnderlyingSymbol").ToString.Trim = "" Then Exit For
                        str = ""
                        str = str & .GetRowCellValue(RowIndex, "UnderlyingSymbol") + d
                        str = str & .GetRowCellValue(RowIndex, "ExpirationDate") + d
                        str = str & .GetRowCellValue(RowIndex, "InstrumentType") + d

                        ' The carry-forward layout differs from the other four. BrokerageAmount
                        ' sits in the fifth field, where the others put BrokragePer1000, and a
                        ' literal "0" follows it. StrikePrice is left out, so each line has eight
                        ' fields instead of nine.
                        str = str & .GetRowCellValue(RowIndex, "BrokerageDate").ToString.Substring(0, 10) & d
                        str = str & .GetRowCellValue(RowIndex, "BrokerageAmount") + d
                        str &= "0" & d
                        str = str & .GetRowCellValue(RowIndex, "OptionType").ToString & d
                        str = str & .GetRowCellValue(RowIndex, "Exchange").ToString & d
                        sw.WriteLine(str)
                    Next
                End With
                sw.WriteLine(vbTab)
                sw.Close()

                ' The five format names checked here are not the five files just written. If
                ' FileAlreadyOpen returns False for any of them, the handler returns without a
                ' message of its own, and the data files have already been saved.
                If FileAlreadyOpen(pathExcel, strname1) = False Then Exit Sub
                If FileAlreadyOpen(pathExcel, dtCurrent7) = False Then Exit Sub

                If FileAlreadyOpen(pathExcel, dtCurrent6) = False Then Exit Sub
                If FileAlreadyOpen(pathExcel, dtCurrent5) = False Then Exit Sub
                If FileAlreadyOpen(pathExcel, strname3) = False Then Exit Sub

                ' The prompt offers Yes, No and Cancel, but only a Yes answer continues. No and
                ' Cancel both end the handler with the files already written.
                Dim ans As String = CStr(XtraMessageBox.Show("Do you want to save Entered data ?", "ZENSATRO:- " & Me.Text, MessageBoxButtons.YesNoCancel))
                If ans = vbYes Then
                    Try
                        Dim strty As String = ""
                        ' Radio indexes 0 to 3 map to a three-letter status code. Any other index,
                        ' including no selection, leaves strty empty, and the empty value is sent
                        ' as is.
                        Select Case rdgrpclienttype.SelectedIndex
                            Case 0
                                strty = "CUS"
                            Case 1
                                strty = "FIN"
                            Case 2
                                strty = "NAT"
                            Case 3
                                strty = "PRO"
                        End Select

                        Dim ListAttachment As New ArrayList
                        Dim CltCode As String = ""
                        ' When the first record-selection option is chosen, the code is read from
                        ' the text box; any other option reads the combo. Either way, an empty
                        ' result falls back to the combo text.
                        If Rdgrprecselection.SelectedIndex = 0 Then
                            CltCode = ctxtldclientcode.Text
                        Else
                            CltCode = ccboclient.Text
                        End If

                        If CltCode = "" Then CltCode = ccboclient.Text


                        ' Each entry is a key, the delimiter d and a value; only ClientCode
                        ' carries an extra trailing d. JobbingFilename sends strFullpath, while
                        ' the other file entries send the format names built above.
                        With ListAttachment
                            .Add("ActionID" & d & "CRO")
                            .Add("ClientType" & d & strClientType)
                            .Add("ClientCode" & d & CltCode & d)
                            .Add("DPType" & d & strDPType)
                            .Add("ClientName" & d & lblclientname.Text)
                            .Add("ClientStatus" & d & strty)
                            .Add("JobbingFilename" & d & strFullpath)
                            .Add("JobbingFormat" & d & strname1)
                            .Add("LDDeliveryfilename" & d & strname3)
                            .Add("AmexprodorderFormat" & d & dtCurrent5)
                            .Add("AnyOtherFormat" & d & dtCurrent6)
                            .Add("carrybrokerage" & d & dtCurrent7)
                            .Add("FirmNumber" & d & ccboFirmnumber.Text)
                            .Add("AuthorisedUser" & d & GetSession.USERNAME)
                            .Add("mode" & d & GetSession.OperationMode)
                        End With
                        Dim strMsg As String
                        ' The first two characters of the reply are a status code, and the
                        ' remainder is the message text shown to the user.
                        strMsg = RequestDataActApp("", ListAttachment, GetSession.USERNAME, GetSession.USERID, GetSession.ActivityTypes(0), 1)
                        ' A "10" status means success: the message is shown and the delivery
                        ' brokerage controls are cleared. Any other code passes the message text
                        ' to WI_Exception and leaves the form unchanged.
                        If Mid(strMsg, 1, 2) <> "10" Then
                            WIException.WI_Exception(0, strMsg.Substring(2), Me.Name, "ZENSATRO" & "-" & Me.Text, GetSession.USERNAME, Nothing)
                        Else
                            Dim result As System.Windows.Forms.DialogResult = XtraMessageBox.Show(strMsg.Substring(2), "ZENSATRO" & "-" & Me.Text, MessageBoxButtons.OK)
                            ClearCntrldeliverybrokerage()
                        End If

                    Catch ex As System.Exception
                        ' A failure during the request step is reported here and does not reach
                        ' the outer Catch.
                        HandleException(ex, Me)
                    End Try
                End If


            End If
        Catch ex As System.Exception
            HandleException(ex, Me)
        Finally
            ' Makes sure a writer left open by an exception during row writing releases its file.
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

End Class
