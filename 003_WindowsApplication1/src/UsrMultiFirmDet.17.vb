' Two grid event handlers that edit shared state on loFrmClientMaster and exit early when its
' mstabname is empty. Before an editor opens in the sub-broker 3/4 grid, the first handler blocks
' the level-3 or level-4 code columns while that row's matching mncsobranchcode cell is blank. It
' also stores the cell's current numeric value in a matching mnOld field. When a multi-firm cell
' changes, the second handler reads the focused row's MNMFSELECTION flag. A flag of 1 copies the
' broker code to lcjobbercode and refreshes grids, bank lookups and panels, partly through
' loUsrLDDetails; any other flag clears the same firm's flag in loUsrLDDetails.grVwfirmdetails.
' Option Compare Text makes every string comparison in this file case-insensitive, including the
' field names and broker types.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Read-only, so it can be set only where it is declared or in a constructor. Here it is only
    ''' passed as the second argument of SetRepoGridLookupEdit.
    ''' </summary>
    Private ReadOnly lclookupstring As String

    Private Sub grVwMFSubbrk3and4_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grVwMFSubbrk3and4.ShowingEditor
        Try


            ' When mstabname is empty, e.Cancel is left as it came in and the editor opens as
            ' usual.
            If loFrmClientMaster.mstabname = "" Then
                Exit Sub
            End If
            ' Code columns ending in 3 depend on mncsobranchcode3, and those ending in 4 depend on
            ' mncsobranchcode4. An editor for any other column is not cancelled here.
            If grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDADVISORYCODE3" Or grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDEMPCODE3" Or grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDBRANCHCODE3" Or grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDFAMILYCODE3" Then
                If grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "mncsobranchcode3").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            ElseIf grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDADVISORYCODE4" Or grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDEMPCODE4" Or grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDBRANCHCODE4" Or grVwMFSubbrk3and4.FocusedColumn.FieldName = "CTXTLDFAMILYCODE4" Then
                If grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "mncsobranchcode4").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            End If

            ' This runs even when the editor was cancelled above. Val keeps only leading digits,
            ' so "12AB" stores 12, and empty or non-numeric text stores 0. Advisory codes go to
            ' mnOldjob, employee codes to mnOlddel, branch codes to mnOldfut and family codes to
            ' mnOldopt.
            Select Case grVwMFSubbrk3and4.FocusedColumn.FieldName
                Case "CTXTLDADVISORYCODE3" : loFrmClientMaster.mnOldjob3 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDADVISORYCODE3").ToString)
                Case "CTXTLDADVISORYCODE4" : loFrmClientMaster.mnOldjob4 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDADVISORYCODE4").ToString)
                Case "CTXTLDEMPCODE3" : loFrmClientMaster.mnOlddel3 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDEMPCODE3").ToString)
                Case "CTXTLDEMPCODE4" : loFrmClientMaster.mnOlddel4 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDEMPCODE4").ToString)
                Case "CTXTLDBRANCHCODE3" : loFrmClientMaster.mnOldfut3 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDBRANCHCODE3").ToString)
                Case "CTXTLDBRANCHCODE4" : loFrmClientMaster.mnOldfut4 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDBRANCHCODE4").ToString)
                Case "CTXTLDFAMILYCODE3" : loFrmClientMaster.mnOldopt3 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDFAMILYCODE3").ToString)
                Case "CTXTLDFAMILYCODE4" : loFrmClientMaster.mnOldopt4 = Val(grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "CTXTLDFAMILYCODE4").ToString)
            End Select
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwMultifirmDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMultifirmDetails.CellValueChanged
        Try

            If loFrmClientMaster.mstabname = "" Then Exit Sub
            ' The check reads the focused row rather than e.Column, so a change to any column acts
            ' on the current selection flag. The string is compared with the number 1, so "1"
            ' matches. Text that cannot convert throws, and the Catch handles it.
            If grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, "MNMFSELECTION").ToString = 1 Then
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                loFrmClientMaster.lcjobbercode = grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, "CTXTMFBROKERCODE").ToString

                ChangeMFGridDetails(sender, e)
                SaveMFDetails(leMFbankactype, e)
                SetMFBankDefaultMode(leMFBankdefaultmode, e)
                CheckDefaultalse(leMFBankdefaultmode, e)
                loFrmClientMaster.SetRepoGridLookupEdit("select BNK_CODE,BNK_DESC from bnk_mst order by 2", lclookupstring)
                If loFrmClientMaster.Checkpaninld(loFrmClientMaster.lcjobbercode) Then
                    Cursor = System.Windows.Forms.Cursors.WaitCursor
                    If loFrmClientMaster.mstabname <> "" Then
                        loFrmClientMaster.mnInBackground = True
                        ' A second pass refreshes this control's MF grid and then loUsrLDDetails'
                        ' grid and bank lookup, both with the same sender and e.
                        ChangeMFGridDetails(sender, e)
                        loFrmClientMaster.loUsrLDDetails.ChangeMFGridDetails(sender, e)
                        loFrmClientMaster.loUsrLDDetails.savemfbanklookup(sender, e)
                        CheckDefaultalse(leMFBankdefaultmode, e)
                        SetMultiFirmDetails(loFrmClientMaster.lcjobbercode)
                        ' Because of Option Compare Text, any casing of these broker types
                        ' matches.
                        If lcDefaultbrokertype = "SubBroker" Or lcDefaultbrokertype = "Relationship Manager" Then
                            loFrmClientMaster.loUsrLDDetails.FileNoinldsubbrk3and4(loFrmClientMaster.lcjobbercode, loFrmClientMaster.loUsrLDDetails.ctxtldbranchcode.Text.Trim, loFrmClientMaster.loUsrLDDetails.ctxtldfamilycode.Text.Trim)
                        End If
                        If lcDefaultbrokertype = "Branch" Then
                            loFrmClientMaster.loUsrLDDetails.savecommonbranchsebi(loFrmClientMaster.lcjobbercode, loFrmClientMaster.loUsrLDDetails.ctxtldbranchcode.Text.Trim)
                        End If
                        ' Without a common address, the bank panel stays enabled unless the first
                        ' bank row already holds both a broker code and an account number. The DP
                        ' panel is always enabled. With a common address, both panels are disabled
                        ' and both grids become read-only.
                        If loFrmClientMaster.mnCommonAddress <> "Y" Then
                            If Not grConMFBankDetails.DataSource Is Nothing Then
                                If grVwMFBankDetails.RowCount > 0 Then
                                    If grVwMFBankDetails.GetRowCellValue(0, "CTXTMFBROKERCODE").ToString.Trim <> "" And grVwMFBankDetails.GetRowCellValue(0, "mnldaccountno").ToString.Trim <> "" Then
                                        pnlMFBankDet.Enabled = False
                                    Else
                                        pnlMFBankDet.Enabled = True
                                    End If
                                Else
                                    pnlMFBankDet.Enabled = True
                                End If
                            Else
                                pnlMFBankDet.Enabled = True
                            End If
                            pnlMFDPDet.Enabled = True
                        Else
                            pnlMFBankDet.Enabled = False
                            pnlMFDPDet.Enabled = False
                            grVwMFBankDetails.OptionsBehavior.Editable = False
                            grVwMFDpDetails.OptionsBehavior.Editable = False
                        End If

                    Else
                        If CommonDefaultbrokertype = "CommonClient" Then
                            ' CInt throws when mnpcommonclientnumber does not convert to an
                            ' integer, and the Catch handles it.
                            loFrmClientMaster.asaftstLDinld(CInt(loFrmClientMaster.mnpcommonclientnumber))
                        End If

                    End If
                    Cursor = System.Windows.Forms.Cursors.Arrow

                    ' The email field is checked first, then the mobile number. Each check passes
                    ' that control's AccessibleDescription together with its text and the selected
                    ' broker code.
                    loFrmClientMaster.checkemailidinld(loFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription, loFrmClientMaster.loUsrGenInfo.ctxtGenCorrespondanceEmail.Text, loFrmClientMaster.lcjobbercode)
                    loFrmClientMaster.checkemailidinld(loFrmClientMaster.loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription, loFrmClientMaster.loUsrGenInfo.ctxtGenmobileno.Text, loFrmClientMaster.lcjobbercode)
                End If
                Cursor = System.Windows.Forms.Cursors.Arrow
            Else
                ' On deselection, the code searches column 2 of the firm-details grid for this
                ' broker code. LocateByValue returns a negative handle when the code is absent, so
                ' the flag is cleared only on a real match.
                lnrowfind = loFrmClientMaster.loUsrLDDetails.grVwfirmdetails.LocateByValue(0, loFrmClientMaster.loUsrLDDetails.grVwfirmdetails.Columns(2), grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, "CTXTMFBROKERCODE").ToString)
                If lnrowfind >= 0 Then
                    loFrmClientMaster.loUsrLDDetails.grVwfirmdetails.SetRowCellValue(lnrowfind, loFrmClientMaster.loUsrLDDetails.grVwfirmdetails.Columns("MNMFSELECTION"), 0)
                End If
                ' Beneficiary details are rebuilt unless entry 16 of lactivetabforld is "Y".
                If lactivetabforld(16) <> "Y" Then
                    loFrmClientMaster.populateUsrBeneficiaryDtl()
                End If

            End If
        Catch ex As Exception
            ' Any failure skips the remaining steps; the cursor is reset here.
            Cursor = System.Windows.Forms.Cursors.Arrow
            CatchException(ex, Nothing)
        End Try
    End Sub


End Class
