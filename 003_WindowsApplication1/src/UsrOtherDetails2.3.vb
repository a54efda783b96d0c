' Validates or looks up values in the director grid each time focus leaves one of its columns, and
' adds a new numbered row when Enter is pressed in the PAN column. The focus handler branches on
' the column just left. Depending on that column it fills other cells from database lookups,
' switches editing on or off for dependent columns, or rejects the entry by showing a message and
' moving focus back to that column. Both handlers do nothing while mCucat is empty. The address,
' contact and name branches call ShowAddressContactdetails first whenever moaddressconDataTable is
' still Nothing, before they read lcpannumber or moaddresscondetails. Option Compare Text makes
' every = and <> on strings below case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrOtherDetails2
    Inherits DevExpress.XtraEditors.XtraUserControl


    Private Sub grvwkradirector_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwkradirector.FocusedColumnChanged
        Try
            If mCucat = "" Then Exit Sub
            Dim strsql As String = "", strerror As String = ""
            Dim ldtlocal As New DataTable
            Dim lcommonfunctions As New clsValidate, CustName As String = "", strmessage As String = ""
            Dim newrowhandle As Integer = grvwkradirector.FocusedRowHandle
            ' Negative handles belong to group rows or the new-item row, and PrevFocusedColumn is
            ' Nothing when no column had focus before, so neither case has a cell to check.
            If newrowhandle < 0 Or e.PrevFocusedColumn Is Nothing Then

                Exit Sub
            End If
            If e.PrevFocusedColumn.FieldName = Director_CustId Then
                ' Single quotes are doubled so the value stays one SQL literal, e.g. O'Neil
                ' becomes 'O''Neil'. Whatever GetRecord returns, even an empty string, overwrites
                ' Director_CustName.
                strsql = SearchSQL & "'" & grvwkradirector.GetRowCellValue(newrowhandle, Director_CustId).ToString().Replace("'", "''") & "'"
                CustName = lcommonfunctions.GetRecord(strsql, 0)
                grvwkradirector.SetRowCellValue(newrowhandle, Director_CustName, CustName)
            ElseIf e.PrevFocusedColumn.FieldName = DirCustPAN Then
                ' Leaving the PAN column always marks its status Invalid, whatever the PAN holds.
                grvwkradirector.SetRowCellValue(newrowhandle, DirCustPANStatus, "Invalid")
            ElseIf e.PrevFocusedColumn.FieldName = DirCustAddress Then
                If moaddressconDataTable Is Nothing Then
                    ShowAddressContactdetails()
                End If
                ' The length test guards the Substring(3, 1) call below, which would throw on a
                ' PAN shorter than four characters. For example, "ABCPE1234F" has "P" at index 3,
                ' so an address type other than PERSONAL is rejected.
                If lcpannumber.Length = 10 And grvwkradirector.GetRowCellValue(newrowhandle, DirCustAddress).ToString().Trim() <> "" Then
                    If lcpannumber.Substring(3, 1) = "P" And UCase(grvwkradirector.GetRowCellValue(newrowhandle, DirCustAddress).ToString()) <> "PERSONAL" Then

                        'User(s) has not given individual address in Customer master ,same has to fill manually.
                        'Personal address to be filled manually.
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Personal address of the Director is not available in CCM. Please fill the same in Addresses Tab.", "Information")
                        ' Focus goes back to the address column and the lookups below are skipped,
                        ' leaving the row's other cells unchanged.
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub

                    End If
                End If
                ' Only a closing quote is appended here, so AddrDetailssql must already end with
                ' the opening quote.
                strsql = AddrDetailssql & grvwkradirector.GetRowCellValue(newrowhandle, DirCustAddress).ToString().Replace("'", "''") & "'"
                strmessage = lcommonfunctions.GetRecord(strsql, 0)
                ' An empty lookup result keeps the existing DirCustDealingSince value instead of
                ' clearing it.
                If strmessage <> "" Then grvwkradirector.SetRowCellValue(newrowhandle, DirCustDealingSince, strmessage)
                ' The contact address column can be edited only when the address type equals
                ' DLD_Current, compared after trimming.
                If UCase(grvwkradirector.GetRowCellValue(newrowhandle, DirCustAddress).ToString.Trim()) = DLD_Current Then
                    grvwkradirector.Columns(DirCustContactAddress).OptionsColumn.AllowEdit = True
                Else
                    grvwkradirector.Columns(DirCustContactAddress).OptionsColumn.AllowEdit = False
                End If
                strsql = ""
                ' The query is filtered by the trimmed, upper-cased contact number and address
                ' type, and then by the current firm number on the next line.
                strsql = AddrandcontDetailsSQL & "'" & UCase(grvwkradirector.GetRowCellValue(newrowhandle, DirCustContactNo).ToString.Trim()).Replace("'", "''") & "' and CCCUST='" & UCase(grvwkradirector.GetRowCellValue(newrowhandle, DirCustAddress).ToString.Trim()).Replace("'", "''") & "'"
                strsql = strsql & " and rtrim(AGSYSCD)='" & frmClmastModification.CurrentFirmNumber & "'"
                ldtlocal = csascc.GetDataTable(strsql, glconstring, gllimsConnection, gldbprovider(0), strerror, Nothing)
                ' A Nothing or empty result leaves every cell of the row as it was.
                If ldtlocal IsNot Nothing Then
                    If ldtlocal.Rows.Count > 0 Then
                        ' A PERSONAL address takes its name from AddrCurplot, and any other type
                        ' takes it from AddrPerPlot. Either one is written only if it is not
                        ' blank.
                        If UCase(grvwkradirector.GetRowCellValue(newrowhandle, DirCustAddress).ToString.Trim()) = "PERSONAL" Then

                            If ldtlocal.Rows(0).Item(AddrCurplot).ToString.Trim() <> "" Then
                                grvwkradirector.SetRowCellValue(newrowhandle, DirCustName, ldtlocal.Rows(0).Item(AddrCurplot).ToString.Trim())
                            End If
                        Else
                            If ldtlocal.Rows(0).Item(AddrPerPlot).ToString.Trim() <> "" Then
                                grvwkradirector.SetRowCellValue(newrowhandle, DirCustName, ldtlocal.Rows(0).Item(AddrPerPlot).ToString.Trim())
                            End If

                        End If
                        ' Only the first returned row is used. From here on its values overwrite
                        ' the cells even when they are blank, and Director_CustId and
                        ' Director_CustName are set to the fixed texts "Yes" and "CCM".
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustAddress1, ldtlocal.Rows(0).Item(AddrLine1).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, Director_CustId, "Yes")
                        grvwkradirector.SetRowCellValue(newrowhandle, Director_CustName, "CCM")
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustAddress2, ldtlocal.Rows(0).Item(AddrLine2).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustAddress3, ldtlocal.Rows(0).Item(AddrLine3).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustAddress4, ldtlocal.Rows(0).Item(AddrLine4).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirPINCode, ldtlocal.Rows(0).Item(AddrPinCode).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustphoneno, ldtlocal.Rows(0).Item(AddrPhoneNo).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustFaxNo, ldtlocal.Rows(0).Item(AddrFaxPhone).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustEmailid, ldtlocal.Rows(0).Item(AddrEmailId).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustNoofemp, ldtlocal.Rows(0).Item(AddrMobileNo).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustPassportNo, ldtlocal.Rows(0).Item(DirCustPassportNo).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustPassportPlace, ldtlocal.Rows(0).Item(DirCustPassportPlace).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustVoterIdNo, ldtlocal.Rows(0).Item(DirCustVoterIdNo).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirCustDrivingLicence, ldtlocal.Rows(0).Item(DirCustDrivingLicence).ToString.Trim())
                        grvwkradirector.SetRowCellValue(newrowhandle, DirectorCustContact, ldtlocal.Rows(0).Item(PersnExecSince).ToString.Trim())
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = DirectorCustContact Then
                ' Same lookup pattern as the address branch, but the contact value is enclosed in
                ' quotes on both sides.
                strsql = DirectorCustDeatilssql & "'" & grvwkradirector.GetRowCellValue(newrowhandle, DirectorCustContact).ToString().Replace("'", "''") & "'"
                strmessage = lcommonfunctions.GetRecord(strsql, 0)
                If strmessage <> "" Then grvwkradirector.SetRowCellValue(newrowhandle, PersnExecSince, strmessage)
                ' DirCustIncomeonrales can be edited only when the contact type equals
                ' DLD_ContactCurrent.
                If UCase(grvwkradirector.GetRowCellValue(newrowhandle, DirectorCustContact).ToString.Trim()) = DLD_ContactCurrent Then
                    grvwkradirector.Columns(DirCustIncomeonrales).OptionsColumn.AllowEdit = True

                Else
                    grvwkradirector.Columns(DirCustIncomeonrales).OptionsColumn.AllowEdit = False

                End If

            ElseIf e.PrevFocusedColumn.FieldName = DirCustContactNo Then
                ' Only the trimmed length is checked, and it must be exactly 10, so a blank value
                ' is rejected too. For example, "98765" has length 5 and focus returns to the
                ' column.
                If Len(grvwkradirector.GetRowCellValue(newrowhandle, DirCustContactNo).ToString.Trim()) < 10 Or Len(grvwkradirector.GetRowCellValue(newrowhandle, DirCustContactNo).ToString.Trim()) > 10 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Contact No needs to be 10 digits.", "Information")
                    grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                    Exit Sub
                End If

                If moaddressconDataTable Is Nothing Then
                    ShowAddressContactdetails()
                End If


                ' Only when element 16 of moaddresscondetails is "Y" (or "y", under text
                ' comparison) is a contact number equal to the PAN rejected.
                If moaddresscondetails(16) = "Y" Then
                    If grvwkradirector.GetRowCellValue(newrowhandle, DirCustContactNo).ToString.Trim() = lcpannumber.ToString.Trim Then

                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Contact No of the Director is matching with PAN No.It need to be corrected by executive.", "Information")
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If

                End If
            ElseIf e.PrevFocusedColumn.FieldName = DirCustEmailid Then
                Dim ldcommonfunctions As New LDcommonFunctions
                ' A blank e-mail is accepted. A non-blank one must pass LD_EmailCheck, or focus
                ' returns to the column.
                If grvwkradirector.GetRowCellValue(newrowhandle, DirCustEmailid).ToString().Trim() <> "" Then
                    If ldcommonfunctions.LD_EmailCheck(grvwkradirector.GetRowCellValue(newrowhandle, DirCustEmailid).ToString().Trim(), True) = False Then
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = DirCustNoofemp Then
                ' A blank mobile number is accepted. A non-blank one must be exactly 10 characters
                ' long and must then pass LD_MobileCheck.
                If grvwkradirector.GetRowCellValue(newrowhandle, DirCustNoofemp).ToString.Trim() <> "" Then
                    If Len(grvwkradirector.GetRowCellValue(newrowhandle, DirCustNoofemp).ToString.Trim()) < 10 Or Len(grvwkradirector.GetRowCellValue(newrowhandle, DirCustNoofemp).ToString.Trim()) > 10 Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter 10 Digit Mob No", "Information")
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub

                    End If
                    Dim ccmcommonfunctions As New LDcommonFunctions
                    If ccmcommonfunctions.LD_MobileCheck(grvwkradirector.GetRowCellValue(newrowhandle, DirCustNoofemp).ToString.Trim()) = False Then
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = DirCustName Then
                If moaddressconDataTable Is Nothing Then
                    ShowAddressContactdetails()
                End If
                ' A blank director name is rejected only for a 10-character PAN with "P" at index
                ' 3. AndAlso keeps Substring from running on a shorter PAN.
                If lcpannumber.Length = 10 AndAlso lcpannumber.Substring(3, 1) = "P" And grvwkradirector.GetRowCellValue(newrowhandle, DirCustName).ToString().Trim() = "" Then

                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Director Name cannot be left blank.", "Information")
                    grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' Any exception is logged through ldwritelog and swallowed, for example ToString on a
            ' cell with no value. The handler then ends without moving focus back.
            ldwritelog(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwkradirector_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwkradirector.KeyDown

        If mCucat = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If grvwkradirector.FocusedColumn.FieldName = DirCustPAN Then


                ' Data-row handles run from 0 to RowCount - 1, so this block is skipped only when
                ' the focused handle equals RowCount.
                If grvwkradirector.RowCount <> grvwkradirector.FocusedRowHandle Then
                    grvwkradirector.AddNewRow()
                    ' UpdateCurrentRow commits the new row before focus moves to the last row,
                    ' which is then treated as the new one.
                    grvwkradirector.UpdateCurrentRow()
                    grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1
                    ' The serial number is the previous row's DirSrno plus one, e.g. 3 becomes 4.
                    grvwkradirector.SetRowCellValue(grvwkradirector.FocusedRowHandle, DirSrno, grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle - 1, DirSrno) + 1)
                End If
            End If
        End If

    End Sub
End Class
