' Provides part of the client level master form: checks required editors before a save, checks
' grid rows for matching entries, resets the form, and handles the Escape key. Option Compare Text
' makes every string comparison below case-insensitive, including the "Save" source, control names
' and rule error texts. Pressing Escape and answering Yes calls crclientdstilsettings. That method
' clears and locks the form, resets the change flags and menu, and then reloads the current client
' through crclientdtisls. CheckGridRowsValiations gets its outer row count from
' CheckongridRowscount.
Option Compare Text

Imports DevExpress.Utils.Frames
Imports System.Data.OleDb
Imports DevExpress.DocumentView

Imports System.Drawing.Text
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Data.Helpers
Imports System.Runtime.InteropServices

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Helper whose LD_ClearControls and LD_EnableChange carry out the clearing and locking in
    ''' crclientdstilsettings.
    ''' </summary>
    Dim mfunctions As LDcommonFunctions
    ''' <summary>
    ''' Emptied on every reset.
    ''' </summary>
    Dim mrefvalue As String
    ''' <summary>
    ''' Change flags: a reset sets the client, block and cover flags to True and the subins flag to
    ''' False.
    ''' </summary>
    Dim mclientchanges As Boolean
    Dim mblockchanges As Boolean
    Dim mcoverchanges As Boolean
    Dim msubinschanges As Boolean
    ''' <summary>
    ''' Zeroed on every reset.
    ''' </summary>
    Dim mdefaultsubcount As Integer


