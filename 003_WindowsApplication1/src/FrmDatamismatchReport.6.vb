' Builds a data mismatch report, lets the user choose an output folder, and copies one Excel file
' per checked sub type into it. It also routes the option combo and the toolbar buttons to the
' form's print, save, email, show, clear, message, close and feedback actions. Option Compare Text
' makes every string = and <> in this file ignore case, including the cmbOption.Text checks.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports System.IO
Imports System.Security.Permissions
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraPrinting
Imports System.Collections.Generic

Imports CCMService.Entity.FormsDetails
Imports DevExpress.Utils


Partial Public Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"
    ''' <summary>
    ''' Prefix of each source file path. It is joined directly to the sub type name, so it must
    ''' already end with any separator the path needs.
    ''' </summary>
    Private Subttype As String
#End Region

    Private Sub CopyMismatchFiles()
        Try
            Dim result As DialogResult
            Dim ExcelfileName As String = ""
            Dim filename As String
            ExcelfileName = PATH_LDMISMATCH
            ' Each report parameter is a label joined to its value with no separator between them.
            Dim arrList = New ArrayList()
            With arrList
                .Add("Condition")
                .Add("From Date" & ddpFromdate.Text)
                .Add("To Date" & ddpTodate.Text)
                .Add("Application Path" & gstrServerApplicationPath)
                .Add("Excel Path" & ExcelfileName)
                .Add("LD Sub Type" & chkcmbLDsubtype.EditValue)
                .Add("ModifiedOnly" & chkmodified.CheckState)
            End With
            filename = CallCrystalReport("LdMisMatch.rpt", arrList, gstrDBServer, gstrDBUser, gstrDBPassword(0), 1)
            ' The first two characters of the returned string are a status code. Anything other
            ' than RES000 means the rest of the string is a message for the user. A string shorter
            ' than two characters throws, and the Catch below logs it.
            If filename.Substring(0, 2) <> RES000 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(filename.Substring(2), "Message - " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The shared dialog on FrmMain is reused. Its FileName is preset to PATH_LDMISMATCH,
            ' and whatever name the user picks is treated below as a folder, not a file.
            ' CheckFileExists is off so a name that does not exist yet can be chosen.
            With FrmMain.Cmdlg
                .Title = "Mismatch Report List"
                .InitialDirectory = gstrServerApplicationPath
                .FileName = ExcelfileName
                .CheckFileExists = False
                .CheckPathExists = True
                result = .ShowDialog()
            End With
            ' Cancelling, or confirming with an empty name, ends the method before any folder is
            ' created or file copied.
            If result <> DialogResult.OK OrElse FrmMain.Cmdlg.FileName = "" Then Exit Sub

            Dim Path1 As String
            Path1 = FrmMain.Cmdlg.FileName

            Dim success As Boolean
            If (Not (Directory.Exists(Path1))) Then
                Dim di As DirectoryInfo = Directory.CreateDirectory(Path1)
            End If

            Dim subtypename As String = ""
            Dim filenameold As String = ""
            Dim filenamenew As String
            ' Each checked item's Value from 1 to 24 maps to a file name. Values 16 and 21 give
            ' the same name, as do 12 and 22. A value with no Case keeps the previous item's name,
            ' or leaves it empty if no earlier item matched, which ends the method.
            For Each li As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                If (li.CheckState = CheckState.Checked) Then
                    Select Case CType(li, DevExpress.XtraEditors.Controls.ListBoxItem).Value
                        Case Is = 1
                            subtypename = "HalfDay_HalfDay"
                        Case Is = 2
                            subtypename = "HalfDay_FullDay"
                        Case Is = 3
                            subtypename = "FullDay_HalfDay"
                        Case Is = 4
                            subtypename = "FullDay_FullDay"
                        Case Is = 5
                            subtypename = "FullDay_Other"
                        Case Is = 6
                            subtypename = "Other_FullDay"
                        Case Is = 7
                            subtypename = "HalfDay_HalfDay_Availed"
                        Case Is = 8
                            subtypename = "HalfDay_FullDay_Availed"
                        Case Is = 9
                            subtypename = "FullDay_HalfDay_Availed"
                        Case Is = 10
                            subtypename = "FullDay_FullDay_Availed"
                        Case Is = 11
                            subtypename = "FullDay_Other_Availed"
                        Case Is = 12
                            subtypename = "Other_FullDay_Availed"
                        Case Is = 13
                            subtypename = "Availed_Availed"
                        Case Is = 14
                            subtypename = "Availed_HalfDay"
                        Case Is = 15
                            subtypename = "Availed_FullDay"
                        Case Is = 16
                            subtypename = "Availed_Other"
                        Case Is = 17
                            subtypename = "HalfDay_Availed"
                        Case Is = 18
                            subtypename = "FullDayAvailed_HalfdayAvailed"
                        Case Is = 19
                            subtypename = "FullDayAvailed_Fullday"
                        Case Is = 20
                            subtypename = "FullDayAvailed_Other"
                        Case Is = 21
                            subtypename = "Availed_Other"
                        Case Is = 22
                            subtypename = "Other_FullDay_Availed"
                        Case Is = 23
                            subtypename = "HalfDay_Other_Availed"
                        Case Is = 24
                            subtypename = "FullDayAvailed_Other_Availed"
                    End Select

                    ' Neither path gets an extension. For example, sub type 1 with Path1 "D:\Out"
                    ' gives the destination "D:\Out\HalfDay_HalfDay".
                    filenameold = Subttype + subtypename
                    filenamenew = Path1 & "\" + subtypename


                    If subtypename = "" Then
                        Exit Sub
                    End If

                    ' Copying is skipped when source and destination are the same path ignoring
                    ' case. The first failed copy stops the loop, and files already copied stay in
                    ' place.
                    If UCase(filenameold) <> UCase(filenamenew) Then
                        success = CopyExcelFile(filenameold, filenamenew)
                        If Not success Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "File could not be copied: " + filenamenew, "Message - " & Me.Text)
                            Exit Sub
                        End If
                    End If
                End If
            Next

            Dim msg As String
            msg = "Files Copied successfully in following location: " + Path1
            ' This message appears even when no sub type was checked and nothing was copied.
            result = DevExpress.XtraEditors.XtraMessageBox.Show(Me, msg, "Message - " & Me.Text)

        Catch ex As Exception
            ' Any exception, including one from the report call or a copy, is only logged through
            ' AddError and never shown to the user.
            AddError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Validating fires whenever focus leaves the combo. The matching action therefore runs again
    ''' each time focus leaves while one of these texts is selected.
    ''' </summary>
    Private Sub cmbOption_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbOption.Validating
        If cmbOption.Text = "Print" Then
            Print()
        ElseIf cmbOption.Text = "Save In Excel" Then
            SaveInExcel()
        ElseIf cmbOption.Text = "Send Email" Then
            SendEmail()
        End If
    End Sub

    ''' <summary>
    ''' The action is chosen by the clicked item's ImageIndex, so changing a button's image changes
    ''' what it does. Index 2 does nothing at the domestic station, and any other index is ignored.
    ''' </summary>
    Private Sub BarManagerRptAll_ItemClick1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        Select Case e.Item.ImageIndex
            Case 0
                ShowReport()
            Case 1
                ClearReport()
            Case 2
                If gstrStationID = DOMESTICSTATION Then
                Else
                    SendMessage()
                End If
            Case 3
                CloseReport()
            Case 4
                FeedbackReport()
        End Select
    End Sub

    ''' <summary>
    ''' Closing goes through UnloadForm rather than calling Close directly.
    ''' </summary>
    Private Sub CloseReport()
        UnloadForm()
    End Sub
End Class
