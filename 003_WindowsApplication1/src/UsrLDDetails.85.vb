' Loads the nature-of-identity-proof lookups for the second and third nominee, copies each nominee
' share percentage to the matching field on the CDSL details control, caps those percentages at
' 100, and handles search and validation for the four volume broker code boxes. The percentage and
' broker-code handlers do nothing while goMainForm.glkyccmspl is empty. A broker code passes
' through goMainForm.ValidateEntry and is then written into every row of one of two sub-broker
' grids. Option Compare Text makes the string comparisons here ignore case, so an EditValue of
' "improper" matches "IMPROPER".
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Mask

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The lookup is filled only while DataSource is Nothing, so a recreated handle neither
    ''' requeries nor adds a second "NATURE DESC" column.
    ''' </summary>
    Private Sub leldshnomidproof_HandleCreated(sender As Object, e As EventArgs) Handles leldshnomidproof.HandleCreated
        Dim lsQuery As String = String.Empty
        Dim lsError As String = String.Empty
        Try

            With leldshnomidproof
                If .Properties.DataSource Is Nothing Then
                    ' The query is only a filter fragment beginning with AND, which excludes the
                    ' nature whose master code is 'NI'; cmFillCombo is given the rest of the
                    ' call's context through its other arguments.
                    lsQuery += " AND NAT_ID <> (GET_MASCODE('NATURE', 'NI'))"

                    ' When cnStackFlag is 1, a random value is appended and the fragment is
                    ' encrypted before it is passed on; the same flag also goes to cmFillCombo.
                    If cnStackFlag = 1 Then
                        cnRandomnValue = Rnd()
                        lsQuery += " - " & cnRandomnValue
                        Call Logger.WriteLog(LogCategory.Info, "Ok cn_StackFlag=" & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "VBXXXX")
                    End If
                    ' DisplayMember shows the description while ValueMember stores CODE, so the
                    ' editor's EditValue holds the code, not the text shown.
                    .Properties.DataSource = cmFillCombo(lsQuery, gsCont, gsKey, ksValu(0), lsError, cnStackFlag).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    Dim loCol As Integer = .Properties.Columns.Add(New LookUpColumnInfo("NATURE DESC", 40, "NATURE OF IDENTITY PROOF"))
                    .Properties.DisplayMember = "NATURE DESC"
                    .Properties.ValueMember = "CODE"
                End If
            End With

        Catch loExcp As Exception
            cmDisplayAndLogError(loExcp, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading steps as the second-nominee lookup above, applied to the third-nominee lookup.
    ''' </summary>
    Private Sub leldthnomproof_HandleCreated(sender As Object, e As EventArgs) Handles leldthnomproof.HandleCreated
        Dim lsQuery As String = String.Empty
        Dim lsError As String = String.Empty
        Try

            With leldthnomproof
                If .Properties.DataSource Is Nothing Then
                    lsQuery += " AND NAT_ID <> (GET_MASCODE('NATURE', 'NI'))"

                    If cnStackFlag = 1 Then
                        cnRandomnValue = Rnd()
                        lsQuery += " - " & cnRandomnValue
                        Call Logger.WriteLog(LogCategory.Info, "Ok cn_StackFlag=" & lsQuery)
                        lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "VBXXXX")
                    End If
                    .Properties.DataSource = cmFillCombo(lsQuery, gsCont, gsKey, ksValu(0), lsError, cnStackFlag).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    Dim loCol As Integer = .Properties.Columns.Add(New LookUpColumnInfo("NATURE DESC", 40, "NATURE OF IDENTITY PROOF"))
                    .Properties.DisplayMember = "NATURE DESC"
                    .Properties.ValueMember = "CODE"
                End If
            End With

        Catch loExcp As Exception
            cmDisplayAndLogError(loExcp, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Business codes 2, 3, 6 and 7 all copy the value to the same CDSL field; any other code
    ''' leaves that field unchanged, as does an empty box.
    ''' </summary>
    Private Sub ctxtldnomsharepercentage_Validated(sender As Object, e As EventArgs) Handles ctxtldnomsharepercentage.Validated
        If goMainForm.glkyccmspl = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        Select Case gsBusinessCode
            Case 2, 3
                goMainForm.loUsrCDSLDetails.ctxtcdslnomperofshares.Text = ctxtldnomsharepercentage.Text
            Case 6, 7
                goMainForm.loUsrCDSLDetails.ctxtcdslnomperofshares.Text = ctxtldnomsharepercentage.Text
        End Select
    End Sub

    Private Sub ctxtldshnomsharepercentage_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomsharepercentage.Validated
        If goMainForm.glkyccmspl = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        Select Case gsBusinessCode
            Case 2, 3
                goMainForm.loUsrCDSLDetails.ctxtcdslshnomperofshares.Text = ctxtldshnomsharepercentage.Text
            Case 6, 7
                goMainForm.loUsrCDSLDetails.ctxtcdslshnomperofshares.Text = ctxtldshnomsharepercentage.Text
        End Select
    End Sub

    Private Sub ctxtldthnomsharepercentage_Validated(sender As Object, e As EventArgs) Handles ctxtldthnomsharepercentage.Validated
        If goMainForm.glkyccmspl = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        Select Case gsBusinessCode
            Case 2, 3
                goMainForm.loUsrCDSLDetails.ctxtcdslthnomperofshares.Text = ctxtldthnomsharepercentage.Text
            Case 6, 7
                goMainForm.loUsrCDSLDetails.ctxtcdslthnomperofshares.Text = ctxtldthnomsharepercentage.Text
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves all three percentage boxes, so the cap of 100 applies to each nominee
    ''' separately, not to their sum.
    ''' </summary>
    Private Sub ctxtldshnomsharepercentage_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldshnomsharepercentage.Validating,
    ctxtldthnomsharepercentage.Validating,
    ctxtldnomsharepercentage.Validating
        Try
            If goMainForm.glkyccmspl = "" Then
            Else
                If sender.Text.Trim = "" Then Exit Sub
                ' Late binding converts Text to a number before comparing, so "100.5" is rejected
                ' and "100" passes; non-numeric text such as "abc" throws, is logged at the Catch,
                ' and validation is not cancelled.
                If sender.Text > 100 Then
                    XtraMessageBox.Show("Nominee share percentage cannot be more than 100", "Error")
                    ' The box is cleared rather than e.Cancel being set, so focus can still leave
                    ' the control, now with an empty value.
                    sender.Text = ""
                    sender.EditValue()
                End If
            End If
        Catch loExcp As Exception
            cmDisplayAndLogError(loExcp, Nothing)
        End Try
    End Sub

    Private Sub ctxtvolbrokcode1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtvolbrokcode1.KeyDown,
                                                                                      ctxtvolbrokcode2.KeyDown,
                                                                                      ctxtvolbrokcode3.KeyDown,
                                                                                      ctxtvolbrokcode4.KeyDown
        ' The search form is created on every key press, even when F2 is not pressed; the Finally
        ' block disposes it in either case.
        Dim loCmnHelpNom As frmCommonSearch = New frmCommonSearch
        Try
            If goMainForm.glkyccmspl = "" Then
            Else
                If e.KeyCode = Windows.Forms.Keys.F2 Then
                    ' These globals are read by frmCommonSearch during ShowDialog; only the
                    ' procedure name is cleared afterwards, so the two parameter values stay set.
                    gsCommonSearchSP = "PRC_SW_CLIENT_MST"
                    ' If no firm is chosen, EditValue is Nothing and ToString throws, which is
                    ' logged and no search opens.
                    gsCommonSearchParam = leldfirmname.EditValue.ToString
                    gsCommonSearchParamBr = UCase(ctxtldbranchcode.Text)
                    Dim foButtonResult = loCmnHelpNom.ShowDialog(Me)
                    gsCommonSearchSP = ""
                    If loCmnHelpNom.pcSearchRetString <> "" Then
                        ' The search result is pipe-delimited and only its first field is kept, so
                        ' "AB123|SOME NAME" puts "AB123" in the box that raised the key press.
                        Dim lsParsedID() As String = Split(loCmnHelpNom.pcSearchRetString, "|", -1, CompareMethod.Text)
                        sender.Text = lsParsedID(0).ToString
                    End If
                End If
            End If
        Catch loExcp As Exception
            cmDisplayAndLogError(loExcp, Nothing)
        Finally
            loCmnHelpNom.Dispose()
        End Try
    End Sub

    Private Sub ctxtvolbrokcode1_Validated(sender As Object, e As EventArgs) Handles ctxtvolbrokcode1.Validated
    End Sub

    Private Sub ctxtvolbrokcode1_Validating(sender As Object, e As CancelEventArgs) Handles ctxtvolbrokcode1.Validating,
                                                                                          ctxtvolbrokcode2.Validating,
                                                                                          ctxtvolbrokcode3.Validating,
                                                                                          ctxtvolbrokcode4.Validating
        Try
            Dim lsValidate As String = String.Empty
            If goMainForm.glkyccmspl = "" Then Exit Sub
            If sender.Text.Trim = "" Then Exit Sub
            ' The category held in EditValue selects the key passed to ValidateEntry; a value
            ' matching none of the four leaves the key empty.
            If sender.EditValue = "VLD ONLY THRU SFWR" Then
                lsValidate = "VALIDATE1AND2"
            ElseIf sender.EditValue = "INVALID CODE" Then
                lsValidate = "INVALID1AND2"
            ElseIf sender.EditValue = "ALREADY IN USE" Then
                lsValidate = "INVALID3AND4"
            ElseIf sender.EditValue = "IMPROPER" Then
                lsValidate = "IMPROPER3AND4"
            End If
            ' A failed check sets e.Cancel, which keeps focus in the box, but the grid copy below
            ' still runs with the same text.
            If Not goMainForm.ValidateEntry("VOLUME BROKER CODE", CStr(sender.Text), lsValidate, "", "") Then e.Cancel = True
            If sender.EditValue = "VLD ONLY THRU SFWR" Then
                ' The first two categories write to grVwldsubbrk1and2 and the last two to
                ' grVwldsubbrk3and4, each into the column named for its category; every row gets
                ' the same code, and an empty grid makes the loop run zero times.
                For lpCount As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(lpCount, "LDVALIDATE1AND2", sender.Text)
                Next
            ElseIf sender.EditValue = "INVALID CODE" Then
                For lpCount As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(lpCount, "LDINVALID1AND2", sender.Text)
                Next
            ElseIf sender.EditValue = "ALREADY IN USE" Then
                For lpCount As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(lpCount, "LDINVALID3AND4", sender.Text)
                Next
            ElseIf sender.EditValue = "IMPROPER" Then
                For lpCount As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(lpCount, "LDIMPROPER3AND4", sender.Text)
                Next
            End If
        Catch loExcp As Exception
            cmDisplayAndLogError(loExcp, Nothing)
        End Try
    End Sub

    Private Sub UsrLDDetails_Paint(sender As Object, e As PaintEventArgs)
    End Sub

End Class
