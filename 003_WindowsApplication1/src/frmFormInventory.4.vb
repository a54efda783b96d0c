' Drives an inventory-inward screen. Menu-bar clicks are turned into events. Cancelling reloads
' the list and shows a record again, and a new inward number is proposed from a stored value plus
' one. Entering the last form number expands a from/to range into one grid row per form. Records
' come from a query string built by CLASSFORMINBWOARD.getfrminventory, which takes a mode number
' (3, 4 or 6 here), and run through gobjdataaccess.DataTableFromQuery. The shared field
' gblnEditMode gates the Validating handlers, and Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraPrinting.Native.ExportOptionsPropertiesNames
Imports Oracle.ManagedDataAccess.Client
Imports System.Windows.Forms.AxHost
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Partial Public Class frmFormInventory
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Maps the clicked bar item's Name to one of the form's argument-less events. An item whose
    ''' Name matches none of these is ignored silently, and errors are logged through
    ''' gobjLogin.SubErrorLog instead of propagating.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "ItemAdd" Then
                RaiseEvent AddClicked()
            ElseIf e.Item.Name = "ItemUpdate" Then
                RaiseEvent UpdateClicked()
            ElseIf e.Item.Name = "ItemFind" Then
                RaiseEvent FindClicked()
            ElseIf e.Item.Name = "ItemCancel" Then
                RaiseEvent CancelClicked()
            ElseIf e.Item.Name = "ItemDelete" Then
                RaiseEvent DeleteClicked()
            ElseIf e.Item.Name = "ItemExit" Then
                RaiseEvent ExitClicked()
            ElseIf e.Item.Name = "ItemPrint" Then
                RaiseEvent PrintClicked()
            ElseIf e.Item.Name = "ItemHelp" Then
                RaiseEvent HelpClicked()
            ElseIf e.Item.Name = "ItemSave" Then
                RaiseEvent SaveClicked()
            End If
        Catch ex As Exception
            gobjLogin.SubErrorLog(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Abandons the current edit. It clears and locks the controls and enables every menu item
    ''' except Cancel. It then reloads the list on the same navigator position and shows the record
    ''' named by gstrinvinvwno, or the first row of dt when that is empty.
    ''' </summary>
    Private Sub SubCancel()
        Try
            ' Edit mode is blank while the form is reset, so both Validating handlers return at
            ' once until it is set to "edit" at the end.
            gblnEditMode = ""
            CommonFunction.LD_ClearControls(Me)
            CommonFunction.LD_EnableChange(Me, False)
            Dim Buttonitem As Object
            ' The loop is late-bound over Object, so every bar item must expose Name and Enabled;
            ' only Cancel is disabled.
            For Each Buttonitem In Me.brMainMenu.Items
                If Buttonitem.Name = "ItemCancel" Then
                    Buttonitem.Enabled = False
                Else
                    Buttonitem.Enabled = True
                End If
            Next
            ' The position is saved before fillinventory rebinds the data and restored afterward,
            ' so the navigator stays on the same record.
            lngPosition = DNFillDisplayinventory.Position
            DNFillDisplayinventory.Enabled = True
            fillinventory()
            DNFillDisplayinventory.Position = lngPosition
            grvwinventory.OptionsBehavior.Editable = False
            ' With no remembered inward number, this falls back to the first column of the
            ' form-level dt's first row. An empty dt leaves the cleared controls as they are.
            If gstrinvinvwno = "" Then
                If dt.Rows.Count > 0 Then
                    ShowDetails(dt.Rows(0).Item(0).ToString())
                End If
            Else
                ShowDetails(gstrinvinvwno)
            End If
            gblnEditMode = "edit"
        Catch ex As Exception
            gobjLogin.SubErrorLog(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Proposes the next inward number as the Ninwno value from the mode-3 query plus one, or 1
    ''' when no row or a blank value comes back. Example: "41" gives 42. A non-numeric value makes
    ''' CDbl throw, which is logged, and the textbox keeps its old text.
    ''' </summary>
    Private Sub subnewinvinwno()
        Try
            Dim dt As New DataTable
            Dim str As String = ""
            Dim strParameter As String = ""
            Dim strReturnText As String = ""
            str = CLASSFORMINBWOARD.getfrminventory(gobjLogin.DefaultCompanyCode, 3, "", "", gobjLogin.MappedDatabase)
            ' This local dt shadows the form-level dt, so the list data used by SubCancel is not
            ' replaced.
            dt = gobjdataaccess.DataTableFromQuery(str, gobjLogin.ContainerName, gobjLogin.DataBaseName, gobjLogin.DataBaseQueershaContainer(0), strReturnText, gobjLogin.MappedDatabase)
            If dt.Rows.Count > 0 Then
                strNewInwardNo = dt.Rows(0)("Ninwno").ToString().Trim()
                If strNewInwardNo = "" Then
                    strNewInwardNo = 1
                Else
                    strNewInwardNo = CDbl(strNewInwardNo) + 1
                End If
            Else
                strNewInwardNo = 1
            End If
            ntxtinvinwardno.Text = strNewInwardNo
        Catch ex As Exception
            gobjLogin.SubErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When the form is maximized, the menu form's logo and motto controls are pushed behind their
    ''' siblings. The Minimized/Normal branch does nothing.
    ''' </summary>
    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                frmMenu.PicApexLogo.SendToBack()
                frmMenu.PnlCntrApexlogo.SendToBack()
                frmMenu.lblapexMoto.SendToBack()
                frmMenu.PnlApexMoto.SendToBack()
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            gobjLogin.SubErrorLog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' In edit or save mode, a blank selection shows an error and returns before the series is set.
    ''' Otherwise, the selected value picks the series code.
    ''' </summary>
    Private Sub leactype_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leactype.Validating
        If gblnEditMode = "" Then Exit Sub
        If gblnEditMode = "edit" Or gblnEditMode = "save" Then
            If sender.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("No Data For Selection", "Apex V7" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                sender.Focus()
                Exit Sub
            End If
        End If
        ' 1 gives EV, 2 gives FV, and 4 gives DV. Anything else, including 3 or no value, gives
        ' MV.
        Select Case leactype.EditValue
            Case 1
                ctxtinvinwseries.Text = "EV"
            Case 2
                ctxtinvinwseries.Text = "FV"
            Case 4
                ctxtinvinwseries.Text = "DV"
            Case Else
                ctxtinvinwseries.Text = "MV"
        End Select
    End Sub

    ''' <summary>
    ''' Checks the last form number against the first, then fills the grid with one row per form
    ''' number in the inclusive range.
    ''' </summary>
    Private Sub ntxtinvinwformto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtinvinwformto.Validating
        If gblnEditMode = "" Then Exit Sub
        If sender.EditValue.Trim <> "" Then
            Dim frmfrom As Integer = 0
            Dim frmto As Integer = 0
            Dim formnoprefix As String = ""
            Dim formnoprefixfrom As String = ""
            ' Each form number is split two ways: keeping only digits and dots gives the number,
            ' and removing digits gives the prefix. Example: "AB0095" and "AB0102" give 95, 102
            ' and prefix "AB" for both. Each regex is bounded by a one-second timeout.
            frmfrom = Val(Regex.Replace(ntxtinvinwformfrom.Text, "[^0-9.]", "", RegexOptions.None, TimeSpan.FromSeconds(1)))
            frmto = Regex.Replace(sender.Text, "[^0-9.]", "", RegexOptions.None, TimeSpan.FromSeconds(1))
            formnoprefixfrom = Regex.Replace(ntxtinvinwformfrom.Text, "[0-9]", "", RegexOptions.None, TimeSpan.FromSeconds(1))
            formnoprefix = Regex.Replace(sender.Text, "[0-9]", "", RegexOptions.None, TimeSpan.FromSeconds(1))
            ' Under Option Compare Text the prefixes match case-insensitively, so "ab" equals
            ' "AB".
            If formnoprefixfrom <> formnoprefix Then
                Dim result As DialogResult = XtraMessageBox.Show("From & To Form No Prefix Should be Add Same..", "Apex V7" & Text)
                ntxtinvinwformto.Text = ""
                Dim valshow As Boolean = ntxtinvinwformto.Focus()
                Exit Sub
            End If
            If Val(frmto) < Val(frmfrom) Then
                Dim result As DialogResult = XtraMessageBox.Show("To Form Number Should be greater than From Form Number", "Apex V7" & Text)
                ntxtinvinwformto.Text = ""
                Dim valshow As Boolean = ntxtinvinwformto.Focus()
                Exit Sub
            End If
            ' Ranges up to 10000 apart are accepted, so at most 10001 rows are generated.
            If Val(frmto) - Val(frmfrom) > 10000 Then
                XtraMessageBox.Show("Total Number of Form To Number - From Number Should be Not Greater Than 10000" & " ", "Apex V7" & Text)
                ntxtinvinwformto.Text = ""
                ntxtinvinwformto.Focus()
                Exit Sub
            End If
            ' The total is inclusive: 95 to 102 gives 8 forms.
            ntxtinvinwtotalforms.Text = frmto - frmfrom + 1
            ntxtinvinwtotalforms.Enabled = False
            grvwinventory.OptionsBehavior.Editable = True
            ' The grid is unbound and fillnforminvinwinventory is called before rows are added.
            ' Cells are then written by row handle i, so row i of this loop must be the grid's row
            ' i.
            grconinventory.DataSource = Nothing
            fillnforminvinwinventory()
            Dim iform As Integer = frmfrom
            For i As Integer = 0 To ntxtinvinwtotalforms.Text - 1
                ' Zero-pads each number to the digit width of the first form number, then puts the
                ' prefix back. Example: the width of "0095" is 4, so 96 becomes "0096" and then
                ' "AB0096". A number already that wide gets no padding.
                Dim iLen As Integer = Len(Regex.Replace(ntxtinvinwformfrom.Text, "[^0-9.]", "", RegexOptions.None, TimeSpan.FromSeconds(1)).Trim())
                Dim ilastform As Integer = Len(iform.ToString().Trim())
                Dim icount As Integer = iLen - ilastform
                Dim ipreForm As String = ""
                If icount > 0 Then
                    For j As Integer = 0 To icount - 1
                        ipreForm = ipreForm & "0"
                    Next
                End If

                If ipreForm <> "" Then
                    ipreForm = ipreForm & iform
                Else
                    ipreForm = iform
                End If
                If formnoprefix <> "" Then
                    ipreForm = formnoprefix & ipreForm
                End If
                With grvwinventory

                    .AddNewRow()
                    ' Each generated row gets a serial number from 1, tax percent 0 and the inward
                    ' date text, plus fixed values 1, Y and 1 in Vtbflg, isactive and Cbrcd.
                    .SetRowCellValue(i, "Ntaxpc", 0)
                    .SetRowCellValue(i, "Nslno", i + 1)
                    .SetRowCellValue(i, "Vnfrmno", ipreForm)
                    .SetRowCellValue(i, "Dtxinvdate", ddpinvinward.Text)
                    .SetRowCellValue(i, "Vtbflg", "1")
                    .SetRowCellValue(i, "isactive", "Y")
                    .SetRowCellValue(i, "Cbrcd", "1")
                End With
                iform = iform + 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Loads one inward record with two queries. Mode 4 returns the detail rows, which become the
    ''' grid source; their first row fills the header controls. Mode 6 returns the form range, from
    ''' which the total is recomputed. A missing or empty mode-4 result calls
    ''' fillnforminvinwinventory instead, and the grid is left read-only either way.
    ''' </summary>
    Private Sub ShowDetails(ByVal strInwardNo As String)
        Try
            Dim str As String = ""
            Dim dt As DataTable
            Dim strReturnText As String = ""
            ' Clearing first keeps fields that neither query fills from showing the previous
            ' record.
            CommonFunction.LD_ClearControls(Me)
            str = CLASSFORMINBWOARD.getfrminventory(gobjLogin.DefaultCompanyCode, 4, strInwardNo, "", gobjLogin.MappedDatabase)

            dt = gobjdataaccess.DataTableFromQuery(str, gobjLogin.ContainerName, gobjLogin.DataBaseName, gobjLogin.DataBaseQueershaContainer(0), strReturnText, gobjLogin.MappedDatabase)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ntxtinvinwardno.Text = strInwardNo
                    grconinventory.DataSource = Nothing
                    grconinventory.DataSource = dt.DefaultView
                    ntxtinvinwardno.Text = strInwardNo
                    ' The document type is always EV here, while the series comes from Vserial
                    ' instead of being derived from the account type.
                    ctxtinvinwdoctype.Text = "EV"
                    ctxtinvinwseries.Text = dt.Rows(0)("Vserial").ToString().Trim
                    ddpinvinward.Text = dt.Rows(0)("Dtxinvdate")
                    leactype.EditValue = dt.Rows(0)("Nactpk")
                Else
                    fillnforminvinwinventory()
                End If
            Else
                fillnforminvinwinventory()
            End If
            dt = Nothing
            ' The same local dt is reused for the range query.
            str = CLASSFORMINBWOARD.getfrminventory(gobjLogin.DefaultCompanyCode, 6, strInwardNo, "", gobjLogin.MappedDatabase)
            dt = gobjdataaccess.DataTableFromQuery(str, gobjLogin.ContainerName, gobjLogin.DataBaseName, gobjLogin.DataBaseQueershaContainer(0), strReturnText, gobjLogin.MappedDatabase)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ntxtinvinwformfrom.Text = dt.Rows(0)("Vnfrmfrom").ToString()
                    ntxtinvinwformto.Text = dt.Rows(0)("Vnfrmto").ToString()
                    If ntxtinvinwformfrom.Text.Trim() <> "" And ntxtinvinwformto.Text.Trim() <> "" Then
                        ' The total is set only when both ends are non-blank. It is computed
                        ' inclusively from the digit parts, so "AB0095" to "AB0102" gives 8.
                        ntxtinvinwtotalforms.Text = Val(Regex.Replace(ntxtinvinwformto.Text, "[^0-9.]", "", RegexOptions.None, TimeSpan.FromSeconds(1))) - Val(Regex.Replace(ntxtinvinwformfrom.Text, "[^0-9.]", "", RegexOptions.None, TimeSpan.FromSeconds(1))) + 1
                    End If
                End If
            End If
            dt = Nothing
            grvwinventory.OptionsBehavior.Editable = False
        Catch ex As Exception
            gobjLogin.SubErrorLog(ex, Me)
        End Try
    End Sub

End Class
