' Builds a stored-package call from the selected date range, sends it through the client service,
' and passes the dates to the filter control for display. It also loads three layout text files
' from the report folder into form-level fields and two DataTables. The click handler relies on
' pnMenuIndex to choose the call's argument list, and on data_line holding a status string once
' the service call returns. Option Compare Text makes the string comparisons in this file
' case-insensitive, including the motype checks, the "~~" and "~" markers and the Select Case on
' valueType.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports CCMService.Common

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Calls Fill on data_name.Properties late-bound, so the member is resolved at run time from
    ''' whatever control is passed. Only the first branch passes a fourth argument, "F". The other
    ''' two branches make the same three-argument call. The function always returns Nothing.
    ''' </summary>
    Public Function datafill(ByRef data_name As Object, ByVal data_text As String, ByVal field_name As String, ByVal moreport As Object, ByVal moData As DataTable, Optional motype As String = " ") As Object


        ' With the default motype of a single space, neither language value is expected to match,
        ' so the Else branch runs.
        If motype = CurrentLanguage._03_0600009 _
            Then
            data_name.Properties.Fill(data_text, moData, field_name, "F")

        ElseIf motype = CurrentLanguage._03_0600008 Then
            data_name.Properties.Fill(data_text, moData, field_name)
        Else
            data_name.Properties.Fill(data_text, moData, field_name)


        End If


        Return Nothing
    End Function


    ''' <summary>
    ''' Builds the call text, optionally encrypts it, fetches rows through the client service and
    ''' then hands the dates to UsrRptComFilter1. Every exit path resets the cursor itself, because
    ''' the wait cursor is set before anything can fail.
    ''' </summary>
    Private Sub btncriteria_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncriteria.Click
        Me.Cursor = Cursors.WaitCursor
        Dim selectstr As String = ""
        ActionAudit.Instance().RegisterAction(ActionAudit.UserAction.Refresh, MainMenu.mnuldclbrokreport)
        Dim mrefdata As New DataTable
        Try

            ' With From text A and To text B, index 11 gives LDPKG_1.LDRYLET("","A","B","D"), and
            ' index 12 gives LDPKG_1.LDRYLET("","A","B" ). Indexes 14 and 21 build the same text
            ' as 11, and 13 the same as 12. Any other index leaves only the opening text with no
            ' arguments.
            selectstr = "LDPKG_1.LDRYLET("


            Select Case pnMenuIndex

                Case 11
                    selectstr = selectstr & """"",""" & ddpFromdate.Text & """,""" & ddpTodate.Text & """,""D"") "
                Case 12
                    selectstr = selectstr & """"",""" & ddpFromdate.Text & """,""" & ddpTodate.Text & """ ) "
                Case 13
                    selectstr = selectstr & """"",""" & ddpFromdate.Text & """,""" & ddpTodate.Text & """ ) "
                Case 14
                    selectstr = selectstr & """"",""" & ddpFromdate.Text & """,""" & ddpTodate.Text & """,""D"") "
                Case 21
                    selectstr = selectstr & """"",""" & ddpFromdate.Text & """,""" & ddpTodate.Text & """,""D"") "

            End Select


            ' For company "2", a random Single from Rnd (at least 0 and below 1) is appended after
            ' the closing parenthesis and kept in g_RndNo. The text is logged, then replaced by
            ' its encrypted form, which is also logged.
            If g_Company = "2" Then
                g_RndNo = Rnd()
                selectstr = selectstr & "," & g_RndNo
                Logger.WriteLog(LogCategory.Info, "DynamicMode : " & selectstr)
                selectstr = CommonCryptoEngine.EncryptSql(selectstr, "")

                Logger.WriteLog(LogCategory.Info, "enrypt selectstr : " & selectstr)
            End If

            ' After this call, data_line is read as a status. It must begin with "0;" for success;
            ' otherwise the text from the fourth character on is shown. A data_line shorter than
            ' two characters would throw and end up in the Catch block.
            mrefdata = WriteToFile2.PopulateRefdoc_FromClientService(selectstr, g_WebConfig, g_ServiceKey, g_ServiceMode(0), data_line, g_Company)

            If data_line.Substring(0, 2) <> "0;" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, data_line.Substring(3), CurrentLanguage._084 & Text, MessageBoxButtons.OK)
                Me.Cursor = Cursors.Arrow
                Exit Sub

            End If

            ' A successful call with no rows stops here and returns focus to the From date so the
            ' range can be changed.
            If mrefdata.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, CurrentLanguage._03_0500036, CurrentLanguage._084 & Text, MessageBoxButtons.OK)
                ddpFromdate.Focus()
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' The filter control gets both dates and the form caption before display_scr(-1) is
            ' called, so those properties must be set first.
            With UsrRptComFilter1
                .pcRptFromDate = ddpFromdate.Text
                .pcRptToDate = ddpTodate.Text
                .pcRptOption = Me.Text
                .display_scr(-1)


            End With
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            LogError(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' For DBNull, returns "NULL" for type "C", the string "0" for "N" (the integer 0 is converted
    ''' to the String return type), and "" otherwise. Any other value is converted with CStr and
    ''' trimmed. A conversion failure is logged and gives Nothing.
    ''' </summary>
    Private Function NullToString(ByVal value As Object, Optional ByVal valueType As String = " ") As String
        Try
            If IsDBNull(value) = True Then
                Select Case valueType
                    Case "C"
                        Return "NULL"
                    Case "N"
                        Return 0
                    Case Else
                        Return ""


                End Select
            End If

            Return CStr(value).Trim
        Catch ex As Exception
            LogError(ex, Me)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads CRCLCS.txt, LLLCCS.txt and LCCCCS.txt in that order. If a file is missing, a message
    ''' is shown and the method stops. Files already read stay loaded and later ones are not read.
    ''' Any parse error jumps to the single Catch and abandons the rest of the load.
    ''' </summary>
    Private Sub LoadSettingFiles()

        Try

            Dim i As Integer


            i = 0

            Dim mrptpath As String

            mrptpath = g_RptPath & "\CRCLCS.txt"

            If File.Exists(mrptpath) = False Then

                DevExpress.XtraEditors.XtraMessageBox.Show(CurrentLanguage._04_0800068 & mrptpath & CurrentLanguage._04_0800069, CurrentLanguage._084 & Text)

                Exit Sub

            End If

            Dim sLine As String
            Dim larrResults() As String
            Dim larrResultsA() As String

            ' Each line has the form code,line,extra. Lines shorter than two characters are
            ' skipped, and a line starting with "~~" ends reading. The code is compared with
            ' integers, so a non-numeric code throws. For example, "1,12,NAME|SAMPLE" sets
            ' obalane152ApplySignLine to 12, obalane152ApplySignField to NAME and
            ' obalane152ApplySignSampleField to SAMPLE.
            Using objReader As StreamReader = File.OpenText(mrptpath)
                Do
                    sLine = objReader.ReadLine


                    Debug.WriteLine(sLine)
                    If sLine Is Nothing Then
                        Exit Do

                    End If
                    If sLine.Length < 2 Then Continue Do
                    If sLine.Substring(0, 2) = "~~" Then

                        Exit Do
                    End If

                    If Not sLine Is Nothing Then
                        larrResults = sLine.Split(","c)
                        If larrResults(0).ToString.Trim = 1 Then

                            obalane152ApplySignLine = CInt(larrResults(1).ToString)
                            larrResultsA = larrResults(2).ToString.Split("|"c)
                            obalane152ApplySignField = larrResultsA(0).ToString
                            ' The sample field is assigned only when the third column splits into
                            ' exactly two parts. Otherwise it keeps whatever value it held before.
                            If larrResultsA.Length = 2 Then
                                obalane152ApplySignSampleField = larrResultsA(1).ToString
                            End If

                        ElseIf larrResults(0).ToString.Trim = 2 Then

                            Ood152ApplySignLine = CInt(larrResults(1).ToString)
                            larrResultsA = larrResults(2).ToString.Split("|"c)
                            Ood152ApplySignField = larrResultsA(0).ToString
                            If larrResultsA.Length = 2 Then
                                Ood152ApplySignSampleField = larrResultsA(1).ToString
                            End If
                        ElseIf larrResults(0).ToString.Trim = 3 Then

                            CreateNewApplySignLine = CInt(larrResults(1).ToString)
                            larrResultsA = larrResults(2).ToString.Split("|"c)
                            CreateNewApplySignField = larrResultsA(0).ToString
                            If larrResultsA.Length = 2 Then
                                CreateNewApplySignSampleField = larrResultsA(1).ToString
                            End If
                        ElseIf larrResults(0).ToString.Trim = 4 Then
                            ' Codes 4 to 9 read only the second column as a line number, so any
                            ' further columns are ignored.
                            ApplyInsuredSigningLine = CInt(larrResults(1).ToString)

                        ElseIf larrResults(0).ToString.Trim = 5 Then
                            ApplyNewInsuredSigningLine = CInt(larrResults(1).ToString)
                        ElseIf larrResults(0).ToString.Trim = 6 Then
                            AgencyChangeSigningLine = CInt(larrResults(1).ToString)

                        ElseIf larrResults(0).ToString.Trim = 7 Then
                            ApplyNewAgentSigningLine = CInt(larrResults(1).ToString)
                        ElseIf larrResults(0).ToString.Trim = 8 Then
                            obalane152ApplySignDateLine = CInt(larrResults(1).ToString)
                        ElseIf larrResults(0).ToString.Trim = 9 Then
                            BankAccountSigning152 = CInt(larrResults(1).ToString)

                        ElseIf larrResults(0).ToString.Trim = 10 Then
                            ' Code 10 takes the third column whole, without splitting on "|".
                            LdMandateNoLine = CInt(larrResults(1).ToString)
                            LdMandateNoField = larrResults(2).ToString

                        ElseIf larrResults(0).ToString.Trim = 11 Then
                            LdMandateDateLine = CInt(larrResults(1).ToString)
                            larrResultsA = larrResults(2).ToString.Split("|"c)
                            ' Split always returns at least one element, so the first date field
                            ' is always taken from the third column. The second and third fields
                            ' are blanked when fewer parts exist. For example, "a|b" gives a, b
                            ' and "".
                            Ldmandatedatefield1 = IIf(larrResultsA.Length >= 1, larrResultsA(0).ToString, "")
                            If Not larrResultsA.Length < 2 Then
                                Ldmandatedatefield2 = larrResultsA(1).ToString
                            Else
                                Ldmandatedatefield2 = ""
                            End If

                            If Not larrResultsA.Length < 3 Then
                                Ldmandatedatefield3 = larrResultsA(2).ToString
                            Else
                                Ldmandatedatefield3 = ""
                            End If


                        ElseIf larrResults(0).ToString.Trim = 20 Then
                            ToLdClientLine1 = CInt(larrResults(1).ToString)


                        ElseIf larrResults(0).ToString.Trim = 21 Then
                            ToLdClientLine2 = CInt(larrResults(1).ToString)
                            ' The per-line count is optional. Val reads the leading number and
                            ' yields 0 for text that does not start with one, so "3x" gives 3 and
                            ' "x" gives 0.
                            If larrResults.Length > 2 Then
                                ToLdClientLine2NoOfLine = Val(larrResults(2).ToString.Trim)
                            End If

                        ElseIf larrResults(0).ToString.Trim = 22 Then
                            ToLdClientLine3 = CInt(larrResults(1).ToString)
                            If larrResults.Length > 2 Then
                                ToLdClientLine3NoOfLine = Val(larrResults(2).ToString.Trim)
                            End If

                        End If

                    End If
                Loop While Not sLine Is Nothing
            End Using
            mrptpath = g_RptPath & "\LLLCCS.txt"

            If File.Exists(mrptpath) = False Then

                DevExpress.XtraEditors.XtraMessageBox.Show(CurrentLanguage._04_0800068 & mrptpath & CurrentLanguage._04_0800069, CurrentLanguage._084 & Text)

                Exit Sub

            End If

            ' Rows and columns are cleared before the columns are rebuilt, so calling the loader
            ' again does not duplicate columns or append to the old rows.
            larrCriteriaHistoryCols.Rows.Clear()
            larrCriteriaHistoryCols.Columns.Clear()

            Dim iSequenceNo As String
            Dim iFieldNumber As String
            Dim iFieldName As String
            Dim iBaseTable As String

            With larrCriteriaHistoryCols

                Dim tcol As DataColumn

                tcol = .Columns.Add(CurrentLanguage._00_0100038, GetType(String))
                .Columns.Add(CurrentLanguage._02_0200055, GetType(String))
                tcol = .Columns.Add(CurrentLanguage._00_0400070, GetType(String))
                tcol = .Columns.Add(CurrentLanguage._02_0200033, GetType(String))
            End With

            Dim sLineA As String

            Using objReaderA As StreamReader = File.OpenText(mrptpath)
                Do
                    sLineA = objReaderA.ReadLine


                    Debug.WriteLine(sLineA)
                    If sLineA Is Nothing Then
                        Exit Do

                    End If
                    ' Blank lines are skipped and a line starting with "~" ends reading. Every
                    ' other line needs at least four comma-separated parts, or the index access
                    ' throws. The parts are stored as strings in file order.
                    If sLineA.Length = 0 Then Continue Do
                    If sLineA.Substring(0, 1) = "~" Then

                        Exit Do
                    End If
                    If Not sLineA Is Nothing Then
                        larrResults = sLineA.Split(","c)
                        iSequenceNo = larrResults(0)
                        iFieldNumber = larrResults(1)
                        iFieldName = larrResults(2)
                        iBaseTable = larrResults(3)

                        Dim NewRowwC As DataRow = larrCriteriaHistoryCols.Rows.Add(New Object() {iSequenceNo, iFieldNumber, iFieldName, iBaseTable})
                    End If
                Loop While Not sLineA Is Nothing
            End Using

            mrptpath = g_RptPath & "\LCCCCS.txt"

            If File.Exists(mrptpath) = False Then

                DevExpress.XtraEditors.XtraMessageBox.Show(CurrentLanguage._04_0800068 & mrptpath & CurrentLanguage._04_0800069, CurrentLanguage._084 & Text)

                Exit Sub

            End If

            ' Rebuilt the same way as the previous table, but with three string columns. Each data
            ' line needs at least three comma-separated parts.
            larrCriteriaHistoryHead.Rows.Clear()
            larrCriteriaHistoryHead.Columns.Clear()

            Dim iSequenceNoA As String
            Dim iFromfieldC As String
            Dim iTofieldC As String

            Dim tcolH As DataColumn

            tcolH = larrCriteriaHistoryHead.Columns.Add(CurrentLanguage._05_0110141, GetType(String))
            tcolH = larrCriteriaHistoryHead.Columns.Add(CurrentLanguage._03_0300065, GetType(String))
            tcolH = larrCriteriaHistoryHead.Columns.Add(CurrentLanguage._03_0300066, GetType(String))

            Dim sLineH As String

            Using objReaderH As StreamReader = File.OpenText(mrptpath)
                Do
                    sLineH = objReaderH.ReadLine


                    Debug.WriteLine(sLineH)
                    If sLineH Is Nothing Then
                        Exit Do

                    End If
                    If sLineH.Length = 0 Then Continue Do
                    If sLineH.Substring(0, 1) = "~" Then

                        Exit Do
                    End If
                    If Not sLineH Is Nothing Then
                        larrResults = sLineH.Split(","c)
                        iSequenceNoA = larrResults(0)
                        iFromfieldC = larrResults(1)
                        iTofieldC = larrResults(2)

                        Dim NewRowwH As DataRow = larrCriteriaHistoryHead.Rows.Add(New Object() {iSequenceNoA, iFromfieldC, iTofieldC})
                    End If
                Loop While Not sLineH Is Nothing
            End Using
        Catch ex As Exception
            LogError(ex, Me)

        End Try


    End Sub


    ''' <summary>
    ''' Opens the parameter form as an MDI child only when check_file accepts the CS_.txt path.
    ''' mnMenuIndex is copied into the child's pnMenuIndex before Show so that the value is in place
    ''' when the form appears.
    ''' </summary>
    Private Sub cmdSetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetting.Click
        Try
            Dim mrptpath As String = "\CS\CS_.txt"
            Dim pcTempPath1 As String = ""
            If check_file(mrptpath, pcTempPath1) = False Then Exit Sub
            frmRptComParameter.MdiParent = MainMenu
            frmRptComParameter.pnMenuIndex = mnMenuIndex

            frmRptComParameter.Show()
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Has an event-handler signature and only clears the progress-bar flag on the shared WaitForm
    ''' instance.
    ''' </summary>
    Private Sub DisableProgressBar(ByVal sender As Object, ByVal e As EventArgs)

        WaitForm.Instance.sb_progress_bar_enabled = False

    End Sub
End Class
