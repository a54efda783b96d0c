' Fills and checks nominee details on a DevExpress form. Two pairs of check boxes copy either the
' stored correspondence address or the stored permanent address into the second or third nominee's
' address boxes. Within each pair, checking one box unchecks the other, so only one source applies
' at a time. The relation lookups load their option lists from the database the first time each
' control's handle is created. A grid validator rejects a nominee name already used on another
' row, and Option Compare Text makes that name match ignore case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The four address lines and pincode that the "corre" check boxes copy into a nominee's
    ''' address boxes.
    ''' </summary>
    Dim strnsdlshaddressline1copy As String
    Dim strnsdlshaddressline2copy As String
    Dim strnsdlshaddressline3copy As String
    Dim strnsdlshaddressline4copy As String
    Dim strnsdlshaddresspincodecopy As String
    ''' <summary>
    ''' The four address lines and pincode that the "perm" check boxes copy into a nominee's address
    ''' boxes.
    ''' </summary>
    Dim strnsdlshaddressline1perm As String
    Dim strnsdlshaddressline2perm As String
    Dim strnsdlshaddressline3perm As String
    Dim strnsdlshaddressline4perm As String
    Dim strnsdlshaddresspincodeperm As String
    ''' <summary>
    ''' Builds the relation query text for the leldnomineerelation group of lookups.
    ''' </summary>
    Dim oclsmasterloop As TORVEDOR.clsMasterLookup

    Private Sub chknsdlshnmaddrascorre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknsdlshnmaddrascorre.CheckedChanged
        Try
            If chknsdlshnmaddrascorre.CheckState = CheckState.Checked Then
                ' Select Case True runs the first case whose expression is True, so this single
                ' case acts as a plain If. When the nominee name is blank, the handler returns
                ' before changing any address box.
                Select Case True
                    Case ctxtnsdl2ndnomname.Text.Trim = ""
                        Dim vbQuestion = XtraMessageBox.Show("10951imagefile", "955strupload")
                        Exit Sub
                End Select
                ' Unchecking the partner first matters. It fires the partner's handler, whose Else
                ' branch clears the boxes. The lines below then fill them again. If these steps
                ' were swapped, the partner would wipe the address just copied in.
                chknsdlshnmaddrasperm.CheckState = CheckState.Unchecked
                ctxtnsdl2ndnomaddress1.Text = strnsdlshaddressline1copy
                ctxtnsdl2ndnomaddress2.Text = strnsdlshaddressline2copy
                ctxtnsdl2ndnomaddress3.Text = strnsdlshaddressline3copy
                ctxtnsdl2ndnomaddress4.Text = strnsdlshaddressline4copy
                ctxtnsdl2ndnompincode.Text = strnsdlshaddresspincodecopy
            Else
                ' Unchecking, either by the user or by the partner box, empties all five boxes
                ' rather than restoring any earlier text.
                ctxtnsdl2ndnomaddress1.Text = ""
                ctxtnsdl2ndnomaddress2.Text = ""
                ctxtnsdl2ndnomaddress3.Text = ""
                ctxtnsdl2ndnomaddress4.Text = ""
                ctxtnsdl2ndnompincode.Text = ""
            End If
        Catch ex As Exception
            writeerrorlog(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdlshnmaddrasperm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknsdlshnmaddrasperm.CheckedChanged
        Try
            If chknsdlshnmaddrasperm.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtnsdl2ndnomname.Text.Trim = ""
                        Dim vbQuestion = XtraMessageBox.Show("10951imagefile", "955strupload")
                        Exit Sub
                End Select
                ' Unchecked before filling, for the same reason as in the correspondence handler,
                ' so the partner's clearing runs first.
                chknsdlshnmaddrascorre.CheckState = CheckState.Unchecked
                ctxtnsdl2ndnomaddress1.Text = strnsdlshaddressline1perm
                ctxtnsdl2ndnomaddress2.Text = strnsdlshaddressline2perm
                ctxtnsdl2ndnomaddress3.Text = strnsdlshaddressline3perm
                ctxtnsdl2ndnomaddress4.Text = strnsdlshaddressline4perm
                ctxtnsdl2ndnompincode.Text = strnsdlshaddresspincodeperm
            Else
                ctxtnsdl2ndnomaddress1.Text = ""
                ctxtnsdl2ndnomaddress2.Text = ""
                ctxtnsdl2ndnomaddress3.Text = ""
                ctxtnsdl2ndnomaddress4.Text = ""
                ctxtnsdl2ndnompincode.Text = ""
            End If
        Catch ex As Exception
            writeerrorlog(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdlthnmaddrasperm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknsdlthnmaddrasperm.CheckedChanged
        Try
            If chknsdlthnmaddrasperm.CheckState = CheckState.Checked Then
                ' Uses a plain If here, with the same effect as the Select Case True guards in the
                ' other handlers.
                If ctxtnsdl3rdnomname.Text.Trim = "" Then
                    XtraMessageBox.Show("10951imagefile", "955strupload")
                    Exit Sub
                End If
                chknsdlthnmaddrascorre.CheckState = CheckState.Unchecked
                ' The third nominee takes its address from the same stored fields as the second
                ' nominee.
                ctxtnsdl3rdnomaddress1.Text = strnsdlshaddressline1perm
                ctxtnsdl3rdnomaddress2.Text = strnsdlshaddressline2perm
                ctxtnsdl3rdnomaddress3.Text = strnsdlshaddressline3perm
                ctxtnsdl3rdnomaddress4.Text = strnsdlshaddressline4perm
                ctxtnsdl3rdnompincode.Text = strnsdlshaddresspincodeperm
            Else
                ctxtnsdl3rdnomaddress1.Text = ""
                ctxtnsdl3rdnomaddress2.Text = ""
                ctxtnsdl3rdnomaddress3.Text = ""
                ctxtnsdl3rdnomaddress4.Text = ""
                ctxtnsdl3rdnompincode.Text = ""
            End If
        Catch ex As Exception
            writeerrorlog(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdlthnmaddrascorre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknsdlthnmaddrascorre.CheckedChanged
        Try
            If chknsdlthnmaddrascorre.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtnsdl3rdnomname.Text.Trim = ""
                        Dim vbQuestion = XtraMessageBox.Show("10951imagefile", "955strupload")
                        Exit Sub
                End Select
                ' The partner is cleared first so that its Else branch cannot overwrite the copied
                ' address.
                chknsdlthnmaddrasperm.CheckState = CheckState.Unchecked
                ctxtnsdl3rdnomaddress1.Text = strnsdlshaddressline1copy
                ctxtnsdl3rdnomaddress2.Text = strnsdlshaddressline2copy
                ctxtnsdl3rdnomaddress3.Text = strnsdlshaddressline3copy
                ctxtnsdl3rdnomaddress4.Text = strnsdlshaddressline4copy
                ctxtnsdl3rdnompincode.Text = strnsdlshaddresspincodecopy
            Else
                ctxtnsdl3rdnomaddress1.Text = ""
                ctxtnsdl3rdnomaddress2.Text = ""
                ctxtnsdl3rdnomaddress3.Text = ""
                ctxtnsdl3rdnomaddress4.Text = ""
                ctxtnsdl3rdnompincode.Text = ""
            End If
        Catch ex As Exception
            writeerrorlog(ex, Nothing)
        End Try
    End Sub

    Private Sub leldnomineerelation_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leldnomineerelation.HandleCreated, leldthnomrelation.HandleCreated, leldshnomrelation.HandleCreated
        Dim strquery As String = ""
        Dim strwhere As String = ""
        Dim ouserdetaildatatable As DataTable
        Try
            With sender
                ' The DataSource check limits loading to the first handle creation. A recreated
                ' handle keeps the list it already has instead of querying again and adding a
                ' duplicate column. The member access is late-bound through sender.
                If .Properties.DataSource Is Nothing Then
                    strquery = oclsmasterloop.getCDSLNomineerelation(prsystemid, 2, phrmconstr)
                    ouserdetaildatatable = getdatatable(strquery, phrmconstr)
                    .Properties.DataSource = ouserdetaildatatable.DefaultView
                    ' Display and value members are both FCLOPTION, so the value stored is the
                    ' option text itself, not a code.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FCLOPTION", 10, "546strfieldname"))
                    .Properties.DisplayMember = "FCLOPTION"
                    .Properties.ValueMember = "FCLOPTION"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            writeerrorlog(ex, Nothing)
        End Try

    End Sub

    Private Sub lensdlfhrelation_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lensdlfhrelation.HandleCreated, lensdlshrelation.HandleCreated, lensdlthrelation.HandleCreated
        Dim strquery As String = ""
        Dim strwhere As String = ""
        Dim ouserdetaildatatable As DataTable
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' Returns only rows flagged FCLCDSLREL = 'Y', sorted by option text. FCLCODE
                    ' is selected but not bound.
                    strquery = "select FCLCODE, FCLOPTION from MSSCTLS where FCLCDSLREL = 'Y' order by FCLOPTION"
                    ' Only for this connection value is the query tagged with a nonce, logged and
                    ' encrypted before it runs. Otherwise the plain text goes to getdatatable.
                    If phrmconstr = "1" Then
                        Dim noncebytes(3) As Byte
                        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                            rng.GetBytes(noncebytes)
                        End Using
                        ' Takes the top 24 bits of a random 32-bit value and divides by 2^24,
                        ' giving a fraction in [0, 1). For example, 0x80000000 >> 8 = 8388608, and
                        ' 8388608 / 16777216 = 0.5. The result is kept in prsqlnonce.
                        prsqlnonce = CStr(CSng((BitConverter.ToUInt32(noncebytes, 0) >> 8) / 16777216.0))
                        ' The nonce follows "--", so SQL treats it as a comment. The query text
                        ' differs on each call, but the rows returned do not change.
                        strquery = strquery & "--" & prsqlnonce
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query: " & strquery)
                        ' Encrypted after the plain query and nonce are logged, so the log holds
                        ' both the readable and the encrypted form.
                        strquery = CCMService.Common.CommonCryptoEngine.EncryptSql(strquery, "<sql-encryption-key>")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted query: " & strquery)
                    End If
                    ouserdetaildatatable = getdatatable(strquery, phrmconstr)
                    .Properties.DataSource = ouserdetaildatatable.DefaultView
                    .Properties.DisplayMember = "FCLOPTION"
                    .Properties.ValueMember = "FCLOPTION"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            writeerrorlog(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when any row other than cindex already holds strsearch as FCLNOMNAME. Under
    ''' Option Compare Text the match ignores case. For example, with rows "Ravi", "Asha" and
    ''' "Mohan", editing row 2 to "RAVI" matches row 0 and returns True. Null cells are skipped.
    ''' </summary>
    Private Function IsDuplicate(ByVal strsearch As String, ByVal cindex As Integer) As Boolean
        Dim i As Integer
        Dim vcurrentvalue As Object
        For i = 0 To grvwcdslnominee.RowCount - 1
            ' Skips the row being edited, so re-saving a row's own name does not count as a
            ' duplicate.
            If i = cindex Then Continue For
            vcurrentvalue = grvwcdslnominee.GetRowCellValue(i, "FCLNOMNAME")
            If Not IsDBNull(vcurrentvalue) AndAlso vcurrentvalue.ToString = strsearch Then Return True
        Next
        Return False
    End Function

    Private Sub grvwcdslnominee_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles grvwcdslnominee.ValidatingEditor
        Dim view As GridView = CType(sender, GridView)
        ' Only edits to the nominee name column are checked. Other columns pass through untouched.
        If view.FocusedColumn.FieldName = "FCLNOMNAME" Then
            Dim strcurrentvalue As String = Convert.ToString(e.Value)
            If IsDuplicate(strcurrentvalue, view.FocusedRowHandle) Then
                ' Marks the edit invalid and supplies the error text, so the duplicate value is
                ' not accepted into the row.
                e.Valid = False
                e.ErrorText = "10971imagefile"
            End If
        End If
    End Sub

End Class
