' Handles keyboard and validation events for the nominee and guardian grids on the nominee-details
' form. Enter adds serial-numbered rows to these grids, and Delete removes rows whose focused cell
' is empty. Typing in the in-place editors is filtered one character at a time. State, PIN and
' country editors run a lookup and write the result into the editor and into the grid row held in
' donomcurrentrow or dogurcurrentrow; the shown handlers never set those fields. Option Compare
' Text makes the = and <> string comparisons here case-insensitive, so a check such as sender.name
' = "repolenomPin" matches in any letter case.
Option Compare Text

Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Data.OleDb
Imports System.Data
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' While this is empty, the state search and the state/city/PIN search return before showing
    ''' any dialog. Their Finally blocks still dispose the dialog they created.
    ''' </summary>
    Private pcentitytype As String
    ''' <summary>
    ''' Row handle in the nominee grid that receives the state/city/PIN and country lookup results.
    ''' The shown code only reads it.
    ''' </summary>
    Private donomcurrentrow As Integer
    ''' <summary>
    ''' Row handle in the guardian grid that receives the same lookup results. The shown code only
    ''' reads it.
    ''' </summary>
    Private dogurcurrentrow As Integer


    ''' <summary>
    ''' Keeps a copy of the row handle that getcdslstatecitypin last chose to write into.
    ''' </summary>
    Private pnrowhandle As Integer

    ''' <summary>
    ''' Enter appends a nominee row with the next serial number. Delete removes the selected rows
    ''' when the focused cell holds DBNull.
    ''' </summary>
    Private Sub grconcdslnominee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grconcdslnominee.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' All three nominee first-name text boxes must be non-empty; otherwise Enter does
            ' nothing here.
            If ctxtcdslnomineefirstname.Text <> "" And ctxtcdsl2ndnomfirstname.Text.ToString.Trim <> "" And ctxtcdsl3rdnomfirstname.Text.ToString.Trim <> "" Then

                ' Only Yes adds anything. No and Cancel both leave the grid unchanged.
                Dim pfresult As DialogResult = XtraMessageBox.Show("Yes - Add Row / No - Add Column / Cancel - Cancel", "Confirm Addition Of New Row or Column" + Text, MessageBoxButtons.YesNoCancel)

                If pfresult = DialogResult.Yes Then

                    ' A row is added only when the focused row handle differs from the current row
                    ' count.
                    If grvwcdslnominee.RowCount <> grvwcdslnominee.FocusedRowHandle Then
                        ' Because the running maximum starts at 3, the first serial handed out is
                        ' 4 even in an empty grid. For example, srno values 1 and 2 give 4, and
                        ' values 1, 2 and 5 give 6.
                        Dim sernumber As Integer = 3
                        For i As Integer = 0 To grvwcdslnominee.RowCount - 1
                            Dim cellvalue = grvwcdslnominee.GetRowCellValue(i, "srno")

                            ' Null or non-numeric srno cells are skipped, so they never affect the
                            ' maximum.
                            If cellvalue IsNot Nothing AndAlso IsNumeric(cellvalue) Then
                                sernumber = Math.Max(sernumber, CInt(cellvalue)) ' Track max number
                            End If
                        Next

                        Dim newSerialNumber As Integer = sernumber + 1 ' Increment highest number

                        'Inserting new row

                        grvwcdslnominee.AddNewRow()
                        ' The new row is committed before focus moves to the last index, so the
                        ' following SetRowCellValue calls write into the appended row.
                        grvwcdslnominee.UpdateCurrentRow()
                        grvwcdslnominee.FocusedRowHandle = grvwcdslnominee.RowCount - 1
                        ' Each appended row gets iseditable = 0 along with its computed serial
                        ' number.
                        grvwcdslnominee.SetRowCellValue(grvwcdslnominee.FocusedRowHandle, "iseditable", 0)
                        grvwcdslnominee.SetRowCellValue(grvwcdslnominee.FocusedRowHandle, "srno", newSerialNumber)
                        Dim pccol As DevExpress.XtraGrid.Columns.GridColumn
                        ' Locking the column affects every row, so once a row has been added, no
                        ' srno value in this grid can be edited.
                        pccol = grvwcdslnominee.Columns.ColumnByFieldName("srno")
                        If Not (pccol Is Nothing) Then
                            pccol.OptionsColumn.AllowEdit = False
                            pccol.OptionsColumn.ReadOnly = True
                        End If
                    End If
                End If
            End If
        End If
        ' KeyData (not KeyCode) is compared, so Delete pressed with Shift, Ctrl or Alt is ignored.
        If e.KeyData = Keys.Delete Then

            ' Rows are removed only when the focused cell is DBNull. Setting e.Handled stops the
            ' grid's default Delete handling.
            If IsDBNull(grvwcdslnominee.FocusedValue) Then
                grvwcdslnominee.DeleteSelectedRows()
                e.Handled = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Enter in the guardian srno column gives each nominee row marked iscurrent = "Y" a guardian
    ''' row that carries the same srno, unless a guardian row already has that number.
    ''' </summary>
    Private Sub grconcdslnmguardian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grconcdslnmguardian.KeyDown
        ' This column check gates only the Enter path. The Delete branch below runs whichever
        ' column has focus.
        If grvwcdslnmguardian.FocusedColumn.FieldName = "srno" Then

            For rowhandle As Integer = 0 To grvwcdslnominee.RowCount - 1
                ' Because Option Compare Text is in effect, a lower-case "y" also marks a nominee
                ' as current.
                If grvwcdslnominee.GetRowCellValue(rowhandle, "iscurrent").ToString = "Y" Then
                    If e.KeyCode = Keys.Enter Then

                        Dim serialNumber As String
                        Dim maxSerialNumber As Integer = 3
                        Dim lcrowhandle As Integer


                        ' The nominee's srno, converted to Integer, is the key that links the new
                        ' guardian row to its nominee.
                        lcrowhandle = grvwcdslnominee.GetRowCellValue(rowhandle, "srno").ToString()


                        ' Any guardian row already holding this srno jumps to nextnominee, so
                        ' repeated Enter presses never add a second guardian row for the same
                        ' nominee.
                        For i As Integer = 0 To grvwcdslnmguardian.RowCount - 1
                            serialNumber = grvwcdslnmguardian.GetRowCellValue(i, "srno").ToString()
                            If serialNumber = lcrowhandle Then
                                GoTo nextnominee
                            Else
                                If serialNumber IsNot Nothing AndAlso IsNumeric(serialNumber) Then
                                    maxSerialNumber = Math.Max(maxSerialNumber, CInt(serialNumber))
                                End If
                            End If
                        Next

                        lcrowhandle = grvwcdslnominee.GetRowCellValue(rowhandle, "srno").ToString()

                        'Inserting new row

                        grvwcdslnmguardian.AddNewRow()
                        ' The new guardian row is committed before focus moves to the last index,
                        ' so the values below land on the appended row.
                        Dim pnbResult As Boolean = grvwcdslnmguardian.UpdateCurrentRow()
                        grvwcdslnmguardian.FocusedRowHandle = grvwcdslnmguardian.RowCount - 1

                        grvwcdslnmguardian.SetRowCellValue(grvwcdslnmguardian.FocusedRowHandle, "iseditable", 0)
                        ' The guardian row takes the nominee's srno, not a new number. For
                        ' example, current nominees 4 and 5 produce guardian rows numbered 4 and
                        ' 5.
                        grvwcdslnmguardian.SetRowCellValue(grvwcdslnmguardian.FocusedRowHandle, "srno", lcrowhandle)

                        Dim pccol As DevExpress.XtraGrid.Columns.GridColumn
                        pccol = grvwcdslnmguardian.Columns.ColumnByFieldName("srno")
                        If Not (pccol Is Nothing) Then
                            pccol.OptionsColumn.AllowEdit = False
                            pccol.OptionsColumn.ReadOnly = True
                        End If
                    End If
                End If
' The label sits at the end of the loop body, so the GoTo simply moves on to the next nominee row.
nextnominee:
            Next
        End If
        ' This repeats the nominee grid's Delete rule for the guardian grid, again requiring
        ' Delete without modifier keys.
        If e.KeyData = Keys.Delete Then

            If IsDBNull(grvwcdslnmguardian.FocusedValue) Then
                grvwcdslnmguardian.DeleteSelectedRows()
                e.Handled = True
            End If


        End If
    End Sub

    ''' <summary>
    ''' Shared KeyPress handler for the nominee and guardian repository editors. Each typed
    ''' character goes to clsValidate.CustomValidationRule, and a rejected character is replaced by
    ''' Chr(0) so the editor discards it.
    ''' </summary>
    Private Sub repolenomfname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        repolenomfname.KeyPress, _
        repolenommname.KeyPress, _
        repolenomlname.KeyPress, _
        repolenomadd1.KeyPress, _
        repolenomadd2.KeyPress, _
        repolenomadd3.KeyPress, _
        repolenomPin.KeyPress, _
        repolenomCity.KeyPress, _
        repolenomPan.KeyPress, _
        repolenomEmail.KeyPress, _
        repolenomFax.KeyPress, _
        repolenomISD.KeyPress, _
        repolenomPhone.KeyPress, _
        repolenomUID.KeyPress, _
        repolenomPerShare.KeyPress, _
        repolenomguarfname.KeyPress, _
        repolenomguarmname.KeyPress, _
        repolenomguarlname.KeyPress, _
        repolenomguaradd1.KeyPress, _
        repolenomguaradd2.KeyPress, _
        repolenomguaradd3.KeyPress, _
        repolenomguarPin.KeyPress, _
        repolenomguarCity.KeyPress, _
        repolenomguarPan.KeyPress, _
        repolenomguarEmail.KeyPress, _
        repolenomguarFax.KeyPress, _
        repolenomguarISD.KeyPress, _
        repolenomguarPhone.KeyPress, _
        repolenomguarUID.KeyPress, _
        repolenomguarPerShare.KeyPress, _
        repoleldnomproofnumber.KeyPress, _
        repoleldnomprefix.KeyPress, _
        repoleldnomtel2.KeyPress, _
        repoleldguartel2.KeyPress, _
        repoleldguartel3.KeyPress, _
        repoleldnomvid.KeyPress, _
        repoleldguarvid.KeyPress, _
        repoleldnomrelid.KeyPress, _
        repoleldguarrelid.KeyPress

        ' Any exception is swallowed with no logging, and in that case the typed character is kept
        ' unchanged.
        Try

            Dim pcValidationRule As New clsValidate.CustomValidationRule

            ' The rule is keyed by the name of the editor's parent control followed by a colon,
            ' and is called with the literal "FocusedColumn.FieldName" and False.
            Dim pcflag As Boolean = pcValidationRule.Validate(sender, e.KeyChar, sender.parent.name & ":", "FocusedColumn.FieldName", False)


            If Not pcflag Then
                e.KeyChar = Chr(0)

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Any key, not only a lookup key, opens the CDSL state search for the state editors of both
    ''' grids.
    ''' </summary>
    Private Sub repolenomState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repolenomState.KeyDown, repolenomguarState.KeyDown

        Dim frmcommonsearch As New frmCommonSearch
        Try
            If pcentitytype = "" Then
                Exit Sub
            End If
            ' The shared pcSearchrecord value is set only while the modal dialog is open and is
            ' cleared as soon as it closes.
            pcSearchrecord = "SearchCDSLState"
            frmcommonsearch.ShowDialog(Me)
            pcSearchrecord = ""

            If frmcommonsearch.pcSearchRetString <> "" Then
                Dim pcSearchRetArray() As String

                ' Select Case True with a single Case True always runs that branch.
                Select Case True
                    Case True
                        ' The returned string holds fields separated by "&#1&". The first field
                        ' becomes the editor text.
                        pcSearchRetArray = Split(frmcommonsearch.pcSearchRetString, "&#1&", -1, CompareMethod.Text)
                        sender.Text = pcSearchRetArray(0).ToString



                End Select

            End If
        Catch ex As System.Exception
            ' Errors go to sp_ErrorModuleNew. The Finally block disposes the dialog on every path,
            ' including the early Exit Sub.
            Call sp_ErrorModuleNew(ex, Nothing)
        Finally
            frmcommonsearch.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' F2 on a PIN editor runs the state/city/PIN search. The sender's name picks which grid gets
    ''' the results, and the function's return value is not used.
    ''' </summary>
    Private Sub repolenomPin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repolenomPin.KeyDown, repolenomguarPin.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then

                Dim cdslname As String = ""

                ' A sender with any other name leaves cdslname empty, so the search still runs but
                ' no grid row is updated.
                If sender.name = "repolenomPin" Then
                    cdslname = "repolenomstate"
                End If

                If sender.name = "repolenomguarPin" Then
                    cdslname = "repolenomguarstate"
                End If
                Dim pcSearchRetArray = getcdslstatecitypin(sender, cdslname)

            End If
        Catch ex As System.Exception
            Call sp_ErrorModuleNew(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The function has no declared return type and never assigns a result, so it returns Nothing.
    ''' Its work is done by writing into locontrol and the grids.
    ''' </summary>
    Function getcdslstatecitypin(ByVal locontrol As Object, ByVal lcstr As String)

        Dim pcstr As String = ""
        Dim pcdetailtext As String = ""
        Dim SelectedRow As DataTable = Nothing
        Dim pcSearchRetArray() As String
        Dim csdl_state As String = ""
        Dim cdsl_Name As String = ""
        Dim pin_code As String = ""
        Dim lccontrolvalue As String = locontrol.text


        Try
            'assign value to common search form variable

            Dim frmcommonsearch As New frmCommonSearch

            Try
                ' Exit Try leaves the inner block without searching, and its Finally still
                ' disposes the dialog.
                If pcentitytype = "" Then
                    Exit Try
                End If

                ' frmcommonsearch1 and frmcommonsearch2 are further references to the same dialog
                ' instance, not copies.
                Dim frmcommonsearch1 As frmCommonSearch = frmcommonsearch
                pcstr = ""


                ' The query selects columns from six CDSL master tables and is handed to the
                ' common search dialog as its SQL.
                pcstr += "SELECT   CDSL_NOMINEE_RELATIONSHIP_MASTER.cdsl_rel_desc, CDSL_NOMINEE_RELATIONSHIP_MASTER.cdsl_rel_code, "
                pcstr += "CDSL_STATE_MASTER.cdsl_state_code, CDSL_STATE_MASTER.cdsl_state_desc, "
                pcstr += "CDSL_PIN_MASTER.cdsl_pin_code, "
                pcstr += "CDSL_COUNTRY_MASTER.cdsl_country_desc, CDSL_COUNTRY_MASTER.cdsl_country_code, "
                pcstr += "CDSL_CITY_MASTER.cdsl_city_code, CDSL_CITY_MASTER.cdsl_city_desc, "
                pcstr += "CDSL_VTYPE_MASTER.cdsl_vtype_code, CDSL_VTYPE_MASTER.cdsl_vtype_desc "
                pcstr += "FROM  CDSL_NOMINEE_RELATIONSHIP_MASTER CDSL_NOMINEE_RELATIONSHIP_MASTER, CDSL_STATE_MASTER CDSL_STATE_MASTER, "
                pcstr += "CDSL_PIN_MASTER CDSL_PIN_MASTER, "
                pcstr += "CDSL_COUNTRY_MASTER CDSL_COUNTRY_MASTER, "
                pcstr += "CDSL_CITY_MASTER CDSL_CITY_MASTER, "
                pcstr += "CDSL_VTYPE_MASTER CDSL_VTYPE_MASTER "
                If Trim(locontrol.text) <> "" Then
                    ' The filter is added only when the editor holds non-blank text, and single
                    ' quotes are doubled first. For example, the text ab'c becomes LIKE '%ab''c%'.
                    pcstr &= "WHERE (UPPER(TRIM(CDSL_STATE_MASTER.CDSL_STATE_DESC)) LIKE  '%" & Replace(CStr(locontrol.text), "'", "''") & "%')"
                End If


                'assign commom search details to variable 

                Dim frmcommonsearch2 As frmCommonSearch = frmcommonsearch1
                pcSearchrecord = ""
                frmcommonsearch2.pcSearchFormCap = "Search State CDSL"

                frmcommonsearch2.StartPosition = FormStartPosition.CenterParent
                ' The column list is a set of entries separated by "&", each made of "#"-separated
                ' fields, and the search dialog reads it.
                frmcommonsearch2.SearchFiledsList = "CDSL VERTICAL REF CODE#200#0#1#C&" +
                                                "CDSL VERTICAL REF DESCRIPTION#350#0#1#C&" +
                                                "CDSL FROM OFFICE CODE#200#0#0#C&" +
                                                "CDSL TO OFFICE CODE#200#0#0#C&" +
                                                "CDSL FROM OFFICE NAME#200#0#0#C&" +
                                                "CDSL TO OFFICE NAME#200#0#0#C&" +
                                                "CDSL RELATIONSHIP CODE#0#0#0#C&" +
                                                "CDSL PIN CODE#200#0#1#C&" +
                                                "CDSL STATE CODE#200#0#0#C&" +
                                                "CDSL STATE DESCRIPTION#0#0#1#C&" +
                                                "CDSL CITY CODE#200#0#0#C&" +
                                                "CDSL CITY DESCRIPTION#120#0#0#C&" +
                                                "CDSL COUNTRY CODE#0#0#1#C&" +
                                                "CDSL COUNTRY NAME#0#0#0#C&" +
                                                "CDSL VTYPE CODE#0#0#0#C&" +
                                                "CDSL VTYPE DESCRIPTION#0#0#0#C"

                frmcommonsearch2.SearchSQL = pcstr

                Dim pctempobj As String = frmcommonsearch2.ctxtSreachText.Text.ToUpper()
                Dim lcresult As DialogResult = frmcommonsearch2.ShowDialog(Me)
                ' The returned string is split on "&#1&". Field 0 goes to the editor, field 2 to
                ' currentstate and field 1 to currentcity, so "A&#1&B&#1&C" gives editor A,
                ' currentstate C and currentcity B. Fewer than three fields raises an exception
                ' that the inner Catch reports.
                If frmcommonsearch2.pcSearchRetString <> "" Then
                    pcSearchRetArray = Split(frmcommonsearch1.pcSearchRetString, "&#1&", -1, CompareMethod.Text)

                    csdl_state = pcSearchRetArray(0).Trim


                    pin_code = pcSearchRetArray(2).Trim
                    cdsl_Name = pcSearchRetArray(1).Trim
                    locontrol.text = csdl_state

                    'details to be updated in the nominee grid for CDSL 
                    If lcstr = "repolenomstate" Then


                        'pnrowhandle is to get current selected row from grid
                        pnrowhandle = donomcurrentrow

                        ' The values go to the row recorded in donomcurrentrow, not to the focused
                        ' row.
                        grvwcdslnominee.SetRowCellValue(pnrowhandle, "currentstate", pin_code)
                        grvwcdslnominee.SetRowCellValue(pnrowhandle, "currentcity", cdsl_Name)


                    End If

                    'details to be updated in the Guardian grid for CDSL 
                    If lcstr = "repolenomguarstate" Then


                        'pnrowhandle is to get current selected row from grid
                        pnrowhandle = dogurcurrentrow

                        ' The guardian grid is updated in the row recorded in dogurcurrentrow.
                        grvwcdslnmguardian.SetRowCellValue(pnrowhandle, "currentstate", pin_code)
                        grvwcdslnmguardian.SetRowCellValue(pnrowhandle, "currentcity", cdsl_Name)

                    End If
                End If
                ' This clears only the alias. The dialog itself is disposed in the Finally block
                ' below.
                frmcommonsearch2 = Nothing
            Catch ex As System.Exception
                Call sp_ErrorModuleNew(ex, Nothing)
                Exit Try
            Finally
                frmcommonsearch.Dispose()
            End Try
        Catch ex As System.Exception
            ' The outer handler reports exceptions raised outside the inner block, such as a
            ' failure while creating the dialog.
            Call sp_ErrorModuleNew(ex, Nothing)
            Exit Try
        End Try

    End Function

    ''' <summary>
    ''' Runs only when a country editor is left blank. It fetches a country code and writes it to
    ''' the nationality cell of the recorded nominee or guardian row. e.Cancel is never set, so
    ''' leaving the editor is never blocked.
    ''' </summary>
    Private Sub Country_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles repolenomcountry.Validating, repolenomguarcountry.Validating

        Try

            If sender.Text.Trim = "" Then
                Dim pcstr As String = ""
                Dim pcdetailtext As String = ""
                Dim pccountrycode As String = ""
                Dim dtcountry As DataTable = Nothing

                pcstr += ""
                pcstr += ""
                pcstr += ""
                pcstr += ""
                pcstr += ""
                ' When pcEncryptFlag is "Y", a value from Rnd is appended to the query text. The
                ' text is logged at Debug level, encrypted with CommonCryptoEngine.EncryptSql, and
                ' logged again, and fn_GetDataTable gets the same flag.
                If pcEncryptFlag = "Y" Then
                    pcRandomValue = CStr(Rnd())
                    pcstr = pcstr & "" & pcRandomValue
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcstr)
                    pcstr = CCMService.Common.CommonCryptoEngine.EncryptSql(pcstr, "YOUR_SQL_ENCRYPTION_KEY")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcstr)
                End If
                dtcountry = fn_GetDataTable(pcstr, pcEncryptFlag)
                ' When no rows come back, the code stays empty, and that empty value is still
                ' written to the grid below.
                If dtcountry.Rows.Count > 0 Then pccountrycode = dtcountry.Rows(0)("").ToString().Trim()

                Dim pnrowh As Integer = 0
                ' The sender's name decides which grid and which stored row handle receive the
                ' code. A sender with any other name updates neither grid.
                If sender.name = "repolenomcountry" Then
                    pnrowh = donomcurrentrow
                    grvwcdslnominee.SetRowCellValue(pnrowh, "nationality", pccountrycode)
                End If
                If sender.name = "repolenomguarcountry" Then
                    pnrowh = dogurcurrentrow
                    grvwcdslnmguardian.SetRowCellValue(pnrowh, "nationality", pccountrycode)
                End If

            End If
        Catch ex As System.Exception
            Call sp_ErrorModuleNew(ex, Nothing)
        End Try

    End Sub
End Class
