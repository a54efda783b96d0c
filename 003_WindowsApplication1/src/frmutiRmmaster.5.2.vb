Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraReports.UI
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Parameterless delegate types, one for each form action; the handlers shown here neither
    ''' declare events with them nor invoke them.
    ''' </summary>
    Public Delegate Sub frmAddEventHandler()
    Public Delegate Sub frmBrowseEventHandler()
    Public Delegate Sub frmDeleteEventHandler()
    Public Delegate Sub frmEditEventHandler()
    Public Delegate Sub frmExcelEventHandler()
    Public Delegate Sub frmExitEventHandler()
    Public Delegate Sub frmFindEventHandler()
    Public Delegate Sub frmPrintEventHandler()
    Public Delegate Sub frmRefreshEventHandler()
    Public Delegate Sub frmSaveEventHandler()

    ''' <summary>
    ''' Runs only while IsExiting is false, so closing the form does not trigger these checks; each
    ''' failure shows a message, returns focus to the field and stops at the first problem found.
    ''' </summary>
    Private Sub ctxtEmployeeCode_Leave(sender As Object, e As EventArgs) Handles ctxtEmployeeCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Then
                'Check Valid Employee Code 
                If ctxtEmployeeCode.Text.ToString.Trim = "" Then
                    Call XtraMessageBox.Show("Employee Code Cannot be Blank", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeCode.Focus()
                    Exit Sub
                End If
                'Check Valid Employee Code 
                If Code_NoJunk(ctxtEmployeeCode.Text) Then
                    Call XtraMessageBox.Show("Employee Code Cannot Contains Junk Characters", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeCode.Focus()
                    Exit Sub
                End If

                'Check if Employee code already exist
                If Not EmployeeCodeExist(ctxtEmployeeCode.Text) Then
                    ctxtEmployeeCode.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True when no row in tblrmutimaster has this code, and False after warning the user
    ''' and refocusing the code field when one does. The result is the reverse of what the name
    ''' suggests.
    ''' </summary>
    Public Function EmployeeCodeExist(ByVal cRMCode As String) As Boolean

        Dim mSQLQuery As String, moDwDesc As DataTable, gErrorString As String
        gErrorString = ""

        ' oSqlStr is untyped and starts as Nothing, which concatenates as an empty string, so the
        ' query begins with a single space.
        Dim oSqlStr
        oSqlStr = oSqlStr & " "
        oSqlStr = oSqlStr & "select tblrmutimaster.crmcode  As crmcode "
        oSqlStr = oSqlStr & " From tblrmutimaster tblrmutimaster "
        ' Both sides are trimmed, so " E01 " in the table matches "E01" typed by the user. Single
        ' quotes are doubled so a code such as O'Neil stays inside the SQL literal.
        oSqlStr = oSqlStr & " Where Trim(tblrmutimaster.crmcode)='" & Replace(cRMCode.Trim, "'", "''") & "'"
        moDwDesc = ModDataCall.LD_DataTable(CStr(oSqlStr), gcUserId, gcUserPass, gcDataString(0), gErrorString)

        ' Any matching row counts as a duplicate.
        If moDwDesc.Rows.Count > 0 Then
            Call XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtEmployeeCode.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Setting e.Cancel to True keeps focus in the PAN field. The format rule is five letters, four
    ''' digits, then one letter: "ABCDE1234F" passes, while "ABCD" fails at position 5 with the
    ''' alpha message.
    ''' </summary>
    Private Sub ctxtPANNumber_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtPANNumber.Validating

        Try
            Dim oDS As DataTable
            Dim strQuery As String
            Dim strErrHandle As String
            Dim strCharacter As String
            Dim i As Integer
            Dim mReadQry As String
            e.Cancel = False

            If mCucat <> "R" Then
                If Trim(ctxtPANNumber.Text) <> "" Then

                    i = 0
                    ' i is incremented before use, so Mid reads positions 1, 2 and so on. Each
                    ' position falls into one of three bands: 1 to 5, 6 to 9, or 10.
                    Do While i <= 10
                        i = i + 1

                        strCharacter = Mid(Trim(ctxtPANNumber.Text), i, 1)

                        ' A blank at position i means the text ended early. The band i falls in
                        ' picks the message. For example, "ABCDE12" ends at position 8 and gets
                        ' the numeric message.
                        If strCharacter.Trim = "" Then
                            'display error message if number of character is < 10
                            If i <= 5 Then
                                Call XtraMessageBox.Show("First 5 Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            ElseIf i > 5 And i < 10 Then
                                Call XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            ElseIf i = 10 Then
                                Call XtraMessageBox.Show("Last Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If


                        Else
                            'logic for validation of PAN No 

                            If i <= 5 Then

                                ' The range 65 to 90 covers only the capital letters A to Z, so
                                ' lowercase letters fail even under Option Compare Text, which
                                ' does not affect Asc.
                                If Asc(strCharacter) < 65 Or Asc(strCharacter) > 90 Then
                                    Call XtraMessageBox.Show("First 5 Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If


                            ElseIf i > 5 And i < 10 Then
                                ' The range 48 to 57 covers only the digits 0 to 9.
                                If Asc(strCharacter) < 48 Or Asc(strCharacter) > 57 Then

                                    Call XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If


                            ElseIf i = 10 Then


                                If Asc(strCharacter) < 65 Or Asc(strCharacter) > 90 Then

                                    Call XtraMessageBox.Show("Last Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do


                                End If


                            End If

                        End If

                    Loop


                Else
                    Call XtraMessageBox.Show("PAN Number can not be Left Empty", "PAN Number Problem", MessageBoxButtons.OK)
                    e.Cancel = True
                End If

                ' The duplicate lookup follows the format checks without testing e.Cancel, so it
                ' still runs when the format check failed.
                strErrHandle = ""
                If mCucat = "I" Then

                    'check if PAN No. alreay exists in the database
                    mReadQry = ""

                    ' In mode I, any existing row with this PAN is a conflict.
                    mReadQry = mReadQry & " Select tblrmutimaster.cpannumber as cPanNumber From tblrmutimaster" & _
                               " Where tblrmutimaster.cpannumber =  '" & Replace(Me.ctxtPANNumber.Text, "'", "''") & "' "

                    oDS = ModDataCall.LD_DataTable(mReadQry, gcUserId, gcUserPass, gcDataString(0), strErrHandle)

                    If oDS.Rows.Count > 0 Then

                        Call XtraMessageBox.Show("PAN Number already Exists in Employee Master", "PAN Number Problem", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If


                ElseIf mCucat = "U" Then

                    mReadQry = ""

                    mReadQry = mReadQry & " Select tblrmutimaster.cpannumber as cPanNumber From tblrmutimaster" & _
                               " Where tblrmutimaster.cpannumber ='" & Replace(Me.ctxtPANNumber.Text, "'", "''") & "' "

                    ' In mode U, the record being edited is excluded by its code, so keeping your
                    ' own PAN is not reported as a duplicate.
                    mReadQry = mReadQry & " and tblrmutimaster.crmcode != '" & Replace(Me.ctxtEmployeeCode.Text, "'", "''") & "' "

                    oDS = ModDataCall.LD_DataTable(mReadQry, gcUserId, gcUserPass, gcDataString(0), strErrHandle)

                    If oDS.Rows.Count > 0 Then

                        Call XtraMessageBox.Show("PAN Number already Exists in Employee Master", "PAN Number Problem", MessageBoxButtons.OK)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub dtxtJoiningDate_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dtxtJoiningDate.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then

                'check if joining date is not Nothing
                If dtxtJoiningDate.Text.Trim = "" Then
                    Call XtraMessageBox.Show("Joining Date cannot be Left Empty", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    dtxtJoiningDate.Focus()
                    Exit Sub
                End If

                'check if joining date is less than current date

                If mCucat = "I" AndAlso CDate(dtxtJoiningDate.Text) < Date.Today Then
                    Call XtraMessageBox.Show("Joining Date cannot be less than Today date", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    dtxtJoiningDate.Focus()
                    Exit Sub
                End If


            End If

        End If
    End Sub

    Private Sub dtxtRelievingdate_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dtxtRelievingdate.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then

                'check if relieving date is not Nothing
                If dtxtRelievingdate.Text.Trim = "" Then
                    Call XtraMessageBox.Show("Relieving date cannot be Left Empty", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    dtxtRelievingdate.Focus()
                    Exit Sub
                End If

                ' The order is compared only when a joining date is present. Otherwise only the
                ' blank check applies.
                If dtxtJoiningDate.Text.Trim <> "" AndAlso CDate(dtxtRelievingdate.Text) < CDate(dtxtJoiningDate.Text) Then
                    Call XtraMessageBox.Show("Relieving date cannot be less than Start date", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    dtxtRelievingdate.Focus()
                    Exit Sub
                End If

            End If
        End If

    End Sub

    Private Sub GrConRmMaster_Click(sender As Object, e As EventArgs) Handles GrConRmMaster.Click
        Try
            Dim nRowHandle As Integer
            ' This is the index in the data source, not the visible grid row, so it can index
            ' moDataTable directly even after the grid is sorted. A negative value means no data
            ' row is focused.
            nRowHandle = Me.GrVwRmMaster.GetFocusedDataSourceRowIndex()
            Me.GrVwRmMaster.OptionsSelection.MultiSelect = True


            If nRowHandle < 0 Then Exit Sub

            ' Column 0 of the row is passed to DisplayRecords as the record key. The navigator
            ' position is then synced so both controls show the same record.
            DisplayRecords(moDataTable.Rows(nRowHandle)(0))

            DNFillDisplay.Position = nRowHandle

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim nRowHandle As Integer
            nRowHandle = DNFillDisplay.Position

            ' The button type is compared by its name. Other buttons, such as Append or Remove,
            ' leave nRowHandle unchanged, so the current record is shown again.
            Select Case e.Button.ButtonType.ToString
                Case "First" : nRowHandle = 0
                Case "Last" : nRowHandle = moDataTable.Rows.Count - 1
                Case "Next" : nRowHandle += 1
                Case "Prev" : nRowHandle -= 1
            End Select
            ' Moves past either end are ignored. For example, with 5 rows at position 4, Next
            ' gives 5, which fails the bound, so nothing is displayed or audited.
            If nRowHandle >= 0 And nRowHandle <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(nRowHandle)(0).ToString)
                ' An audit entry is written only when a record is actually displayed.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuProfileMaster)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
