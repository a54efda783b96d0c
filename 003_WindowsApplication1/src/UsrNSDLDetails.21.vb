' Fills the three nominee relationship lookups from the NSDL_RELATIONSHIP table and tracks the
' focused row of the holder, nominee and nominee-guardian grids while an insert or update is under
' way. It also appends numbered rows when Enter is pressed in a grid's key column, keeps the three
' nominee indicator lookups down to one "Y", and loads NSDL connection settings into shared
' variables. ViewState.Insupd gates the grid handlers: when it is empty, they do nothing. Option
' Compare Text makes the "=" string comparisons in this file case-insensitive.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports DevExpress.Utils.Drawing
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit.Model
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Row handle of the focused holder row. Only the two holder focus handlers write it, and only
    ''' while ViewState.Insupd is non-empty, so it keeps its last value outside edit mode.
    ''' </summary>
    Public mnFocusrownsdlholder As Integer
    ''' <summary>
    ''' Same rule as above, for the nominee grid.
    ''' </summary>
    Public mnNSDLFocusrownom As Integer
    ''' <summary>
    ''' Same rule again, for the nominee-guardian grid.
    ''' </summary>
    Public mnNSDLFocusrownomguar As Integer

    ''' <summary>
    ''' One handler serves the 1st, 2nd and 3rd nominee relationship lookups. Each one shows
    ''' RELATION_DESC in sorted order and stores RELATION_CODE as its value.
    ''' </summary>
    Private Sub leNSDLNomRelationship_HandleCreated(sender As Object, e As EventArgs) Handles leNSDL1stNomRelationship.HandleCreated, leNSDL2ndNomRelationship.HandleCreated, leNSDL3rdNomRelationship.HandleCreated
        Dim lccrestype As String = ""
        Dim tempvalu As String = ""
        Try

            lccrestype = "SELECT RELATION_CODE, RELATION_DESC FROM NSDL_RELATIONSHIP ORDER BY RELATION_DESC"
            ' When ISENCRYPQUERY is 1, a Rnd value goes on a new line so the plain text differs on
            ' each call. The query is logged, then encrypted, and the same flag goes to
            ' executereadertabl.
            If ISENCRYPQUERY = 1 Then
                encryquery = Rnd()
                lccrestype += vbCrLf + encryquery
                Logger.WriteLog(LogCategory.Debug, "Nsdl" & lccrestype)
                lccrestype = CommonCryptoEngine.EncryptSql(lccrestype, "<SQL_ENCRYPTION_KEY>")
            End If
            ' Sender is Object, so these members are resolved late. The handler runs on every
            ' HandleCreated, and each run rebuilds the single RELATION_DESC column.
            With sender
                .Properties.DataSource = executereadertabl(lccrestype, CcUserName, CCpwd, MDICpath(0), tempvalu, ISENCRYPQUERY).DefaultView
                .Properties.Columns.Clear()
                .Properties.Columns.Add(New LookUpColumnInfo("RELATION_DESC", 10, "Relationship"))
                .Properties.DisplayMember = "RELATION_DESC"
                .Properties.ValueMember = "RELATION_CODE"
                ' With the text editor hidden, a value comes only from the list. AutoComplete
                ' still lets typing jump to a matching description.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ' If the query or the binding fails, MP handles the exception and the lookup keeps
            ' whatever data source it had before.
            MP(ex, Nothing)
        End Try
    End Sub
    Private Sub lecheckresident_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub grvwnsdlholderdt_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwnsdlholderdt.KeyDown
        ' Row appending happens only in insert/update mode.
        If ViewState.Insupd = "" Then Return

        If e.KeyCode = Keys.Enter AndAlso grvwnsdlholderdt.FocusedColumn.FieldName = "TOTAL_PERCENTAGE" AndAlso
            grvwnsdlholderdt.RowCount() <> grvwnsdlholderdt.FocusedRowHandle Then
            ' The cap is checked before adding. At RowCount 6 a seventh row is still added, and at
            ' 7 the handler stops.
            If grvwnsdlholderdt.RowCount > 6 Then Return
            grvwnsdlholderdt.AddNewRow()
            grvwnsdlholderdt.UpdateCurrentRow()
            grvwnsdlholderdt.FocusedRowHandle = grvwnsdlholderdt.RowCount - 1
            ' The new last row takes the previous row's TOTAL_PERCENTAGE plus one, so a prior
            ' value of 3 gives 4.
            grvwnsdlholderdt.SetRowCellValue(grvwnsdlholderdt.FocusedRowHandle, "TOTAL_PERCENTAGE", grvwnsdlholderdt.GetRowCellValue(grvwnsdlholderdt.FocusedRowHandle - 1, "TOTAL_PERCENTAGE") + 1)
        End If
    End Sub

    Private Sub grvwnsdlholderdt_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwnsdlholderdt.FocusedColumnChanged
        Try
            If ViewState.Insupd = "" Then Return
            ' The column-change handler and the row-change handler both store the row handle. The
            ' field therefore follows whichever focus change came last.
            mnFocusrownsdlholder = grvwnsdlholderdt.FocusedRowHandle

        Catch ex As Exception
            MP(ex, Nothing)
        End Try

    End Sub

    Private Sub grvwnsdlholderdt_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwnsdlholderdt.FocusedRowChanged
        Try
            If ViewState.Insupd = "" Then Return
            mnFocusrownsdlholder = grvwnsdlholderdt.FocusedRowHandle

        Catch ex As Exception
            MP(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Enter in NOM_NUMBER adds a nominee row and a guardian row together, so guardian rows stay
    ''' index-aligned with nominee rows.
    ''' </summary>
    Private Sub grvwnsdlclnomineedt_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwnsdlclnomineedt.KeyDown
        If ViewState.Insupd = "" Then Return

        If e.KeyCode = Keys.Enter AndAlso grvwnsdlclnomineedt.FocusedColumn.FieldName = "NOM_NUMBER" AndAlso
            grvwnsdlclnomineedt.RowCount() <> grvwnsdlclnomineedt.FocusedRowHandle Then
            If grvwnsdlclnomineedt.RowCount > 6 Then Return
            grvwnsdlclnomineedt.AddNewRow()
            grvwnsdlclnomineedt.UpdateCurrentRow()
            grvwnsdlclnomineedt.FocusedRowHandle = grvwnsdlclnomineedt.RowCount - 1
            grvwnsdlclnomineedt.SetRowCellValue(grvwnsdlclnomineedt.FocusedRowHandle, "NOM_NUMBER", grvwnsdlclnomineedt.GetRowCellValue(grvwnsdlclnomineedt.FocusedRowHandle - 1, "NOM_NUMBER") + 1)
            ' This guardian row is addressed by the nominee's new handle, which assumes both grids
            ' held the same number of rows before the add.
            grvwnsdlnmguardian.AddNewRow()
            grvwnsdlnmguardian.UpdateCurrentRow()
            Dim lnfocusedrowhandle As Integer = grvwnsdlclnomineedt.FocusedRowHandle
            ' SR_NO is the guardian row above plus one. With two nominees, the new handle is 2,
            ' and guardian row 2 gets row 1's SR_NO plus 1.
            grvwnsdlnmguardian.SetRowCellValue(lnfocusedrowhandle, "SR_NO", grvwnsdlnmguardian.GetRowCellValue(lnfocusedrowhandle - 1, "SR_NO") + 1)
        End If
    End Sub

    Private Sub grvwnsdlclnomineedt_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwnsdlclnomineedt.FocusedRowChanged
        Try
            If ViewState.Insupd = "" Then Return
            ' Updated on every row change in edit mode; the column handler below stores the same
            ' value.
            mnNSDLFocusrownom = grvwnsdlclnomineedt.FocusedRowHandle

        Catch ex As Exception
            MP(ex, Nothing)
        End Try

    End Sub
    Private Sub grvwnsdlclnomineedt_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwnsdlclnomineedt.FocusedColumnChanged
        Try
            If ViewState.Insupd = "" Then Return
            mnNSDLFocusrownom = grvwnsdlclnomineedt.FocusedRowHandle

        Catch ex As Exception
            MP(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwnsdlnmguardian_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvwnsdlnmguardian.FocusedRowChanged
        Try
            If ViewState.Insupd = "" Then Return
            ' Guardian focus is tracked the same way as the other two grids.
            mnNSDLFocusrownomguar = grvwnsdlnmguardian.FocusedRowHandle

        Catch ex As Exception
            MP(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwnsdlnmguardian_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwnsdlnmguardian.FocusedColumnChanged
        Try
            If ViewState.Insupd = "" Then Return
            mnNSDLFocusrownomguar = grvwnsdlnmguardian.FocusedRowHandle

        Catch ex As Exception
            MP(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwnsdlnmguardian_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwnsdlnmguardian.KeyDown
        If ViewState.Insupd = "" Then Return

    End Sub
    ''' <summary>
    ''' One handler covers all three nominee indicator lookups.
    ''' </summary>
    Private Sub le1stnomincapind_Validating(sender As Object, e As CancelEventArgs) Handles le1stnomincapind.Validating, le2ndnomincapind.Validating, le3rdnomincapind.Validating
        Try
            ' An empty value on the lookup being validated ends the check early.
            If sender.EditValue = "" Then Return
            ' Only a "Y" on the lookup being validated starts the reconciliation; any other value
            ' returns.
            If sender.EditValue.ToString().ToUpper() = "Y" Then
                ' The lookups are checked in a fixed order, 2nd, then 3rd, then 1st, whichever one
                ' raised the event. The first "Y" found wins: its number goes into ctxtnsdlnomno
                ' and the other two are set to "N". For example, with 1st and 3rd both "Y", the
                ' 3rd wins and the 1st becomes "N".
                If le2ndnomincapind.EditValue.ToString().ToUpper() = "Y" Then
                    ctxtnsdlnomno.Text = "2"
                    le3rdnomincapind.EditValue = "N"
                    le1stnomincapind.EditValue = "N"
                ElseIf le3rdnomincapind.EditValue.ToString().ToUpper() = "Y" Then
                    ctxtnsdlnomno.Text = "3"
                    le2ndnomincapind.EditValue = "N"
                    le1stnomincapind.EditValue = "N"
                ElseIf le1stnomincapind.EditValue.ToString().ToUpper() = "Y" Then
                    ctxtnsdlnomno.Text = "1"
                    le2ndnomincapind.EditValue = "N"
                    le3rdnomincapind.EditValue = "N"


                Else
                    For i As Integer = 0 To grvwnsdlclnomineedt.RowCount - 1
                        If grvwnsdlclnomineedt.GetRowCellValue(i, "NOM_GUAR").ToString() = "Y" Then
                            le1stnomincapind.EditValue = "N"
                            le2ndnomincapind.EditValue = "N"
                            le3rdnomincapind.EditValue = "N"
                            ctxtnsdlnomno.Text = grvwnsdlclnomineedt.GetRowCellValue(i, "NOM_NUMBER").ToString()

                        End If


                    Next

                End If

            Else
                Return
            End If
        Catch ex As Exception
            MP(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Reads NSDL_SETUP and decrypts HOST_NAME, USERNAMEEMP and PASSWORD into tcSqlsource,
    ''' tcSqluser and tcSqlUsercredential. The function has no Return, so callers get the results
    ''' only through those variables.
    ''' </summary>
    Public Function nsdlconnectionstring()
        Try
            Dim tcsqlstr As String = ""
            Dim nsdlconnstringdt As New DataTable

            Dim resultstring As String = ""
            resultstring = "SELECT HOST_NAME, USERNAMEEMP, PASSWORD FROM NSDL_SETUP"
            If ISENCRYPQUERY = "1" Then
                encryquery = Rnd()
                resultstring += vbCrLf + encryquery
                Logger.WriteLog(LogCategory.Debug, "Nsdl" & resultstring)
                resultstring = CommonCryptoEngine.EncryptSql(resultstring, "<SQL_ENCRYPTION_KEY>")
                ' Both the plain query and its encrypted form are logged.
                Logger.WriteLog(LogCategory.Debug, "Nsdl1" & resultstring)
            End If
            nsdlconnstringdt = executereadertabl(resultstring, CcUserName, CCpwd, MDICpath(0), tcsqlstr, ISENCRYPQUERY)
            ' Only the first row is read. An empty table makes Rows(0) throw, and MP then handles
            ' it, leaving the three variables as they were.
            If nsdlconnstringdt IsNot Nothing Then
                tcSqlsource = CryptingEngine.Decrypt(CType(nsdlconnstringdt.Rows(0).Item("HOST_NAME"), String), "<HOST_DECRYPTION_KEY>")
                tcSqluser = CryptingEngine.Decrypt(CType(nsdlconnstringdt.Rows(0).Item("USERNAMEEMP"), String), "<USER_DECRYPTION_KEY>")
                tcSqlUsercredential = CryptingEngine.Decrypt(CType(nsdlconnstringdt.Rows(0).Item("PASSWORD"), String), "<PASSWORD_DECRYPTION_KEY>")

            End If
            nsdlconnstringdt = Nothing

        Catch ex As Exception
            MP(ex, Nothing)
        End Try
    End Function
End Class