#Region "Functions/Subs"
    ''' <summary>
    ''' Returns False at the first blank required editor, after showing its caption and focusing it.
    ''' Any source other than "Save" returns True without checking.
    ''' </summary>
    Private Function CheckControlValiations(ByRef fsource As String) As Boolean
        Dim lcControl, lcctrolitems As Object
        Dim vMessages As String = ""
        Try
            lcControl = Nothing
            lcctrolitems = Nothing
            vMessages = ""
            ' Default result, kept when the source is not "Save" or when every required editor has
            ' a value.
            CheckControlValiations = True
            If fsource = "Save" Then

                ' Only layout items directly inside the top-level groups of tabclientdetails are
                ' visited.
                For Each lcControl In Me.tabclientdetails.Items
                    If TypeOf lcControl Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each lcctrolitems In lcControl.Items
                            If TypeOf lcctrolitems Is DevExpress.XtraLayout.LayoutControlItem Then
                                If (TypeOf (lcctrolitems.Control) Is DevExpress.XtraEditors.TextEdit) _
                                    Or ((TypeOf (lcctrolitems.Control) Is DevExpress.XtraEditors.DateEdit)) _
                                    Or ((TypeOf (lcctrolitems.Control) Is DevExpress.XtraEditors.LookUpEdit)) Then
                                    If Not TypeOf (lcctrolitems.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                        ' A control with no validation rule throws inside this Try
                                        ' and is skipped silently.
                                        Try
                                            ' A text or date editor counts as required only when
                                            ' its validation rule's ErrorText equals "Cannot be
                                            ' blank".
                                            If Me.DxValidationProvider1.GetValidationRule(lcctrolitems.Control).ToString <> "" _
                                                Or Me.DxValidationProvider1.GetValidationRule(lcctrolitems.Control).ToString.Trim <> "" Then
                                                If Me.DxValidationProvider1.GetValidationRule(lcctrolitems.Control).ErrorText.ToString = "Cannot be blank" Then
                                                    ' A null value or one of only spaces counts as
                                                    ' blank; for example, "   " fails.
                                                    If lcctrolitems.Control.EditValue Is Nothing OrElse lcctrolitems.Control.EditValue.ToString.Trim = "" Then
                                                        XtraMessageBox.Show(lcctrolitems.Text.Trim & "- cannot be blank", "Client Level Master")
                                                        CheckControlValiations = False
                                                        lcctrolitems.Control.Focus()
                                                        ' Leaving at once means at most one message appears
                                                        ' per save attempt.
                                                        Exit Function
                                                    End If
                                                End If
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    Else
                                        ' Of the lookups, only these three are required.
                                        If ((lcctrolitems.Control.Name = "lookuperectorscode") Or (lcctrolitems.Control.Name = "lookuprectforename") _
                                           Or (lcctrolitems.Control.Name = "lookuprectsurname")) Then
                                            ' The same blank test is applied to the three named
                                            ' lookups, and to no other lookup.
                                            If lcctrolitems.Control.EditValue Is Nothing OrElse lcctrolitems.Control.EditValue.ToString.Trim = "" Then
                                                XtraMessageBox.Show(lcctrolitems.Text.Trim & "- cannot be blank", "Client Level Master")
                                                CheckControlValiations = False
                                                lcctrolitems.Control.Focus()
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Else
                                End If
                            Else
                            End If
                        Next


                    Else
                    End If
                Next
            Else
            End If
        Catch ex As Exception
            ' The function then returns whatever value it held when the exception occurred.
            CCMEventLOGUI(ex, Me)
        End Try

    End Function
    ''' <summary>
    ''' Returns the form to its starting state. Validation is switched off before the clear so the
    ''' emptied editors raise no rule errors.
    ''' </summary>
    Private Sub crclientdstilsettings()
        Dim lc As Object
        Try
            Me.DxValidationProvider1.DisableValidation()
            mrefvalue = ""
            Call mfunctions.LD_ClearControls(Me)
            Me.grpBOdetails.Enabled = False
            Call Me.mfunctions.LD_EnableChange(Me, False)
            Btnsetdummysetting.Enabled = False

            dxt03c06LOD(False)
            mclientchanges = True
            mblockchanges = True
            mcoverchanges = True
            msubinschanges = False
            mdefaultsubcount = 0

            ' Every menu bar item except the one named Cancel is enabled; Cancel is disabled.
            For Each lc In brMainMenu.Items
                If lc.Name = "Cancel" Then
                    lc.enabled = False
                Else
                    lc.enabled = True
                End If

            Next
            ' The client is reloaded last, after the flags and the menu have been set.
            Call crclientdtisls(mcclientcode)
        Catch ex As Exception
            CCMEventLOGUI(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' For each row whose ft3todate does not format to "51058080", this searches the other rows for
    ''' one with the same client code, parameter code and sno whose ft3todate does format to it.
    ''' Example: row A (C1, P1, 1, other date) passes if row B (C1, P1, 1, that date) exists, and
    ''' fails otherwise. Rows whose date matches the string are not checked themselves.
    ''' </summary>
    Private Function CheckGridRowsValiations(ByRef grid As DevExpress.XtraGrid.Views.Grid.GridView) As Boolean
        Dim lcrow As Integer
        Dim flagcheckupdate As Boolean
        Dim vclcode As String
        Dim vpcode As String
        Dim vdupcount As Integer

        Dim ft3sno As Integer

        Try
            vclcode = ""
            vpcode = ""
            vdupcount = 0
            ft3sno = 0

            flagcheckupdate = True
            ' The outer bound comes from the data source table, while the inner loop uses the
            ' view's RowCount.
            For lcrow = 0 To CheckongridRowscount(grid) - 1
                If Format(grid.GetRowCellValue(lcrow, "ft3todate"), "ddMMyyyy") <> "51058080" Then
                    vclcode = grid.GetRowCellValue(lcrow, "ft3clientcode")
                    vpcode = grid.GetRowCellValue(lcrow, "ft3paramcode")
                    ft3sno = grid.GetRowCellValue(lcrow, "ft3sno")
                    vdupcount = 0
                    For i = 0 To grid.RowCount - 1
                        If i <> lcrow Then
                            If grid.GetRowCellValue(i, "ft3clientcode") = vclcode _
                                And grid.GetRowCellValue(i, "ft3paramcode") = vpcode _
                                And grid.GetRowCellValue(i, "ft3sno") = ft3sno Then
                                ' The first matching partner ends the search and counts as the
                                ' pair.
                                If Format(grid.GetRowCellValue(i, "ft3todate"), "ddMMyyyy") = "51058080" Then
                                    flagcheckupdate = True
                                    vdupcount = vdupcount + 1
                                    Exit For
                                Else
                                    flagcheckupdate = False
                                End If
                            Else

                            End If
                        Else

                            ' This reaches the last index only when the current row is itself the
                            ' last one; with no partner found, the search stops there.
                            If i = grid.RowCount - 1 And vdupcount = 0 Then
                                flagcheckupdate = False
                                Exit For
                            End If
                        End If

                    Next
                    ' With no partner found, checking stops here, and vclcode and vpcode keep this
                    ' row's codes for the message.
                    If vdupcount = 0 Then
                        flagcheckupdate = False
                        Exit For
                    End If
                Else
                End If
            Next
            ' The message names the client and parameter codes of the first row found without a
            ' pair.
            If flagcheckupdate = False And vdupcount = 0 Then
                XtraMessageBox.Show("Please Correct Value for the Client Code " & vclcode & " for the Parameter code " & vpcode & _
                 " in the Grid - " & grid.Name, CCMMSGCAPTION)
            End If
        Catch ex As Exception
            ' The flag is returned as it stood when the exception occurred.
            CCMEventLOGUI(ex, Nothing)
        End Try
        Return flagcheckupdate
    End Function
    ''' <summary>
    ''' Counts the rows of the view's DataView source through ToTable, or returns 0 when no data
    ''' source is set.
    ''' </summary>
    Private Function CheckongridRowscount(ByRef grid As DevExpress.XtraGrid.Views.Grid.GridView) As Integer
        Dim grc As Integer
        If Not grid.DataSource Is Nothing Then
            grc = TryCast(grid.DataSource, DataView).ToTable.Rows.Count
        Else
            grc = 0
        End If
        Return grc
    End Function
#End Region

#Region "Keydownevent"
    ''' <summary>
    ''' Only Escape is handled. Yes resets the form, No leaves it unchanged, and all other keys are
    ''' ignored.
    ''' </summary>
    Private Sub frmclmastinst_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim msgvalue As String
        Try
            Dim keyhliteral As Object = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then
                msgvalue = XtraMessageBox.Show("Are you sure to exit Client level Master Form", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If msgvalue = vbYes Then
                    Call crclientdstilsettings()
                    Exit Sub
                ElseIf msgvalue = vbNo Then
                    Exit Sub
                End If
            Else
            End If
        Catch ex As Exception
            CCMEventLOGUI(ex, Nothing)
        End Try
    End Sub

#End Region


End Class
