' Option Compare Text makes every = and <> string test below case-insensitive, including the
' duplicate-row check. Loads the POA modification rows for the current client into an editable
' grid and checks each row as the user moves between its cells. showNSDLPOAModDetails asks obnsdl
' for a query by mode number (5 for the listing, 6 when that listing is empty), binds the result
' and attaches the repository editors held in the class fields to fixed column positions. When
' focus leaves the authorised column, the column-change handler rejects duplicate rows and calls
' validateNsdlPerson (mode 7) and validCssPo (mode 8). validateNsdlPerson passes its lookup result
' back through the shared field pccmCodeGr. chkAllowEdit switches the contact inputs on and off.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports TORVEDOR.clsNSDLmasterdetails
Partial Public Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Repository editors attached to grid columns 0 to 3 in showNSDLPOAModDetails; they must be
    ''' created before that method runs for the columns to get their editors.
    ''' </summary>
    Dim ccbPOAType As RepositoryItemComboBox
    Dim ccbAll As RepositoryItemComboBox
    Dim Ddlauth As RepositoryItemGridLookUpEdit
    Dim cbIsActive As RepositoryItemComboBox
    ''' <summary>
    ''' Gate for the column-change handler: while this is an empty string the handler returns at
    ''' once.
    ''' </summary>
    Dim romid As String
    ''' <summary>
    ''' Written by validateNsdlPerson on a successful lookup and copied into the focused row by the
    ''' column-change handler.
    ''' </summary>
    Dim pccmCodeGr As String
    ''' <summary>
    ''' Typed Object, so its assignment to a column editor is late-bound and only works at run time
    ''' if it holds a repository item or Nothing.
    ''' </summary>
    Dim m_ccms As Object
    ''' <summary>
    ''' Builds every SQL string in this file from a numeric mode: 5, 6, 7 and 8 are used here.
    ''' </summary>
    Dim obnsdl As TORVEDOR.clsNSDLmasterdetails

    Private Sub showNSDLPOAModDetails(ByVal srcid As String)
        Dim tempdt As DataTable
        Dim Query As String = ""
        Dim flag As Integer = 0
        Dim mess As String = ""

        Dim fm As New FrmCommonBrowse
        Query = obnsdl.getNSDLPOAModification(strCcmCode, 5, "", srcid, "", "", strCmpId)

        ' This binds the DefaultView only when rows come back; the later run of the same query
        ' rebinds the grid regardless.
        tempdt = DB.ExecuteDataSet(Query, strConnString, strConnType, arrDBParam(0), mess, strCmpId)
        If tempdt IsNot Nothing Then
            If tempdt.Rows.Count > 0 Then
                grConnsdlpoadet.DataSource = tempdt.DefaultView
            End If
        End If

        Call RemoveAmbiguity(getMessage(2522420))

        Call RemoveAmbiguity(getMessage(6018685))

        tempdt = DB.ExecuteDataSet(Query, strConnString, strConnType, arrDBParam(0), mess, strCmpId)
        ' Binding the DataTable lets the view create its columns from the result, which the
        ' index-based setup below relies on.
        grConnsdlpoadet.DataSource = tempdt
        grvwnsdlpoadet.OptionsBehavior.Editable = False
        Call setGridView(grvwnsdlpoadet)

        ' Columns are addressed by position, so the query must return at least ten columns in this
        ' order; a shorter result throws on the first missing index.
        With grvwnsdlpoadet
            .Columns(0).Caption = getMessage(1321723)
            .Columns(0).Width = 15
            .Columns(0).FieldName = getMessage(2538770)
            .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns(0).ColumnEdit = ccbPOAType

            .Columns(1).Caption = getMessage(2538793)
            .Columns(1).Width = 10
            .Columns(1).FieldName = getMessage(2538814)
            .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns(1).ColumnEdit = ccbAll

            .Columns(2).Caption = getMessage(1321780)
            .Columns(2).Width = 50
            .Columns(2).FieldName = getMessage(2538837)
            .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns(2).ColumnEdit = cbIsActive

            .Columns(3).Caption = getMessage(2525279)
            .Columns(3).Width = 50
            .Columns(3).FieldName = getMessage(2308387)
            .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns(3).ColumnEdit = Ddlauth

            .Columns(4).Caption = getMessage(2538854)
            .Columns(4).Width = 50
            .Columns(4).FieldName = getMessage(2137133)
            .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

            .Columns(5).Caption = getMessage(2538871)
            .Columns(5).Width = 35
            .Columns(5).FieldName = getMessage(2538892)
            .Columns(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns(5).OptionsColumn.AllowEdit = True
            .Columns(6).Caption = getMessage(2538919)
            .Columns(6).Width = 35
            .Columns(6).FieldName = getMessage(2538944)
            .Columns(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns(6).OptionsColumn.AllowEdit = True
            .Columns(7).Caption = getMessage(2538979)
            .Columns(7).Visible = False
            .Columns(7).FieldName = getMessage(2538979)

            .Columns(8).Caption = getMessage(1890983)
            .Columns(8).Visible = False
            .Columns(8).FieldName = getMessage(1890983)

            .Columns(9).Caption = getMessage(1130443)
            .Columns(9).FieldName = getMessage(1130443)
            .Columns(9).Visible = False
            .Columns(9).ColumnEdit = m_ccms
            .Columns(9).VisibleIndex = 0
            .Columns(9).Width = 45

            .BestFitColumns()
            .OptionsBehavior.AllowAddRows = True
            ' When mode 5 finds nothing for the client, the mode-6 result is bound instead, so the
            ' grid still has a data source before any rows are added.
            If grvwnsdlpoadet.RowCount = 0 Then
                Query = obnsdl.getNSDLPOAModification(strCcmCode, 6, "", "", "", "", strCmpId)
                tempdt = DB.ExecuteDataSet(Query, strConnString, strConnType, arrDBParam(0), mess, strCmpId)
                grConnsdlpoadet.DataSource = tempdt.DefaultView
                tempdt = Nothing
            End If
        End With


    End Sub

    ''' <summary>
    ''' A checked box disables the email and mobile inputs and their three flags; clearing it
    ''' enables all five again.
    ''' </summary>
    Private Sub chkAllowEdit_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAllowEdit.CheckStateChanged
        If chkAllowEdit.Checked = True Then
            ctxtNSDLEmail.Enabled = False
            ctxtNSDLMobile.Enabled = False
            chknsdlemailfamflag.Enabled = False
            chkNSDLMobFamFlag.Enabled = False
            chkNSDLSMSFlag.Enabled = False
        Else
            ctxtNSDLEmail.Enabled = True
            ctxtNSDLMobile.Enabled = True
            chknsdlemailfamflag.Enabled = True
            chkNSDLMobFamFlag.Enabled = True
            chkNSDLSMSFlag.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Only one field key is handled; any other strfield, or an exception caught below, leaves the
    ''' function returning its default of False.
    ''' </summary>
    Private Function validateNsdlPerson(ByVal strfield As String, Optional ByVal cmpcode As String = "", Optional ByRef strNSDLType As String = "") As Boolean

        Dim query As String = ""
        Dim mess As String = ""

        Dim obvalid As New clsValidate

        Dim str As String
        Try
            Select Case strfield
                Case getMessage(1185488)
                    ' A null cell in the focused row makes ToString throw, which ends up in the
                    ' Catch block.
                    Dim gccd As String = grvwnsdlpoadet.GetFocusedRowCellValue(getMessage(2308387)).ToString

                    query = obnsdl.getNSDLPOAModification(strCcmCode, 7, "", "", gccd, "", strCmpId)
                    str = obvalid.GetRecord(query, strCmpId)
                    ' An empty lookup result shows a message and fails; any other result is stored
                    ' in pccmCodeGr for the caller.
                    If str = "" Then
                        Dim result As DialogResult
                        result = XtraMessageBox.Show(getMessage(6024050), getMessage(1127371) & Text)
                        validateNsdlPerson = False
                    Else
                        pccmCodeGr = str.ToString
                        validateNsdlPerson = True
                    End If

            End Select
            obvalid = Nothing
        Catch ex As Exception

            Call Errormsg(ex, Me)
        End Try
    End Function

    Private Sub grvwnsdlpoadet_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs)
        Try
            If romid = "" Then
                Return
            End If
            ' Negative handles, such as group or new-item rows, are not checked.
            If grvwnsdlpoadet.FocusedRowHandle < 0 Then Exit Sub

            ' Nothing is checked when focus leaves the first column, or while that column is blank
            ' in the focused row.
            If e.PrevFocusedColumn.FieldName = getMessage(2538770) Then
                Exit Sub
            ElseIf (grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538770))).ToString.Trim = "" Then
                Exit Sub
            Else
                If e.PrevFocusedColumn.FieldName = getMessage(2538837) Then
                    Dim auth As String = getMessage(6018753)
                    Call RemoveAmbiguity(auth)

                ElseIf e.PrevFocusedColumn.FieldName = getMessage(2308387) Then
                    Dim pan As String = (grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538770))).ToString.Trim
                    Dim poa As String = (grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538837))).ToString.Trim
                    Dim authctd As String = (grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2308387))).ToString.Trim

                    ' Every other row is compared on the first, third and fourth column fields;
                    ' And evaluates all three tests, so a null cell in any row throws and goes to
                    ' the Catch block.
                    For i As Integer = 0 To grvwnsdlpoadet.RowCount - 1
                        If i <> grvwnsdlpoadet.FocusedRowHandle Then
                            If (grvwnsdlpoadet.GetRowCellValue(i, getMessage(2308387))).ToString = authctd And (grvwnsdlpoadet.GetRowCellValue(i, getMessage(2538770))).ToString = pan And (grvwnsdlpoadet.GetRowCellValue(i, getMessage(2538837))).ToString = poa Then
                                XtraMessageBox.Show(getMessage(2981748), getMessage(1127371) & Text)
                                ' A duplicate clears the authorised cell of the focused row and
                                ' stops before the person lookup runs.
                                grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2308387), "")
                                Exit Sub
                            End If
                        End If
                    Next

                    Dim coreID As String = getMessage(1185488)

                    Dim coreTree1 As String = ""

                    ' On success the looked-up code from pccmCodeGr goes into the fifth column's
                    ' field; on failure that cell keeps its earlier value.
                    If validateNsdlPerson(coreID, (grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2308387))).ToString, coreTree1) Then
                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2137133), pccmCodeGr)
                    End If
                    ' True here means the mode-8 query returned no rows; the user is told and
                    ' focus goes back to the authorised column. A Nothing result does not equal
                    ' True, so no message appears.
                    If validCssPo(authctd.Trim, poa.Trim) = True Then
                        Dim result As DialogResult
                        result = XtraMessageBox.Show(getMessage(2981906), getMessage(2981849))
                        grvwnsdlpoadet.FocusedColumn = grvwnsdlpoadet.Columns(getMessage(2308387))
                    End If
                Else
                    ' Keeps the first character of the second column's value in a hidden field,
                    ' for example "Yes" gives "Y"; only when that value is blank is the third
                    ' column's first character copied into the other hidden field instead.
                    If Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538814))) <> "" Then
                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538979), (grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538814))).ToString.Substring(0, 1))
                    ElseIf Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538837))) <> "" Then
                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(1890983), (grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, getMessage(2538837))).ToString.Substring(0, 1))
                    End If
                End If


            End If
        Catch ex As Exception
            Call Errormsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the mode-8 query with the authorised code and the POA value: no rows gives True, any
    ''' rows gives False, and a Nothing table returns Nothing from the Object-typed result.
    ''' </summary>
    Private Function validCssPo(ByVal strMsg As String, ByVal strMsg1 As String) As Object

        Dim query As String
        Dim tmptable As New DataTable

        query = obnsdl.getNSDLPOAModification(strCcmCode, 8, "", "", strMsg, strMsg1, strCmpId)
        tmptable = GetDataTable(query, strCmpId)
        If tmptable IsNot Nothing Then
            If tmptable.Rows.Count > 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Exit Function
        End If

    End Function

End Class
