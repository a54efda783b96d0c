' Lets the user fill ctrlTextEdit1 with a value for the field picked in leFieldList, either by
' typing it or by pressing F2 to pick it from a search dialog. Both the F2 handler and the
' Validating handler branch on the same numeric leFieldList.EditValue. cboOption.Text chooses
' which data source is queried, and leldfirmname.EditValue limits the LD family and sub-group
' queries to one firm. Validating either checks a fixed set of codes or calls ValidateEntry, which
' looks the code up in the database. Option Compare Text makes every string = and <> below
' case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' On F2 this builds three strings for the shared search form: the query, its ORDER BY clause,
    ''' and the searchable field list. It then copies the picked value into the text box.
    ''' </summary>
    Private Sub ctrlTextEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrlTextEdit1.KeyDown
        Try
            Dim lcCrit As String
            Dim lcFetch As String
            Dim lcBackgroundSql As String
            If e.KeyCode = Keys.F2 Then
                Dim lcformHelpDataField = ""
                lcFetch = ""
                lcCrit = ""
                lcBackgroundSql = ""
                ' Only field codes 3, 4 and 45 have a lookup. Any other code leaves the handler
                ' before a dialog is created.
                Select Case leFieldList.EditValue
                    Case 3
                        ' "LD" reads the family accounts over the LD link, filtered by firm. Any
                        ' other option reads the depository family master over the CDSL link.
                        If cboOption.Text.Trim = "LD" Then
                            lcBackgroundSql = ""
                            lcBackgroundSql &= "Select famaccts.oowncode as ""Family Code "",famaccts.fibsacct as ""Family Name"",famaccts.brcode as ""Branch Code"" "
                            lcBackgroundSql &= "from ldbo.famaccts@cmldlink "
                            ' Puts the selected firm's EditValue into the WHERE clause as a quoted
                            ' literal.
                            lcBackgroundSql &= "where famaccts.firmnumber = '" & leldfirmname.EditValue & "' "

                            lcFetch = "order by famaccts.fibsacct"
                            ' Entries are separated by "¥", and each one holds a display caption
                            ' and its column joined by "§". For example, "Family
                            ' Name§famaccts.fibsacct" searches fibsacct under the caption Family
                            ' Name.
                            lcformHelpDataField = "Family Name§famaccts.fibsacct¥Family Code§famaccts.oowncode¥Branch Code§famaccts.brcode"
                        Else
                            lcBackgroundSql = ""
                            lcBackgroundSql &= " Select dpcdsl.TBLFAMILYMASTER.cFamilycode as ""Family Code"",dpcdsl.TBLFAMILYMASTER.cFamilyName as ""Family Name"", "
                            lcBackgroundSql &= " dpcdsl.TBLFAMILYMASTER.CBRANCHCODE as ""Branch Code"",dpcdsl.tblcompanymaster.ndpid as ""DP ID"""
                            lcBackgroundSql &= " from dpcdsl.TBLFAMILYMASTER@cmcdsllink, dpcdsl.tblcompanymaster@cmcdsllink"
                            ' This branch only joins the family and company masters on firm
                            ' number. It does not add a filter on leldfirmname.
                            lcBackgroundSql &= " where dpcdsl.TBLFAMILYMASTER.nfirmnumber = tblcompanymaster.nfirmnumber "
                            lcFetch = " order by dpcdsl.TBLFAMILYMASTER.cFamilyName "

                            lcformHelpDataField = "Family Name§dpcdsl.TBLFAMILYMASTER.cFamilyName¥Family Code§dpcdsl.TBLFAMILYMASTER.cFamilycode¥DP ID§dpcdsl.tblcompanymaster.ndpid¥Branch Code§ dpcdsl.TBLFAMILYMASTER.CBRANCHCODE"
                        End If

                    Case 4
                        lcBackgroundSql = ""
                        lcBackgroundSql &= "Select subfamaccts.oowncode as ""SubGroup Code "" ,subfamaccts.fibsacct as ""Sub Group"",subfamaccts.brcode as ""Branch Code"""
                        lcBackgroundSql &= "from ldbo.subfamaccts@cmldlink "
                        lcBackgroundSql &= "where subfamaccts.firmnumber = '" & leldfirmname.EditValue & "' "

                        lcFetch = "order by subfamaccts.fibsacct"
                        lcformHelpDataField = "Sub Group§subfamaccts.fibsacct¥Sub Code§subfamaccts.oowncode¥Branch Code§subfamaccts.brcode"

                    Case 45
                        ' If the option is neither CDSL nor NSDL, the three strings stay empty,
                        ' but the dialog below still opens with them.
                        If cboOption.Text.Trim = "CDSL" Then


                            lcBackgroundSql = ""
                            lcBackgroundSql &= "SELECT DISTINCT TBLGRMAST.CGROUPCODE AS ""Group Code"",TBLGRMAST.CGROUPNAME AS ""Group Name"""
                            lcBackgroundSql &= "FROM TBLGRMAST@CMCDSLLINK"
                            lcFetch = "ORDER BY TBLGRMAST.CGROUPCODE"
                            lcformHelpDataField = "Group Code§TBLGRMAST.CGROUPCODE¥Group Name§TBLGRMAST.CGROUPNAME"
                        ElseIf cboOption.Text.Trim = "NSDL" Then
                            lcBackgroundSql = ""
                            lcBackgroundSql &= "SELECT DISTINCT CGROUPCODE AS ""Group Code"",CGROUPNAME AS ""Group Name"""
                            lcBackgroundSql &= "FROM dpnsdl.tblgroupmaster@cmnsdllink"
                            lcFetch = "ORDER BY CGROUPCODE"
                            lcformHelpDataField = "Group Code§CGROUPCODE¥Group Name§CGROUPNAME"
                        End If
                    Case Else
                        Exit Sub
                End Select
                ' Using disposes the search form once the result has been read. That is why
                ' ResultList and pcSearchRetString are read inside the block.
                Using lcFormHelpForm As New frmCommonSearch
                With lcFormHelpForm
                    pHelpon = ""

                    .pcSearchFormCap = leFieldList.Text
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = lcformHelpDataField
                    .SearchSQL = lcBackgroundSql
                    .OrderBy = lcFetch
                    ' ShowDialog is modal, so the lines after it run only after the user closes
                    ' the search form.
                    DirectCast(lcFormHelpForm, Form).ShowDialog()
                    ' An empty ResultList is taken to mean nothing was chosen, and the text box
                    ' keeps its current value.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    Dim lcResultArray() As String
                    ' The return string is split on the same "¥" separator used in the field list.
                    ' Only the first segment is written into the control that raised the key
                    ' event.
                    lcResultArray = Split(lcFormHelpForm.pcSearchRetString, "¥")
                    sender.Text = lcResultArray(0)

                End With
                End Using
            End If
        Catch ex As System.Exception
            CatchOperations(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Setting e.Cancel keeps focus in the text box until the entry passes the check for the
    ''' current field code. Codes without a case accept any text.
    ''' </summary>
    Private Sub ctrlTextEdit1_Validating(sender As Object, e As CancelEventArgs) Handles ctrlTextEdit1.Validating
        Try

            ' A blank entry is never checked, so the field can always be left empty.
            If sender.text.trim = "" Then Exit Sub
            Select Case leFieldList.EditValue
                Case 2
                    ' Accepts AF, AR, AH and CH, even though the message names only AR and AH.
                    ' Because of Option Compare Text, "ar" passes too.
                    If sender.text.trim <> "AF" And sender.text.trim <> "AR" And sender.text.trim <> "AH" And sender.text.trim <> "CH" Then
                        XtraMessageBox.Show("Invalid Demat Payout Status Please Select AR or AH", "ZENSATRO - Error")
                        e.Cancel = True
                        sender.focus()
                        Exit Sub
                    End If
                Case 3
                    ' Codes 3 and 4 are checked against the database through ValidateEntry.
                    ' ValidateEntry shows its own error message, so this handler only cancels and
                    ' refocuses.
                    If ValidateEntry("Family", ctrlTextEdit1.Text.Trim) = False Then
                        e.Cancel = True
                        sender.focus()
                        Exit Sub
                    End If
                Case 4
                    If ValidateEntry("LD SubGroup", ctrlTextEdit1.Text.Trim) = False Then
                        e.Cancel = True
                        sender.focus()
                        Exit Sub
                    End If
                ' Codes 6, 9 and 10 are yes/no flags that accept only Y or N, in either case.
                Case 6, 9, 10
                    If sender.text.trim <> "Y" And sender.text.trim <> "N" Then
                        XtraMessageBox.Show("Invalid Value , Please Select Y or N", "ZENSATRO - Error")
                        e.Cancel = True
                        sender.focus()
                        Exit Sub
                    End If
                Case Else

            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the lookup query for mcCheckValue returns at least one row. An
    ''' unknown mcCheckValue, a Nothing table or an exception all leave lmCheck at its default of
    ''' False.
    ''' </summary>
    Private Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "") As Boolean

        Dim lcQuery As String = ""
        Dim lcCTCL As String = ""
        Dim lmReturn As DataTable
        Dim lmCheck As Boolean


        Try
            Select Case mcCheckValue
                Case "Family"
                    If cboOption.Text = "LD" Then
                        lcQuery = ""
                        lcQuery &= "Select ldbo.famaccts.oowncode as ""Family Code"",ldbo.famaccts.fibsacct as ""Family Name"" from ldbo.famaccts@cmldlink "
                        ' Single quotes in the typed code are doubled so the SQL literal stays
                        ' closed. For example, O'K becomes 'O''K'.
                        lcQuery &= "where ldbo.famaccts.oowncode='" & Replace(mcText, "'", "''") & "' and ldbo.famaccts.firmnumber='" & leldfirmname.EditValue & "' "
                        lmReturn = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcCTCL)
                    Else
                        lcQuery = ""
                        lcQuery &= " Select dpcdsl.TBLFAMILYMASTER.cFamilycode as ""Family Code"",dpcdsl.TBLFAMILYMASTER.cFamilyName as ""Family Name"", "
                        lcQuery &= " dpcdsl.tblcompanymaster.ndpid as ""DP ID"",dpcdsl.TBLFAMILYMASTER.CBRANCHCODE as ""Branch Code"""
                        lcQuery &= " from dpcdsl.TBLFAMILYMASTER@cmcdsllink, dpcdsl.tblcompanymaster@cmcdsllink"
                        lcQuery &= " where dpcdsl.TBLFAMILYMASTER.nfirmnumber = tblcompanymaster.nfirmnumber "
                        lcQuery &= " and dpcdsl.TBLFAMILYMASTER.cFamilycode ='" & Replace(mcText, "'", "''") & "'"
                        lmReturn = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcCTCL)
                    End If


                    ' If LD_DataTable returns Nothing, no message is shown and the result stays
                    ' False. Validating still cancels in that case.
                    If Not lmReturn Is Nothing Then
                        If lmReturn.Rows.Count > 0 Then
                            lmCheck = True
                        Else
                            XtraMessageBox.Show("Enter Correct Family Code , Press F2 For help", "ZENSATRO -  Error")
                            lmCheck = False
                        End If
                    End If
                    lmReturn = Nothing
                Case "LD SubGroup"


                    lcQuery = ""
                    lcQuery &= "Select ldbo.subfamaccts.oowncode as ""SubGroup Code"",ldbo.SUBfamaccts.fibsacct as ""SubGroup Name"" "
                    lcQuery &= "from ldbo.SUBfamaccts@cmldlink "
                    lcQuery &= "where ldbo.SUBfamaccts.oowncode = '" & Replace(mcText, "'", "''") & "' "
                    ' Unlike the family query, this calls ToString on EditValue. If no firm is
                    ' selected, that call throws, the exception reaches CatchOperations, and the
                    ' function returns False.
                    lcQuery &= "and ldbo.subfamaccts.firmnumber = '" & leldfirmname.EditValue.ToString & "' "
                    lmReturn = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcCTCL)
                    If Not lmReturn Is Nothing Then
                        If lmReturn.Rows.Count > 0 Then
                            lmCheck = True
                        Else
                            XtraMessageBox.Show("Enter Correct Sub Group Code, Press F2 For help", "ZENSATRO -  Error")
                            lmCheck = False
                        End If
                    End If
                    lmReturn = Nothing
            End Select
        Catch ex As System.Exception
            CatchOperations(ex)
        End Try
        ' Every path, including the exception path, ends here, so the caller always gets a
        ' Boolean.
        Return lmCheck
    End Function
End Class
