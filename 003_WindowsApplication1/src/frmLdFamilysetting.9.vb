' Option Compare Text makes every string test here case-insensitive, including the Select Case on
' pcidentity. The form does two jobs: Isvalidrecord runs lookup queries for the selected firm and
' a relation code and turns empty or non-empty results into pass/fail outcomes, and a set of F2
' key handlers open the common search dialog and write the chosen value back into a grid cell or
' editor. The handlers pass settings to frmCommonSearch through shared variables, all set before
' ShowDialog: editstring picks the search type, strFilterText carries the firm from leldfirmname,
' and frmSearchnetString carries an optional branch code. editstring is cleared once the dialog
' returns. Every method here returns at once while currMode is empty.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPdfViewer
Imports TORVEDOR

Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Empty means the form is not in an editing mode; every method in this file exits immediately
    ''' while it is empty.
    ''' </summary>
    Private currMode As String
    ''' <summary>
    ''' Outcome flags written only by the EXPENSES branch of Isvalidrecord; each is True when its
    ''' lookup returned a non-empty value.
    ''' </summary>
    Private IsOkay, actIsOkay, pyrollSolarIsOkay, rggstIsOkay As Boolean
    ''' <summary>
    ''' Supplies the SQL text that Isvalidrecord passes to clsValidate.GetRecord.
    ''' </summary>
    Private objclsLdmasterdetails As clsLdmasterdetails

    ''' <summary>
    ''' Checks that records exist for the firm in leldfirmname and the relation pcrelcode, treating
    ''' an empty string from GetRecord as no match. On any early exit the result keeps its Boolean
    ''' default of False.
    ''' </summary>
    Private Function Isvalidrecord(pcidentity As String, Optional pcrelcode As String = "", Optional ByRef pcsrno As String = "", Optional pccalendaryearcode As String = "") As Boolean
        Dim pcsqlDynamic As String = ""
        Dim retGetRecord As String
        Dim retPstrSP As String = ""

        Dim validate As clsValidate = New clsValidate()
        Try
            If currMode = "" Then Exit Function
            ' With no relation code there is nothing to look up, so the result stays False.
            If pcrelcode = "" Then Exit Function
            Select Case pcidentity
                Case "ACTIVITY"
                    ' Selector 17 builds the activity check; only the firm and the relation code
                    ' vary, and the other text arguments are blank.
                    pcsqlDynamic = objclsLdmasterdetails.getLDFamilysetting(enugetldmasdetails.ldfmlystngdetails, 17, "", leldfirmname.EditValue, "", "", "", "", "", pcrelcode, enuretval.Retval)
                    retGetRecord = validate.GetRecord(pcsqlDynamic, enuretval.Retval)
                    ' No match warns the user with the msgact resource text and fails; any
                    ' non-empty value passes.
                    If retGetRecord = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(ResourceManagerZENSATRO.GetString("msgact"), objMod.msgboxcap & Me.Text)
                        Isvalidrecord = False
                        Exit Function
                    Else
                        Isvalidrecord = True
                    End If
                ' Runs four independent lookups, selectors 18 to 21, and records each outcome in
                ' its own field rather than in the return value, which stays False in this branch.
                ' A missing record in one lookup does not stop the others.
                Case "EXPENSES"
                    pcsqlDynamic = objclsLdmasterdetails.getLDFamilysetting(enugetldmasdetails.ldfmlystngdetails, 18, "", leldfirmname.EditValue, "", "", "", "", "", pcrelcode, enuretval.Retval)
                    retGetRecord = validate.GetRecord(pcsqlDynamic, enuretval.Retval)
                    If retGetRecord = "" Then
                        IsOkay = False
                    Else
                        IsOkay = True
                    End If
                    pcsqlDynamic = objclsLdmasterdetails.getLDFamilysetting(enugetldmasdetails.ldfmlystngdetails, 19, "", leldfirmname.EditValue, "", "", "", "", "", pcrelcode, enuretval.Retval)
                    retGetRecord = validate.GetRecord(pcsqlDynamic, enuretval.Retval)
                    If retGetRecord = "" Then
                        actIsOkay = False
                    Else
                        actIsOkay = True
                    End If
                    pcsqlDynamic = objclsLdmasterdetails.getLDFamilysetting(enugetldmasdetails.ldfmlystngdetails, 20, "", leldfirmname.EditValue, "", "", "", "", "", pcrelcode, enuretval.Retval)
                    retGetRecord = validate.GetRecord(pcsqlDynamic, enuretval.Retval)
                    If retGetRecord = "" Then
                        rggstIsOkay = False
                    Else
                        rggstIsOkay = True
                    End If

                    pcsqlDynamic = objclsLdmasterdetails.getLDFamilysetting(enugetldmasdetails.ldfmlystngdetails, 21, "", leldfirmname.EditValue, "", "", "", "", "", pcrelcode, enuretval.Retval)
                    retGetRecord = validate.GetRecord(pcsqlDynamic, enuretval.Retval)
                    If retGetRecord = "" Then
                        pyrollSolarIsOkay = False
                    Else
                        pyrollSolarIsOkay = True
                    End If

            End Select

        Catch ex As Exception
            ' Errors from building the query or from GetRecord are reported through exphandle, and
            ' the function returns False.
            exphandle(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' On F2 in the sub-broker code editor, opens an Exchange search filtered by firm and stores
    ''' the second pipe-separated field of the pick in the focused cell of grVwldsubbrk3and4.
    ''' </summary>
    Private Sub grVwldsubbrk3and4_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoldSubbrokcode.KeyDown


        Dim frmSearchdetails As New frmCommonSearch
        Dim subbrkret As String

        Try

            If currMode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                editstring = enuSearch.Exchange
                strFilterText = leldfirmname.EditValue.ToString
                ' Cleared so the branch code set by grVwldsubbrk1and2_KeyDown is not carried into
                ' this search.
                frmSearchnetString = ""
                Dim result As DialogResult = frmSearchdetails.ShowDialog(Me)
                ' Reset as soon as the dialog closes so the search type does not persist into
                ' other searches.
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    ' For a return of "X|Y", strArr(1) is "Y"; a return without a pipe has only
                    ' index 0, so the access throws and goes to exphandle.
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    subbrkret = strArr(1)

                    ' Writes into whichever column has focus, so the value lands in the field
                    ' where the user pressed F2.
                    grVwldsubbrk3and4.SetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, grVwldsubbrk3and4.FocusedColumn.FieldName, subbrkret)
                End If
                ' Puts keyboard focus back on the grid after the modal dialog.
                Dim test As Boolean = grVwldsubbrk3and4.Focus()


            End If
        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            ' Finally runs on every path, including the early Exit Sub inside the Try, so the
            ' dialog created at the top is disposed.
            frmSearchdetails.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the 3-and-4 handler, but passes ctxtbranchcode.Text as frmSearchnetString so
    ''' the search also receives the branch code, and writes to grVwldsubbrk1and2.
    ''' </summary>
    Private Sub grVwldsubbrk1and2_KeyDown(sender As Object, e As KeyEventArgs) Handles Repoldsubbrk1and2.KeyDown

        Dim frmSearchdetails As New frmCommonSearch
        Dim subbrkret As String

        Try
            If currMode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then

                editstring = enuSearch.Exchange
                strFilterText = leldfirmname.EditValue.ToString
                frmSearchnetString = ctxtbranchcode.Text
                Dim result As DialogResult = frmSearchdetails.ShowDialog(Me)
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    subbrkret = strArr(1)

                    grVwldsubbrk1and2.SetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, grVwldsubbrk1and2.FocusedColumn.FieldName, subbrkret)
                End If
                Dim test As Boolean = grVwldsubbrk1and2.Focus()
            End If
        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            frmSearchdetails.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Branch search filtered by firm only; the first pipe field (index 0) of the pick replaces the
    ''' editor's value.
    ''' </summary>
    Private Sub GrVwLdFirmsetupManager_KeyDown(sender As Object, e As KeyEventArgs)

        Dim frmSearchdetails As New frmCommonSearch
        Dim strFirmcodeRet As String
        Try
            If currMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then

                editstring = enuSearch.Branch
                strFilterText = leldfirmname.EditValue
                Dim result As DialogResult = frmSearchdetails.ShowDialog(Me)
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    ' sender is typed Object, so EditValue is set through late binding on
                    ' whichever editor raised the event.
                    sender.EditValue = strArr(0).ToString
                End If
            End If
        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            frmSearchdetails.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same Branch search as GrVwLdFirmsetupManager_KeyDown, writing the first pipe field into the
    ''' sending editor.
    ''' </summary>
    Private Sub strbranchRMtxt_KeyDown(sender As Object, e As KeyEventArgs)


        Dim frmSearchdetails As New frmCommonSearch
        Try
            If currMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                editstring = enuSearch.Branch
                strFilterText = leldfirmname.EditValue
                Dim result As DialogResult = frmSearchdetails.ShowDialog(Me)
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    sender.EditValue = strArr(0).ToString

                End If
            End If

        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            frmSearchdetails.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same Branch search flow; the dialog's return value is not kept, and only pcSearchRetString
    ''' decides whether anything is written.
    ''' </summary>
    Private Sub txtbrokercdeESM_KeyDown(sender As Object, e As KeyEventArgs)

        Dim frmSearchdetails As New frmCommonSearch
        Try
            If currMode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                editstring = enuSearch.Branch
                strFilterText = leldfirmname.EditValue
                frmSearchdetails.ShowDialog(Me)
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    sender.EditValue = strArr(0).ToString

                End If
            End If

        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            frmSearchdetails.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Refreshes the F2 hint on whichever column now has focus; the two handlers below set the same
    ''' text.
    ''' </summary>
    Private Sub grVwexchbase_FocusedColumnChanged(sender As Object, e As EventArgs)
        If currMode = "" Then Exit Sub
        grVwexchbase.FocusedColumn.ToolTip = "Press F2 for Details"
    End Sub

    Private Sub grVwexchbase_FocusedRowChanged(sender As Object, e As EventArgs)
        If currMode = "" Then Exit Sub
        grVwexchbase.FocusedColumn.ToolTip = "Press F2 for Details"
    End Sub

    Private Sub grVwexchbase_FocusedColumnChanged_1(sender As Object, e As EventArgs)
        If currMode = "" Then Exit Sub
        grVwexchbase.FocusedColumn.ToolTip = "Press F2 for Details"
    End Sub

    ''' <summary>
    ''' Branch search for the exchange-base grid's editor; as above, the first pipe field goes into
    ''' sender.EditValue.
    ''' </summary>
    Private Sub grVwexchbase_KeyDown(sender As Object, e As KeyEventArgs)
        Dim frmSearchdetails As New frmCommonSearch
        Try
            If currMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                editstring = enuSearch.Branch
                strFilterText = leldfirmname.EditValue
                Dim result As DialogResult = frmSearchdetails.ShowDialog(Me)
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    sender.EditValue = strArr(0).ToString

                End If
            End If

        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            frmSearchdetails.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same Branch search as the other editor handlers; an empty pcSearchRetString, meaning nothing
    ''' was picked, leaves the editor unchanged.
    ''' </summary>
    Private Sub txtbranchnameAGM_KeyDown(sender As Object, e As KeyEventArgs)

        Dim frmSearchdetails As New frmCommonSearch
        Try


            If currMode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                editstring = enuSearch.Branch
                strFilterText = leldfirmname.EditValue
                frmSearchdetails.ShowDialog(Me)
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    sender.EditValue = strArr(0).ToString

                End If
            End If

        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            frmSearchdetails.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same Branch search flow again, differing only in which editor it serves.
    ''' </summary>
    Private Sub txtbranchnameSM_KeyDown(sender As Object, e As KeyEventArgs)

        Dim frmSearchdetails As New frmCommonSearch
        Try
            If currMode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                editstring = enuSearch.Branch
                strFilterText = leldfirmname.EditValue
                Dim result As DialogResult = frmSearchdetails.ShowDialog(Me)
                editstring = ""
                If frmSearchdetails.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(frmSearchdetails.pcSearchRetString, "|")
                    sender.EditValue = strArr(0).ToString

                End If
            End If

        Catch ex As Exception
            exphandle(ex, Me)
        Finally
            frmSearchdetails.Dispose()
        End Try
    End Sub

End Class
