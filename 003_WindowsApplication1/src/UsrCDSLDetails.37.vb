' Backs a user control for CDSL nominee and guardian details. The grid focus handlers record the
' focused row of each grid, and pressing Enter in the guardian grid adds numbered rows. The four
' incapacity lookup editors fill their lists from the database when created and adjust one another
' when validated. cdslconnectionstring decrypts connection settings into shared fields, which
' checkconnection then uses to open or close `moform.gcConn`, so it must run first. `Option
' Compare Text` makes every string `=` in the file case-insensitive, and each grid handler does
' nothing while `gccdsl` is empty.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports clientlevel
Imports TORVEDOR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpellChecker

Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports System.Data.OracleClient
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client



Imports CCMService.Authentication

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Row handle of the nominee grid's focused row. It is updated on both row and column focus
    ''' changes, so it stays current whichever of the two fires.
    ''' </summary>
    Public mnFocusrownom As Integer
    ''' <summary>
    ''' Row handle of the guardian grid's focused row, kept the same way as mnFocusrownom.
    ''' </summary>
    Public mnFocusrownomguar As Integer
    ''' <summary>
    ''' checkconnection opens and closes the connection through this object's gcConn and
    ''' CCMInitconnection.
    ''' </summary>
    Dim moform As clientlevel.Cliole

    Private Sub grvwcdslnominee_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslnominee.FocusedColumnChanged
        Try
            ' While gccdsl is empty the stored handle keeps its previous value.
            If moduleclsname.gccdsl = "" Then
                Exit Sub
            End If
            mnFocusrownom = grvwcdslnominee.FocusedRowHandle
        Catch ex As Exception
            modMain.PublicErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslnominee_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwcdslnominee.FocusedRowChanged
        Try
            If moduleclsname.gccdsl = "" Then
                Exit Sub
            End If
            mnFocusrownom = grvwcdslnominee.FocusedRowHandle
        Catch ex As Exception
            modMain.PublicErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslnmguardian_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwcdslnmguardian.FocusedRowChanged
        Try
            If moduleclsname.gccdsl = "" Then
                Exit Sub
            End If
            mnFocusrownomguar = grvwcdslnmguardian.FocusedRowHandle
        Catch ex As Exception
            modMain.PublicErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslnmguardian_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslnmguardian.FocusedColumnChanged

        Try
            If moduleclsname.gccdsl = "" Then
                Exit Sub
            End If
            mnFocusrownomguar = grvwcdslnmguardian.FocusedRowHandle
        Catch ex As Exception
            modMain.PublicErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the clnomno column appends a guardian row whose clnomno is one past the row above
    ''' it.
    ''' </summary>
    Private Sub grvwcdslnmguardian_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcdslnmguardian.KeyDown
        If moduleclsname.gccdsl = "" Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then

            If grvwcdslnmguardian.FocusedColumn.FieldName = "clnomno" Then
                ' With 3 rows the handles run 0 to 2, so this exits only when the focused handle
                ' is 3.
                If grvwcdslnmguardian.RowCount = grvwcdslnmguardian.FocusedRowHandle Then
                    Exit Sub
                End If
                ' Stops adding once the grid has 8 or more rows: at 7 rows one more is added, and
                ' at 8 rows nothing is.
                If grvwcdslnmguardian.RowCount > 7 Then
                    Exit Sub
                End If
                Dim CheckChangesBool As Boolean
                grvwcdslnmguardian.AddNewRow()
                ' Commits the new row so that it is counted in RowCount before focus moves to the
                ' last index.
                CheckChangesBool = grvwcdslnmguardian.UpdateCurrentRow
                grvwcdslnmguardian.FocusedRowHandle = grvwcdslnmguardian.RowCount - 1
                ' Late-bound addition on the previous row's cell value: if that row holds 3, the
                ' new row gets 4.
                grvwcdslnmguardian.SetRowCellValue(grvwcdslnmguardian.FocusedRowHandle, "clnomno", grvwcdslnmguardian.GetRowCellValue(grvwcdslnmguardian.FocusedRowHandle - 1, "clnomno") + 1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shared by the four incapacity editors, and each editor fills only itself through sender.
    ''' When gnEncryptionFlag is 1, a random suffix is appended and the query is encrypted before it
    ''' runs.
    ''' </summary>
    Private Sub UsrCDSLDetails_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdsl2ndnomIncapInd.HandleCreated, lecdsl3rdnomIncapInd.HandleCreated, lecdsl1stNomIncapInd.HandleCreated, lecdslfhholderincapmark.HandleCreated
        Dim lcParamcap As String = ""
        Dim lcparam As String = ""
        lcParamcap = "'" & "ATDC.yes.capacity"
        lcParamcap += "')"
        ' Holding sender as Object makes the Properties calls late-bound, so the same code serves
        ' each editor type.
        Dim lbsource As Object = sender
        If (modMain.gnEncryptionFlag = 1) Then
            modMain.gcRndValue = Rnd()
            lcParamcap += "||'" & modMain.gcRndValue
            Logger.WriteLog(LogCategory.BackEndTrace, "cdslconnectionstring()::encrypted lcquery -" & lcParamcap)
            lcParamcap = CommonCryptoEngine.EncryptSql(lcParamcap, "ColEncrypt")
        End If
        ' The rows returned become the editor's list, with the "text" column used both as the
        ' stored value and as the shown value.
        lbsource.Properties.DataSource = modDatabase.ExecuteSql(lcParamcap, modMain.gcDbSource, modMain.gcDbUser, modMain.gcServers(0), lcparam, modMain.gnEncryptionFlag)
        lbsource.Properties.ValueMember = "text"
        lbsource.Properties.DisplayMember = "text"
        lbsource.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        ' With no drop-down and AutoComplete search, the user types and the value completes from
        ' the list.
        lbsource.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        lbsource.Properties.AutoHeight = False
        lbsource.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("text", 10, "text"))
        lbsource = Nothing

    End Sub


    ''' <summary>
    ''' Validating handler for the four incapacity editors. An empty value leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub Setincapacitedmarkedaccountnominee(ByVal lcsender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdsl1stNomIncapInd.Validating, lecdsl2ndnomIncapInd.Validating, lecdsl3rdnomIncapInd.Validating, lecdslfhholderincapmark.Validating
        Try
            If lcsender.EditValue = "" Then
                Exit Sub
            End If
            ' The first nominee indicator found set to Y, checked in the order 2nd, 3rd, 1st,
            ' wins. The other two indicators are set to "Nominee", and ctxtcdslnomno gets a
            ' message or "1".
            If lcsender.EditValue.ToString.ToUpper = "Y" Then
                If Convert.ToString(lecdsl2ndnomIncapInd.EditValue).ToUpper = "Y" Then
                    ctxtcdslnomno.Text = "Nominee 2 is marked as Incapacitated."
                    lecdsl3rdnomIncapInd.EditValue = "Nominee"
                    lecdsl1stNomIncapInd.EditValue = "Nominee"


                ElseIf Convert.ToString(lecdsl3rdnomIncapInd.EditValue).ToUpper = "Y" Then
                    ctxtcdslnomno.Text = "Nominee 3 is marked as Incapacitated."
                    lecdsl2ndnomIncapInd.EditValue = "Nominee"
                    lecdsl1stNomIncapInd.EditValue = "Nominee"

                ElseIf Convert.ToString(lecdsl1stNomIncapInd.EditValue).ToUpper = "Y" Then
                    ctxtcdslnomno.Text = "1"
                    lecdsl2ndnomIncapInd.EditValue = "Nominee"
                    lecdsl3rdnomIncapInd.EditValue = "Nominee"

                Else

                    ' Reached when no indicator is Y. Each grid row with nmincapind Y overwrites
                    ' ctxtcdslnomno, so the last match wins: if rows 0 and 2 match, row 2's
                    ' nmnomnm is kept.
                    Dim checkrow As Integer = grvwcdslnominee.RowCount - 1
                    For index As Integer = 0 To checkrow Step 1
                        If grvwcdslnominee.GetRowCellValue(index, "nmincapind").ToString = "Y" Then
                            lecdsl1stNomIncapInd.EditValue = "Nominee"
                            lecdsl2ndnomIncapInd.EditValue = "Nominee"
                            lecdsl3rdnomIncapInd.EditValue = "Nominee"
                            ctxtcdslnomno.Text = grvwcdslnominee.GetRowCellValue(index, "nmnomnm").ToString
                        End If
                    Next


                End If

                ' The holder's mark is set to Y on every Y validation, whichever branch ran.
                lecdslfhholderincapmark.EditValue = "Y"


                ' Shown after every Y validation, in every branch.
                Dim iMsgBox As DialogResult = XtraMessageBox.Show("Please see the incapacitated Nominee details in Account Status Screen.")
            End If

        Catch ex As Exception
            modMain.PublicErrorHandler(ex, Nothing)
        End Try
    End Sub




    ''' <summary>
    ''' Reads the first row of TCOMPMAST and decrypts each column with its own key into tcSqlsource,
    ''' tcSqluser and tcSqlUsercredential. It returns nothing useful; its result is those three
    ''' fields.
    ''' </summary>
    Public Function cdslconnectionstring()
        Try
            Dim lcParam As String = ""
            Dim dt As New DataTable
            Dim lcQuery As String = ""
            lcQuery = "select ORACLEDB,ORACLEUSERID,CREDENTIAL from right.TCOMPMAST"
            If (modMain.gnEncryptionFlag = "1") Then
                modMain.gcRndValue = Rnd()
                lcQuery += "||'" & modMain.gcRndValue
                Logger.WriteLog(LogCategory.BackEndTrace, "cdslconnectionstring()::encrypted lcquery -" & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "ColEncrypt")
                Logger.WriteLog(LogCategory.BackEndTrace, "cdslconnectionstring()::encrypted lcquery -" & lcQuery)
            End If
            dt = modDatabase.ExecuteSql(lcQuery, modMain.gcDbSource, modMain.gcDbUser, modMain.gcServers(0), lcParam, modMain.gnEncryptionFlag)
            ' Only a Nothing table is skipped. An empty table makes Rows(0) throw, and that is
            ' passed to PublicErrorHandler.
            If dt IsNot Nothing Then
                tcSqlsource = CryptingEngine.Decrypt(dt.Rows(0)("ORACLEDB"), "DECRYPTION_KEY_1")
                tcSqluser = CryptingEngine.Decrypt(dt.Rows(0)("ORACLEUSERID"), "DECRYPTION_KEY_2")
                tcSqlUsercredential = CryptingEngine.Decrypt(dt.Rows(0)("CREDENTIAL"), "DECRYPTION_KEY_3")
            End If
            dt = Nothing
        Catch ex As Exception
            modMain.PublicErrorHandler(ex, Nothing)

        End Try
    End Function
    ''' <summary>
    ''' Acts only when stroption is "close", matched case-insensitively. With lbconnopen True it
    ''' creates a connection if gcConn is Nothing or Closed; with False it closes gcConn if it is
    ''' Open. Any other stroption does nothing.
    ''' </summary>
    Public Function checkconnection(ByVal lbconnopen As Boolean, ByVal stroption As String)
        Try

            If stroption = "close" Then



                If lbconnopen = True Then
                    Dim dt As String
                    If moform.gcConn IsNot Nothing Then
                        If moform.gcConn.State = ConnectionState.Closed Then
                            ' Uses the settings decrypted by cdslconnectionstring, so that call
                            ' must come first.
                            dt = moform.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                        End If
                    Else

                        dt = moform.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                    End If
                End If

                If lbconnopen = False Then
                    If moform.gcConn IsNot Nothing Then
                        If moform.gcConn.State = ConnectionState.Open Then
                            moform.gcConn.Close()
                        End If
                    End If
                End If



            End If

        Catch ex As Exception
            ' Reports the stack trace text first and then the exception itself, both against this
            ' control.
            modMain.PublicErrorHandler(ex.StackTrace, Me)
            modMain.PublicErrorHandler(ex, Me)

        End Try
    End Function
End Class
