' Handles display, navigation, validation and print-menu dispatch for an introducer master form,
' reading introducer rows from Oracle through readers built from GetIntroducerInfo SQL.
' BindGridView loads every introducer into dtIntroducerMasterDetails and the grid, and the
' navigator takes the code from that table's first column and passes it to FillDisplay, so the
' table must be loaded before navigation works. The Validating handlers check only when
' flgAddEditStatus is not mBrowse, and set e.Cancel to keep focus on the bad field. Option Compare
' Text makes the string = comparisons in the file case-insensitive.
Option Compare Text
Imports System
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO.Directory
Imports System.IO.Path
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmIntroducerInfo
   Inherits DevExpress.XtraEditors.XtraForm

   ''' <summary>
   ''' Loads one introducer by code into the edit controls, trimming each text field; if the query
   ''' returns no rows, the controls keep their previous values.
   ''' </summary>
   Private Sub FillDisplay(ByVal pIntroducerCode As String)
      Try
         Dim strSQL As String = ""
         Dim strFilter As String = ""
         Dim drDispReader As OracleDataReader
         ' With a String operand, = Nothing is also true for an empty string, so "" returns here
         ' without querying.
         If pIntroducerCode = Nothing Then
            Exit Sub
         Else
            strSQL = GetIntroducerInfo(gCompanyName, 2, pIntroducerCode.Trim, "", mP)
            drDispReader = LD_DataReader(strSQL, gDBServerType, gConnectionString, gCon(0), strFilter, Nothing, mP)
            If drDispReader.HasRows = False Then
               drDispReader.Close()
               Exit Sub
            End If
            ' Only the first returned row is shown; any further rows for the same code are
            ' ignored.
            Dim flgR As Boolean = drDispReader.Read()
            ctxtIntroducerCode.Text = Trim(drDispReader(myDocumentInfo.IntroducerCode).ToString)
            ctxtIntroducerName.Text = Trim(drDispReader(myDocumentInfo.IntroducerName).ToString)
            ctxtIntroducerAddress1.Text = Trim(drDispReader(myDocumentInfo.Address1).ToString)
            ctxtIntroducerAddress2.Text = Trim(drDispReader(myDocumentInfo.Address2).ToString)
            ctxtIntroducerAddress3.Text = Trim(drDispReader(myDocumentInfo.Address3).ToString)
            ctxtIntroducerCountry.Text = Trim(drDispReader(myDocumentInfo.Country).ToString)
            ctxtIntroducerState.Text = Trim(drDispReader(myDocumentInfo.State).ToString)
            ctxtIntroducerCity.Text = Trim(drDispReader(myDocumentInfo.City).ToString)
            ctxtIntroducerPinCode.Text = Trim(drDispReader(myDocumentInfo.PinCode).ToString)
            ctxtIntroducerMobile.Text = Trim(drDispReader(myDocumentInfo.Mobile).ToString)
            ctxtIntroducerTelephoneNo.Text = Trim(drDispReader(myDocumentInfo.TelephoneNo).ToString)
            ctxtIntroducerFaxno.Text = Trim(drDispReader(myDocumentInfo.FaxNo).ToString)
            ctxtIntroducerPan.Text = Trim(drDispReader(myDocumentInfo.PanCard).ToString)
            ctxtIntroducerEmailId.Text = Trim(drDispReader(myDocumentInfo.EmailId).ToString)
            ' A null commission shows as 0 instead of raising on a DBNull conversion.
            ntxtIntroducerCommission.Text = IIf(IsDBNull(drDispReader(myDocumentInfo.IntroducerCommission)), 0, drDispReader(myDocumentInfo.IntroducerCommission))
            drDispReader.Close()
         End If
      Catch ex As Exception
         ' Errors are passed to RecordError and not rethrown, so the form stays open with whatever
         ' fields were already filled.
         RecordError(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Works out the target row from the navigator's current position and the button type, then
   ''' shows that row through FillDisplay. Example: with 5 rows at position 4, Next gives 5, fails
   ''' the range check and does nothing, while Last gives 4.
   ''' </summary>
   Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
      Try
         Dim pos As Integer = dnFillDisplay.Position
         ' Button types other than these four leave pos unchanged, so the current row is reloaded
         ' if it is in range.
         Select Case e.Button.ButtonType.ToString
            Case Is = "First"
               pos = 0
            Case Is = "Last"
               pos = dtIntroducerMasterDetails.Rows.Count - 1
            Case Is = "Next"
               pos += 1
            Case Is = "Prev"
               pos -= 1
         End Select
         ' Both bounds are checked, so an empty table (Count - 1 = -1) never reaches FillDisplay.
         If pos >= 0 And pos <= dtIntroducerMasterDetails.Rows.Count - 1 Then
            ' The audit entry is written only for moves that land on a real row.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, myMenuItems.mIntroducer)
            ' Item(0) must hold the introducer code, which relies on the column order set by the
            ' GetIntroducerInfo query in BindGridView.
            FillDisplay(dtIntroducerMasterDetails.Rows(pos).Item(0).ToString)
         End If
      Catch ex As Exception
         RecordError(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Turns a bar item click into the matching print or export event by comparing the item name
   ''' with the PrintButtons names; any other item raises nothing.
   ''' </summary>
   Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
      Try
         If e.Item.Name = PrintButtons.cmdPreview Then
            RaiseEvent cmdPrintPreview_Click()
         ElseIf e.Item.Name = PrintButtons.cmdPrint Then
            RaiseEvent cmdPrint_Click()
         ElseIf e.Item.Name = PrintButtons.cmdPDF Then
            RaiseEvent cmdPDF_Click()
         ElseIf e.Item.Name = PrintButtons.cmdHTML Then
            RaiseEvent cmdHTML_Click()
         ElseIf e.Item.Name = PrintButtons.cmdMHT Then
            RaiseEvent cmdMHT_Click()
         ElseIf e.Item.Name = PrintButtons.cmdRTF Then
            RaiseEvent cmdRTF_Click()
         ElseIf e.Item.Name = PrintButtons.cmdExcel Then
            RaiseEvent cmdXLS_Click()
         End If
      Catch ex As Exception
         RecordError(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Requires a code that is not blank and is not already returned by GetIntroducerInfo in mode 2.
   ''' Any matching row cancels, in edit mode as well as add mode.
   ''' </summary>
   Private Sub ctxtIntroducerCode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtIntroducerCode.Validating
      Try
         Dim C As String = ""
         e.Cancel = False

         If flgAddEditStatus <> mBrowse Then
            If ctxtIntroducerCode.Text = "" Then
               ' e.Cancel keeps focus in the code box until the user enters a value.
               Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mIntroducerCode_should_not_be_blank, TitleMessage & Me.Text, MessageBoxButtons.OK)
               e.Cancel = True
            Else
               Dim drDispReader As OracleDataReader
               Dim strSQL As String = GetIntroducerInfo(gCompanyName, 2, ctxtIntroducerCode.Text, "", mP)
               drDispReader = LD_DataReader(strSQL, gDBServerType, gConnectionString, gCon(0), C, Nothing, mP)
               If drDispReader.HasRows = True Then
                  Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mIntroducerCode_already_exists, TitleMessage & Me.Text, MessageBoxButtons.OK)
                  e.Cancel = True
               End If
               drDispReader.Close()
            End If
         End If
      Catch ex As Exception
         RecordError(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Blocks leaving the name box while it is empty in add or edit mode.
   ''' </summary>
   Private Sub ctxtIntroducerName_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtIntroducerName.Validating
      Try
         e.Cancel = False
         If flgAddEditStatus <> mBrowse Then
            If ctxtIntroducerName.Text = "" Then
               DevExpress.XtraEditors.XtraMessageBox.Show(mIntroducerName_should_not_be_blank, TitleMessage & Me.Text, MessageBoxButtons.OK)
               e.Cancel = True
            End If
         End If
      Catch ex As Exception
         RecordError(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Checks the trimmed PAN position by position: positions 1 to 5 must be A to Z, 6 to 9 must be
   ''' 0 to 9, and 10 must be A to Z. It then looks for a duplicate. Example: "ABCDE1234F" passes
   ''' the format check, and "ABC" fails at position 4 with the first-five message.
   ''' </summary>
   Private Sub ctxtIntroducerPan_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtIntroducerPan.Validating
      Try
         e.Cancel = False
         If flgAddEditStatus <> mBrowse Then
            Dim drDispReader As OracleDataReader
            Dim strSQL, C As String
            If Trim(ctxtIntroducerPan.Text) <> "" Then
               Dim iCntr As Integer = 0
               ' iCntr is incremented before use, so positions 1 to 11 are read; position 11
               ' matches no branch, so characters after the tenth are not checked.
               Do While iCntr <= 10
                  iCntr += 1
                  Dim cTextPan As String = Mid(Trim(ctxtIntroducerPan.Text), iCntr, 1)
                  ' Mid returns "" past the end of the text, and an inner space trims to "", so a
                  ' short PAN or an embedded space is reported as a missing character for that
                  ' position.
                  If (cTextPan.Trim = "") Then
                     If iCntr <= 5 Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_First_Five_Should_Be_Alphabets, TitleMessage & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                        Exit Do
                     ElseIf (iCntr > 5 And iCntr < 10) Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_Sixth_To_Ninth_Should_Be_Digits, TitleMessage & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                        Exit Do
                     ElseIf (iCntr = 10) Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_Tenth_Should_Be_Alphabet, TitleMessage & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                        Exit Do
                     End If
                  Else
                     If (iCntr <= 5) Then
                        ' Asc compares character codes, so lowercase letters (97 to 122) fail here
                        ' even with Option Compare Text.
                        If (Asc(cTextPan) < 65 Or Asc(cTextPan) > 90) Then
                           Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_First_Five_Should_Be_Alphabets, TitleMessage & Me.Text, MessageBoxButtons.OK)
                           e.Cancel = True
                           Exit Do
                        End If
                     ElseIf (iCntr > 5 And iCntr < 10) Then
                        If (Asc(cTextPan) < 48 Or Asc(cTextPan) > 57) Then
                           DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_Sixth_To_Ninth_Should_Be_Digits, TitleMessage & Me.Text, MessageBoxButtons.OK)
                           e.Cancel = True
                           Exit Do
                        End If
                     ElseIf (iCntr = 10) Then
                        If (Asc(cTextPan) < 65 Or Asc(cTextPan) > 90) Then
                           DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_Tenth_Should_Be_Alphabet, TitleMessage & Me.Text, MessageBoxButtons.OK)
                           e.Cancel = True
                           Exit Do
                        End If
                     End If
                  End If
               Loop
            Else
               Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_should_not_be_blank, TitleMessage & Me.Text, MessageBoxButtons.OK)
               e.Cancel = True
            End If
            ' The duplicate query runs even when the format check has already cancelled, so the
            ' user can see two messages.
            C = ""
            If flgAddEditStatus = mAddNew Then
               ' In add mode the query uses only the PAN, and any returned row cancels.
               strSQL = GetIntroducerInfo(gCompanyName, 2, "", ctxtIntroducerPan.Text, mP)
               drDispReader = LD_DataReader(strSQL, gDBServerType, gConnectionString, gCon(0), C, Nothing, mP)
               If drDispReader.HasRows = True Then
                  Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_already_exists, TitleMessage & Me.Text, MessageBoxButtons.OK)
                  e.Cancel = True
               End If
               drDispReader.Close()
            ElseIf flgAddEditStatus = mEdit Then
               ' In edit mode the query gets both the current code and the PAN; any row it returns
               ' cancels with the already-used message.
               strSQL = GetIntroducerInfo(gCompanyName, 2, ctxtIntroducerCode.Text, ctxtIntroducerPan.Text, mP)
               drDispReader = LD_DataReader(strSQL, gDBServerType, gConnectionString, gCon(0), C, Nothing, mP)
               If drDispReader.HasRows = True Then
                  Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mPAN_already_used, TitleMessage & Me.Text, MessageBoxButtons.OK)
                  e.Cancel = True
               End If
               drDispReader.Close()
            End If
         End If
      Catch ex As Exception
         RecordError(ex, Me)
      End Try
   End Sub


   ''' <summary>
   ''' Loads all introducers into dtIntroducerMasterDetails, binds its DefaultView to the grid, and
   ''' sets column captions from message strings.
   ''' </summary>
   Private Sub BindGridView()
      Try
         Dim C As String = ""
         Dim strSQL As String = GetIntroducerInfo(gCompanyName, 2, "", "", mP)
         dtIntroducerMasterDetails = CreateDataTable(strSQL, mP)
         grIntroducerMasterDetails.DataSource = dtIntroducerMasterDetails.DefaultView

         Dim strFields As String = ""
         strFields = strFields & mIntroducer_Code
         strFields = strFields & mIntroducer_Name
         ' The two caption strings are joined and split on Chr(20), so the number of pieces must
         ' equal the column count for each column to get its own header.
         Dim s_Fields As String() = Split(strFields, Chr(20))
         If s_Fields.Count <> dtIntroducerMasterDetails.Columns.Count Then
            ' A mismatch only shows a message and the loop still runs; with fewer captions than
            ' columns, s_Fields(cIndex) throws and the exception goes to RecordError.
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mNo_Of_Headers_Not_Matching_with_dtCols)
         End If
         For cIndex As Integer = 0 To dtIntroducerMasterDetails.Columns.Count - 1
            dtIntroducerMasterDetails.Columns(cIndex).Caption = s_Fields(cIndex)
         Next

         ' Auto width is turned off so BestFitColumns can size each column to its content rather
         ' than squeezing all columns into the grid width.
         grvwIntroducerMaster.OptionsView.ColumnAutoWidth = False
         grvwIntroducerMaster.BestFitColumns()
      Catch ex As Exception
         RecordError(ex, Me)
      End Try
   End Sub

End Class
