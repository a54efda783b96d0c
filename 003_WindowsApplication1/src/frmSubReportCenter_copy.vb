' Builds and handles DevExpress grid context menus for report screens. It hides menu items by
' caption, adds layout save and restore, column editing and grid-line toggles, and runs menu items
' by position from Ctrl or Alt function keys. The owner must first set the report id, XML file
' name, report name, current grid view and MDI parent, because the handlers read those fields.
' Restoring a layout calls GetDefaultLayout, which writes the stored layout bytes from
' tblCcmLayout to a local XML file and raises LoadLayout; this class's own handler then applies
' that file to the current grid. Column and grid-line changes go back to the owner through the
' NewcolumnName and ShowGridLines events. Option Compare Text makes every = comparison on strings
' here case-insensitive.
Option Compare Text
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors

Public Class clsShortCutMenu
    Private mcClientCode As String
    Private mdReportDate As Date
    Private mcExchange As String
    Private mnReportid As Integer
    Private moMdiForm As Form
    Private mcXmlFileName As String
    Private mccolunmName As String
    Private mcreportname As String
    Private moCaption As String
    ''' <summary>
    ''' Name of the last restored layout file, relative to gcLocalOutPutFolder; an empty name means
    ''' no file was produced.
    ''' </summary>
    Private mcFile As String = ""
    ''' <summary>
    ''' Last grid-line message, in the form "caption¥1" or "caption¥0".
    ''' </summary>
    Private mcShowGridLines As String = String.Empty
    ''' <summary>
    ''' Current grid-line state; it sets the check marks when the menu is built, and
    ''' mnuShowGridLines flips it.
    ''' </summary>
    Public HorizontalLine As Boolean = True
    Public VerticalLine As Boolean = True
    ''' <summary>
    ''' Name of the layout in use; its entry is checked in the Restore Layout submenu.
    ''' GetDefaultLayout and the add-column dialog set it.
    ''' </summary>
    Public LayoutName As String
    ''' <summary>
    ''' Set by GetDefaultLayout to True only when the found row's cIsdefault is "Y".
    ''' </summary>
    Public IsDefaultLayout As Boolean

    Public DatatableCap As New DataTable

    ''' <summary>
    ''' Handled by clsShortCutMenu_LoadLayout in this class, which applies the file to
    ''' mccurrentgrid.
    ''' </summary>
    Public Event LoadLayout(ByVal LayoutFile As String)
    Public Event GetLayoutName(ByVal LayoutFileName As String)
    Public Event NewcolumnName(ByVal Column As String)
    ''' <summary>
    ''' Carries the mcShowGridLines message.
    ''' </summary>
    Public Event ShowGridLines(ByVal ShowGrid As String)

    ''' <summary>
    ''' Grid view that restored layouts are applied to; it must be set through pccurrentgrid before
    ''' a restore is chosen.
    ''' </summary>
    Private mccurrentgrid As DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub sbSetMDIForm(ByVal poMdiForm As Form)
        moMdiForm = poMdiForm
    End Sub

    Public Property pcExchangeProperty() As String
        Get
            pcExchangeProperty = mcExchange
        End Get
        Set(ByVal vNewValue As String)
            ' The property setters skip the assignment when the value is unchanged; there is no
            ' other side effect either way.
            If mcExchange = vNewValue Then Exit Property
            mcExchange = vNewValue
        End Set
    End Property

    Public Property pdReportDateProperty() As Date
        Get
            pdReportDateProperty = mdReportDate
        End Get
        Set(ByVal vNewValue As Date)
            If mdReportDate = vNewValue Then Exit Property
            mdReportDate = vNewValue
        End Set
    End Property

    Public Property pcClientCodeProperty() As String
        Get
            pcClientCodeProperty = mcClientCode
        End Get
        Set(ByVal vNewValue As String)
            If mcClientCode = vNewValue Then Exit Property
            mcClientCode = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Exposed as String but stored as Integer, so the setter converts the value and a non-numeric
    ''' string throws an InvalidCastException.
    ''' </summary>
    Public Property pnReportId As String
        Get
            pnReportId = mnReportid
        End Get
        Set(ByVal Value As String)
            If mnReportid = Value Then Exit Property
            mnReportid = Value
        End Set
    End Property

    Public Property pcXmlFileName() As String
        Get
            pcXmlFileName = mcXmlFileName
        End Get
        Set(ByVal vNewValue As String)
            If mcXmlFileName = vNewValue Then Exit Property
            mcXmlFileName = vNewValue
        End Set
    End Property
    Public Property pcReportName() As String
        Get
            pcReportName = mcreportname
        End Get
        Set(ByVal vNewValue As String)
            If mcreportname = vNewValue Then Exit Property
            mcreportname = vNewValue
        End Set
    End Property
    Public Property pcColumnName() As String
        Get
            pcColumnName = mccolunmName
        End Get
        Set(ByVal vNewValue As String)
            If mccolunmName = vNewValue Then Exit Property
            mccolunmName = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other setters, this one always assigns.
    ''' </summary>
    Public Property pccurrentgrid() As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            pccurrentgrid = mccurrentgrid
        End Get
        Set(ByVal vNewValue As DevExpress.XtraGrid.Views.Grid.GridView)
            mccurrentgrid = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Builds a new GridViewMenu for the view and hides each item whose caption, with "&amp;"
    ''' removed, contains pcMenuName, also with "&amp;" removed. For example, "&amp;Trades" hides
    ''' both "Trades" and "Open Trades". IndexOf is case-sensitive despite Option Compare Text. An
    ''' empty pcMenuName matches at index 0, so it hides every item.
    ''' </summary>
    Public Function fnCreateSubMenu(pcMenuName As String, poGridView As DevExpress.XtraGrid.Views.Grid.GridView) As DevExpress.XtraGrid.Menu.GridViewMenu
        Dim loSubMenu As New DevExpress.XtraGrid.Menu.GridViewMenu(poGridView)

        For lnItem = 0 To loSubMenu.Items.Count - 1
            Debug.Print(loSubMenu.Items(lnItem).Caption.Replace("&", ""))
            If loSubMenu.Items(lnItem).Caption.Replace("&", "").IndexOf(pcMenuName.Replace("&", ""), 0) >= 0 Then
                loSubMenu.Items(lnItem).Visible = False
            Else
                loSubMenu.Items(lnItem).Visible = True
            End If
        Next

        Return loSubMenu
    End Function

    ''' <summary>
    ''' Adds these items, in this order, to the menu passed in and returns that same menu: Save
    ''' Layout, a Restore Layout submenu, Add/Edit/Delete Column and a Grid Lines submenu. Restore
    ''' Layout lists the current user's saved layouts for mnReportid and checks the one named
    ''' LayoutName.
    ''' </summary>
    Public Function fnCreateLayoutMenu(poGridView As DevExpress.XtraGrid.Views.Grid.GridView, ByRef poLayoutMenu As DevExpress.XtraGrid.Menu.GridViewMenu) As DevExpress.XtraGrid.Menu.GridViewMenu
        Dim loSubMenu As New DevExpress.Utils.Menu.DXSubMenuItem
        Dim lcSqlStatement As String = ""
        Dim lcErrorMsg As String = ""
        Dim loLayoutCa As New DataTable
        Dim llhaveDefault As Boolean = False

        loSubMenu.Caption = "Restore Layout"
        loSubMenu.Visible = True

        Try
            lcSqlStatement = ""
            lcSqlStatement += " Select tblCcmLayout.cReportname ,tblCcmLayout.Creportlayout"
            lcSqlStatement += " From tblCcmLayout tblCcmLayout "
            ' The user id is upper-cased and its single quotes are doubled so it stays inside the
            ' SQL literal. The integer report id is appended directly.
            lcSqlStatement += " Where cOperator = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'"
            lcSqlStatement += " And  nReportcode = " & mnReportid
            loLayoutCa = LD_DataTable(lcSqlStatement, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)
            If loLayoutCa.Rows.Count > 0 Then
                For i = 0 To loLayoutCa.Rows.Count - 1
                    ' A Nothing value is turned into an empty string so that the comparison below
                    ' is defined.
                    If LayoutName Is Nothing Then LayoutName = String.Empty
                    ' The trimmed database name is compared case-insensitively because of Option
                    ' Compare Text.
                    If LayoutName = loLayoutCa.Rows(i).Item("creportname").ToString.Trim Then
                        loSubMenu.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem(loLayoutCa.Rows(i).Item("creportname"), True, Nothing, AddressOf mnuRestoreLayout))
                        llhaveDefault = True
                    Else
                        loSubMenu.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem(loLayoutCa.Rows(i).Item("creportname"), False, Nothing, AddressOf mnuRestoreLayout))
                    End If
                Next
            End If
            ' "Default" is inserted after the loop at index 0, so it is listed first. It is
            ' checked only when no saved layout matched LayoutName.
            If llhaveDefault Then
                loSubMenu.Items.Insert(0, New DevExpress.Utils.Menu.DXMenuCheckItem("Default", False, Nothing, AddressOf mnuRestoreLayout))
            Else
                loSubMenu.Items.Insert(0, New DevExpress.Utils.Menu.DXMenuCheckItem("Default", True, Nothing, AddressOf mnuRestoreLayout))
            End If
            poLayoutMenu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Save Layout", AddressOf mnuSaveLayout))
            poLayoutMenu.Items.Add(loSubMenu)
            poLayoutMenu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Add/Edit/Delete Column", AddressOf mnuAddColumn))

            '----Show gridlines
            Dim loShowGridlines As New DevExpress.Utils.Menu.DXSubMenuItem
            loShowGridlines.Caption = "Grid Lines"
            loShowGridlines.BeginGroup = True
            If VerticalLine = True Then
                loShowGridlines.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem("Vertical Lines", True, Nothing, AddressOf mnuShowGridLines))
            Else
                loShowGridlines.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem("Vertical Lines", False, Nothing, AddressOf mnuShowGridLines))
            End If
            If HorizontalLine = True Then
                loShowGridlines.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem("Horizontal Lines", True, Nothing, AddressOf mnuShowGridLines))
            Else
                loShowGridlines.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem("Horizontal Lines", False, Nothing, AddressOf mnuShowGridLines))
            End If
            poLayoutMenu.Items.Add(loShowGridlines)
            poLayoutMenu.BeginGroup = True
            '-- end gridnlines
        Catch ex As Exception
            ' If an exception occurs, the items already added stay in place and the partly filled
            ' menu is still returned.
            Call CatchOperations(ex, Me)
        End Try

        Return poLayoutMenu
    End Function

    ''' <summary>
    ''' Opens FrmLayout modelessly as an MDI child of moMdiForm. The calls to Trim throw a
    ''' NullReferenceException if pcXmlFileName or pcReportName was never set.
    ''' </summary>
    Private Sub mnuSaveLayout(sender As Object, e As EventArgs)
        Dim loSaveL As FrmLayout = New FrmLayout
        loSaveL.MdiParent = moMdiForm
        With loSaveL
            .ReportId = mnReportid
            .XmlFileName = mcXmlFileName.Trim
            .reportName = mcreportname.Trim
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Shows FrmAddColumn modally and then reads its controls into a tilde-joined string:
    ''' column~caption~width~summary~type, for example "Qty~Quantity~80~Sum~Numeric". The event is
    ''' raised only when the dialog reports AddColumnSave, but LayoutName is updated either way.
    ''' </summary>
    Private Sub mnuAddColumn(sender As Object, e As EventArgs)
        Dim cCol As String
        Dim loFrmAddC As New FrmAddColumn

        loFrmAddC.pnReportId = mnReportid
        loFrmAddC.StartPosition = FormStartPosition.CenterScreen
        loFrmAddC.ShowDialog()
        cCol = loFrmAddC.cBoColumnName.Text + "~" + loFrmAddC.cTxtCaption.Text + "~" + _
            loFrmAddC.nTxtWidth.Text + "~" + (loFrmAddC.cBoSummary.Text).Trim + "~" + loFrmAddC.cBocolumnType.Text
        LayoutName = loFrmAddC.cBoLayoutName.Text
        If loFrmAddC.AddColumnSave Then
            RaiseEvent NewcolumnName(cCol)
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so its values are read
        ' first and it is disposed here.
        loFrmAddC.Close()
        loFrmAddC.Dispose()

    End Sub
    ''' <summary>
    ''' The clicked item's caption is passed unchanged as the layout name, so the "Default" item
    ''' looks up a layout named "Default" for this user. The event is skipped when no file was
    ''' written.
    ''' </summary>
    Private Sub mnuRestoreLayout(sender As Object, e As EventArgs)
        mcFile = GetDefaultLayout(mnReportid, sender.caption)
        If Not mcFile.Trim = "" Then
            RaiseEvent LoadLayout(mcFile)
        End If
    End Sub

    Private Sub mnuMargCalClick(sender As Object, e As EventArgs)
        MsgBox("Margin Calculator Not ready on Short Cut now ")
    End Sub
    ''' <summary>
    ''' Scans the rows in order and stops at the first one whose cell in pcFieldName equals
    ''' pcFieldValue (case-insensitive). That row is selected in multi-select views, otherwise
    ''' focused, and then scrolled to the top. DBNull cells are skipped before the comparison
    ''' because comparing DBNull with a string throws. If no row matches, the view is left
    ''' unchanged.
    ''' </summary>
    Public Sub SetDefaultRow(ByRef prvCurrentView As DevExpress.XtraGrid.Views.Grid.GridView, pcFieldName As String, pcFieldValue As String)
        Dim lnCount As Integer
        For lnCount = 0 To prvCurrentView.RowCount - 1
            If Not IsDBNull(prvCurrentView.GetRowCellValue(lnCount, pcFieldName)) AndAlso prvCurrentView.GetRowCellValue(lnCount, pcFieldName) = pcFieldValue Then
                If prvCurrentView.OptionsSelection.MultiSelect Then
                    prvCurrentView.SelectRow(lnCount)
                Else
                    prvCurrentView.FocusedRowHandle = lnCount
                End If

                prvCurrentView.TopRowIndex = lnCount
                Exit Sub
            End If
        Next lnCount
    End Sub

    ''' <summary>
    ''' Each Case expression combines the key with a Boolean modifier in a bitwise And, with True as
    ''' -1. The result is the key code when the modifier is held and zero otherwise, so Ctrl+F2 maps
    ''' to item 0 and Alt+F7 to item 14, with F4 skipped. The first matching case wins, so
    ''' Ctrl+Alt+F2 goes to item 0. The menu must have an item at each index used. An item is not
    ''' clicked when its caption equals pcMenuName; here "&amp;" is not stripped, unlike in
    ''' fnCreateSubMenu.
    ''' </summary>
    Public Sub sbCallKeyPress(ByVal sender As DevExpress.XtraGrid.Menu.GridViewMenu, ByRef e As System.Windows.Forms.KeyEventArgs, ByVal pcMenuName As String)

        Select Case e.KeyCode
            Case Keys.F2 And e.Control
                If Not sender.Items(0).Caption = pcMenuName Then
                    sender.Items(0).GenerateClickEvent()
                End If

            Case Keys.F3 And e.Control
                If Not sender.Items(1).Caption = pcMenuName Then
                    sender.Items(1).GenerateClickEvent()
                End If

            Case Keys.F5 And e.Control
                If Not sender.Items(2).Caption = pcMenuName Then
                    sender.Items(2).GenerateClickEvent()
                End If

            Case Keys.F6 And e.Control
                If Not sender.Items(3).Caption = pcMenuName Then
                    sender.Items(3).GenerateClickEvent()
                End If

            Case Keys.F7 And e.Control
                If Not sender.Items(4).Caption = pcMenuName Then
                    sender.Items(4).GenerateClickEvent()
                End If

            Case Keys.F8 And e.Control
                If Not sender.Items(5).Caption = pcMenuName Then
                    sender.Items(5).GenerateClickEvent()
                End If

            Case Keys.F9 And e.Control
                If Not sender.Items(6).Caption = pcMenuName Then
                    sender.Items(6).GenerateClickEvent()
                End If

            Case Keys.F10 And e.Control
                If Not sender.Items(7).Caption = pcMenuName Then
                    sender.Items(7).GenerateClickEvent()
                End If

            Case Keys.F11 And e.Control
                If Not sender.Items(8).Caption = pcMenuName Then
                    sender.Items(8).GenerateClickEvent()
                End If

            Case Keys.F12 And e.Control
                If Not sender.Items(9).Caption = pcMenuName Then
                    sender.Items(9).GenerateClickEvent()
                End If

            Case Keys.F2 And e.Alt
                If Not sender.Items(10).Caption = pcMenuName Then
                    sender.Items(10).GenerateClickEvent()
                End If

            Case Keys.F3 And e.Alt
                If Not sender.Items(11).Caption = pcMenuName Then
                    sender.Items(11).GenerateClickEvent()
                End If

            Case Keys.F5 And e.Alt
                If Not sender.Items(12).Caption = pcMenuName Then
                    sender.Items(12).GenerateClickEvent()
                End If

            Case Keys.F6 And e.Alt
                If Not sender.Items(13).Caption = pcMenuName Then
                    sender.Items(13).GenerateClickEvent()
                End If

            Case Keys.F7 And e.Alt
                If Not sender.Items(14).Caption = pcMenuName Then
                    sender.Items(14).GenerateClickEvent()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Writes the stored layout to gcLocalOutPutFolder and returns the file name without the
    ''' folder, or "" when nothing was written. A blank name selects by report id only, for any
    ''' operator, and uses the first row. A named lookup also filters by layout name and the current
    ''' user. The file name is built from the user id, "LoadFile", the layout name, the report id
    ''' and ".xml"; for example, user "ab", layout "Mine" and id 12 give "abLoadFileMine12.xml".
    ''' </summary>
    Public Function GetDefaultLayout(ByVal p_nReportid As Integer, p_clayoutname As String)
        Dim lcSqlStatement As String
        Dim lcEmsg As String = ""
        Dim lcLayoutName As String = gcUserId.Trim & "LoadFile" & p_clayoutname & p_nReportid & ".xml"
        Dim loLayout As DataTable
        Dim lcFileName As System.IO.FileStream
        LayoutName = ""
        ' LayoutName takes the requested name even when no layout is found.
        LayoutName = p_clayoutname
        If p_clayoutname.Trim = "" Then
            lcSqlStatement = ""
            lcSqlStatement += " Select tblCcmLayout.cReportlayout,tblCcmLayout.cIsdefault "
            lcSqlStatement += " from tblCcmLayout tblCcmLayout "
            lcSqlStatement += " Where nReportcode =" & p_nReportid
        Else
            lcSqlStatement = ""
            lcSqlStatement += " Select tblCcmLayout.cReportlayout,tblCcmLayout.cIsdefault "
            lcSqlStatement += " from tblCcmLayout tblCcmLayout "
            lcSqlStatement += " Where nReportcode =" & p_nReportid
            lcSqlStatement += " and cReportname ='" & p_clayoutname.Trim.Replace("'", "''") & "'"
            lcSqlStatement += " and cOperator = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'"
        End If

        loLayout = New DataTable
        ' FileMode.Create truncates any existing file with this name before the query runs. It is
        ' opened outside the Try, so a failure here leaves nothing to close.
        lcFileName = New IO.FileStream(gcLocalOutPutFolder + "\" + lcLayoutName, IO.FileMode.Create)
        Try
            loLayout = LD_DataTable(lcSqlStatement, gcUserId, gcUserPass, gcDataString(0), lcEmsg)
            IsDefaultLayout = False
            If loLayout.Rows.Count > 0 Then
                ' Column 1 is cIsdefault and column 0 is the layout data, following the SELECT
                ' order. The data must convert to a byte array.
                IsDefaultLayout = IIf(loLayout.Rows(0).Item(1) = "Y", True, False)
                Dim BASE_MESSAGE() As Byte = loLayout.Rows(0).Item(0)
                lcFileName.Write(BASE_MESSAGE, 0, BASE_MESSAGE.Length)
            End If
            ' If no row was found, the file stays empty and the empty name tells callers to skip
            ' loading it.
            If lcFileName.Length = 0 Then lcLayoutName = ""
        Finally
            ' The file is closed even if the query or the write fails; the exception still reaches
            ' the caller.
            lcFileName.Close()
        End Try
        Return lcLayoutName
    End Function

    ''' <summary>
    ''' Flips the flag that matches the clicked caption, then reports the item's Checked state as 1
    ''' or 0, for example "Vertical Lines¥0".
    ''' </summary>
    Private Sub mnuShowGridLines(sender As Object, e As EventArgs)
        If sender.caption = "Vertical Lines" Then
            If VerticalLine = True Then
                VerticalLine = False
            Else
                VerticalLine = True
            End If
        End If
        If sender.caption = "Horizontal Lines" Then
            If HorizontalLine Then
                HorizontalLine = False
            Else
                HorizontalLine = True
            End If
        End If
        If sender.checked Then
            mcShowGridLines = sender.caption & "¥1"
        Else
            mcShowGridLines = sender.caption & "¥0"
        End If
        RaiseEvent ShowGridLines(mcShowGridLines)
    End Sub

    ''' <summary>
    ''' Joins the folder and file name with "/", while GetDefaultLayout uses "\"; Windows file APIs
    ''' accept both. mccurrentgrid must already be set.
    ''' </summary>
    Private Sub clsShortCutMenu_LoadLayout(LayoutFile As String) Handles Me.LoadLayout
        mccurrentgrid.RestoreLayoutFromXml(gcLocalOutPutFolder + "/" + LayoutFile)
    End Sub
End Class


Public Class clsSign

End Class
