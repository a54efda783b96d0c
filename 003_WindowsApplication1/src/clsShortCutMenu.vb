' Builds and handles the right-click menu for a report's DevExpress grid view, using saved layouts
' from the T_Report_layout table. fnCreateLayoutMenu adds Save Layout, a Layout submenu with one
' check item per stored layout plus Default, Reset Layout and a Grid Layout submenu to a menu the
' caller supplies. Choosing a layout runs LayoutChangeClick, which calls GetDefaultLayout to write
' the stored layout bytes to an XML file under the temp path and then raises LoadLayout. This
' class handles that event itself and restores the grid held in pccurrentgrid, so that grid must
' be set first. Option Compare Text makes every "=" string comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.Utils.Menu
Imports System.Data.OleDb
Imports System.IO
Imports System.Data
Imports CCMService.Common


Public Class clsShortCutMenu
    'Inherits System.Windows.Forms.Form

    Dim moMdiForm As Form
    Private mcClientCode As String
    Private mdReportDate As Date
    Private mcExchange As String
    ''' <summary>
    ''' Used in the SQL text and in layout file names. It is set through pnReportId, which is typed
    ''' String, so each assignment is converted to Integer and a non-numeric string throws
    ''' InvalidCastException.
    ''' </summary>
    Private mnReportId As Integer
    Private mcXMLFileName As String
    Private mcReportName As String
    Private mcColType As String
    Private mcColName As String
    ''' <summary>
    ''' Holds the relative file name returned by GetDefaultLayout; an empty value means no stored
    ''' layout bytes were found.
    ''' </summary>
    Private mcLayOutFileName As String = ""
    Private mcColvisible As String = String.Empty
    ''' <summary>
    ''' Sets the starting check state of the Horizontal Lines item, and is flipped each time that
    ''' item is clicked.
    ''' </summary>
    Public HorizontalLine As Boolean = True
    Public VerticalLine As Boolean = True
    Private mpovGrid As GridView
    ''' <summary>
    ''' Marks which stored layout is shown as checked in fnCreateLayoutMenu. GetDefaultLayout and
    ''' NewColumn overwrite it.
    ''' </summary>
    Public LayoutName As String
    Public IsDefaultLayout As Boolean
    Public DatatableCap As New DataTable
    ''' <summary>
    ''' This class handles its own LoadLayout event (see fmCCMMDIForm_Layoutdeleted) as well as
    ''' raising it to outside subscribers.
    ''' </summary>
    Public Event LoadLayout(ByVal LayoutFile As String)
    Public Event GetLayoutName(ByVal LayoutFileName As String)
    Public Event NewcolumnName(ByVal Column As String)
    Public Event ShowGridLines(ByVal ShowGrid As String)

    Public Sub sbSetMDIForm(ByVal poMdiForm As Form)
        moMdiForm = poMdiForm
    End Sub
    Public Property pcExchangeProperty() As String
        Get
            Return mcExchange
        End Get
        Set(ByVal value As String)
            ' Under Option Compare Text, a value that differs only in case counts as equal and is
            ' ignored, so setting "nse" when "NSE" is stored keeps "NSE". The other setters follow
            ' the same rule.
            If mcExchange = value Then
                Return
            End If
            mcExchange = value
        End Set
    End Property
    Public Property pdReportDateProperty() As Date
        Get
            Return mdReportDate
        End Get
        Set(ByVal value As Date)
            If mdReportDate = value Then
                Return
            End If
            mdReportDate = value
        End Set
    End Property

    Public Property pcClientCodeProperty() As String
        Get
            Return mcClientCode
        End Get
        Set(ByVal value As String)
            If mcClientCode = value Then
                Return
            End If
            mcClientCode = value
        End Set
    End Property
    Public Property pnReportId() As String
        Get
            Return mnReportId
        End Get
        Set(ByVal value As String)
            ' The String value is compared with the Integer field and then stored in it, both by
            ' implicit conversion.
            If mnReportId = value Then
                Return
            End If
            mnReportId = value
        End Set
    End Property
    Public Property pcXmlFileName() As String
        Get
            Return mcXMLFileName
        End Get
        Set(ByVal value As String)
            If mcXMLFileName = value Then
                Return
            End If
            mcXMLFileName = value
        End Set
    End Property
    Public Property pcReportName() As String
        Get
            Return mcReportName
        End Get
        Set(ByVal value As String)
            If mcReportName = value Then
                Return
            End If
            mcReportName = value
        End Set
    End Property
    Public Property pcColumnName() As String
        Get
            Return mcColName
        End Get
        Set(ByVal value As String)
            If mcColName = value Then
                Return
            End If
            mcColName = value
        End Set
    End Property

    Public Property pccurrentgrid() As GridView
        Get
            Return mpovGrid
        End Get
        Set(ByVal value As GridView)
            mpovGrid = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a new menu for the view in which each item is hidden whose caption, with "&amp;"
    ''' mnemonic markers removed, contains pcMenuName; every other item is made visible. For
    ''' example, "&amp;Layout" hides "Save &amp;Layout". An empty name matches and hides every item.
    ''' </summary>
    Public Function fnCreateSubMenu(ByVal pcMenuName As String, ByVal poGridView As GridView) As GridViewMenu

        Dim roGridMenu As GridViewMenu
        Dim rnCntr As Integer

        roGridMenu = New GridViewMenu(poGridView)
        For rnCntr = 0 To roGridMenu.Items.Count - 1
            ' Debug.Print only produces output in builds where DEBUG is defined.
            Debug.Print(roGridMenu.Items.Item(rnCntr).Caption.Replace("&", ""))
            ' String.IndexOf is not affected by Option Compare Text, so this substring match stays
            ' case-sensitive.
            If roGridMenu.Items.Item(rnCntr).Caption.Replace("&", "").IndexOf(pcMenuName.Replace("&", ""), 0) >= 0 Then
                roGridMenu.Items.Item(rnCntr).Visible = False
            Else
                roGridMenu.Items.Item(rnCntr).Visible = True
            End If
        Next

        Return roGridMenu

    End Function

    ''' <summary>
    ''' Adds items to the menu passed in and returns that same instance. The order of the added
    ''' items is Save Layout, Layout, Reset Layout, then Grid Layout.
    ''' </summary>
    Public Function fnCreateLayoutMenu(ByVal poGridView As GridView, ByRef poLayoutMenu As GridViewMenu) As GridViewMenu

        Dim roLayoutItem As DXSubMenuItem = New DXSubMenuItem
        Dim rcSQLString As String = ""
        Dim rdtTable As DataTable = New DataTable
        Dim retVal As Boolean = False

        roLayoutItem.Caption = "&Layout"
        roLayoutItem.Visible = True

        Dim rcErrMsg As String = ""

        Try
            rcSQLString = ""
            rcSQLString += "SELECT ReportLayoutXML, IsDefaultLayout, LayoutName "
            rcSQLString += "FROM T_Report_layout "
            ' The client code is trimmed and upper-cased, and its quotes are doubled so it stays
            ' inside the SQL string literal.
            rcSQLString = rcSQLString & "WHERE ClientCode='" & goCurrentUser.pcClientCodeProperty.Trim.ToUpper().Replace("'", "''") & "' "
            ' Uses the field set through pnReportId, which must be assigned before the menu is
            ' built.
            rcSQLString = rcSQLString & "and ReportId=" & mnReportId

            ' For the managed ODP.NET driver, a clause with a random token from Rnd(), a Single in
            ' [0,1), is appended. The query is then passed through CommonCryptoEngine.EncryptSql,
            ' and its text is logged before and after that call.
            If goCurrentUser.pcDBDriverProperty = "ODP.NET, Managed Driver" Then
                goCurrentUser.pcEncrToken = Rnd()
                rcSQLString = rcSQLString & "and TokenNo='" & goCurrentUser.pcEncrToken
                Logger.WriteLog(LogCategory.Debug, "Select from grid layout before Encrypt>>" & rcSQLString)
                rcSQLString = CommonCryptoEngine.EncryptSql(rcSQLString, "Select_from_grid_layout")
                Logger.WriteLog(LogCategory.Debug, "Select from grid layout after Encrypt>>" & rcSQLString)
            End If

            rdtTable = goDBOperation.fnGetTableRecords(rcSQLString, goCurrentUser.pcClientCodeProperty, goCurrentUser.pcDBConnParamProperty, goCurrentUser.pcDBConnStrings(0), rcErrMsg, goCurrentUser.pcDBDriverProperty)

            Dim rsubGridLayoutItem As DXSubMenuItem
            If rdtTable.Rows.Count > 0 Then

                For rnCntr As Integer = 0 To rdtTable.Rows.Count - 1

                    ' Under Option Compare Text this match ignores case, so a LayoutName of
                    ' "monthly" checks a stored row named "Monthly". Every row with a matching
                    ' name is checked.
                    If LayoutName Is Nothing Then
                        LayoutName = String.Empty
                    End If
                    If LayoutName = rdtTable.Rows(rnCntr).Item("LayoutName").ToString.Trim() Then

                        Dim rnIndex As Integer = roLayoutItem.Items.Add(New DXMenuCheckItem(CStr(rdtTable.Rows(rnCntr).Item("LayoutName")), True, Nothing, New EventHandler(AddressOf LayoutChangeClick)))
                        retVal = True
                    Else
                        Dim rnIndex As Integer = roLayoutItem.Items.Add(New DXMenuCheckItem(CStr(rdtTable.Rows(rnCntr).Item("LayoutName")), False, Nothing, New EventHandler(AddressOf LayoutChangeClick)))
                    End If

                Next

            End If

            ' Default goes at position 0 and is checked only when no stored name matched. For
            ' example, with LayoutName "" and rows "A" and "B", only Default is checked.
            If retVal = True Then
                roLayoutItem.Items.Insert(0, New DXMenuCheckItem("Default", False, Nothing, New EventHandler(AddressOf LayoutChangeClick)))
            Else
                roLayoutItem.Items.Insert(0, New DXMenuCheckItem("Default", True, Nothing, New EventHandler(AddressOf LayoutChangeClick)))
            End If

            Dim rnSaveIndex As Integer = poLayoutMenu.Items.Add(New DXMenuItem("Save Layout", New EventHandler(AddressOf SaveLayout)))
            Dim rnLayoutIndex As Integer = poLayoutMenu.Items.Add(roLayoutItem)

            ' The Reset Layout item opens the add-column dialog through NewColumn.
            Dim rnColumnIndex As Integer = poLayoutMenu.Items.Add(New DXMenuItem("Reset Layout", New EventHandler(AddressOf NewColumn)))

            rsubGridLayoutItem = New DXSubMenuItem
            rsubGridLayoutItem.Caption = "Grid Layout"
            rsubGridLayoutItem.BeginGroup = True

            'vertical
            If VerticalLine = True Then
                Dim rnIndex As Integer = rsubGridLayoutItem.Items.Add(New DXMenuCheckItem("Vertical Lines", True, Nothing, New EventHandler(AddressOf ShowGridLinesClick)))
            Else
                Dim rnIndex As Integer = rsubGridLayoutItem.Items.Add(New DXMenuCheckItem("Vertical Lines", False, Nothing, New EventHandler(AddressOf ShowGridLinesClick)))
            End If
            'Horizontal
            If HorizontalLine = True Then
                Dim rnIndex As Integer = rsubGridLayoutItem.Items.Add(New DXMenuCheckItem("Horizontal Lines", True, Nothing, New EventHandler(AddressOf ShowGridLinesClick)))
            Else
                Dim rnIndex As Integer = rsubGridLayoutItem.Items.Add(New DXMenuCheckItem("Horizontal Lines", False, Nothing, New EventHandler(AddressOf ShowGridLinesClick)))
            End If


            Dim rnGridLayoutIndex As Integer = poLayoutMenu.Items.Add(rsubGridLayoutItem)
            poLayoutMenu.BeginGroup = True

        Catch exp As Exception
            goCurrentUser.LogError(exp, Me)
        End Try

        Return poLayoutMenu

    End Function

    ''' <summary>
    ''' Opens FrmLayout without blocking, as a child of the form given to sbSetMDIForm.
    ''' mcXMLFileName and mcReportName must be set, because Trim on Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub SaveLayout(ByVal sender As Object, ByVal e As EventArgs)
        Dim roForm As FrmLayout = New FrmLayout
        roForm.MdiParent = moMdiForm
        roForm.ReportId = mnReportId
        roForm.XmlFileName = mcXMLFileName.Trim
        roForm.reportName = mcReportName.Trim
        roForm.StartPosition = FormStartPosition.CenterScreen
        roForm.Show()
    End Sub

    ''' <summary>
    ''' Shows the dialog modally. When its AddColumnSave flag is set, it raises NewcolumnName with a
    ''' pipe-delimited string of column|caption|width|summary|type, for example
    ''' "Qty|Quantity|80|Sum|Numeric".
    ''' </summary>
    Private Sub NewColumn(ByVal sender As Object, ByVal e As EventArgs)
        Dim roAddColumnForm As FrmAddColumn = New FrmAddColumn
        roAddColumnForm.pnReportId = mnReportId
        roAddColumnForm.StartPosition = FormStartPosition.CenterScreen

        Dim rrDialogResult As DialogResult = roAddColumnForm.ShowDialog()
        Dim rcColumnInfo As String = roAddColumnForm.cBoColumnName.Text & "|" & roAddColumnForm.cTxtCaption.Text & "|" & roAddColumnForm.nTxtWidth.Text & "|" & roAddColumnForm.cBoSummary.Text.Trim & "|" & roAddColumnForm.cBocolumnType.Text

        ' LayoutName takes the dialog's layout name whether or not the column was saved.
        LayoutName = roAddColumnForm.cBoLayoutName.Text
        If roAddColumnForm.AddColumnSave Then
            RaiseEvent NewcolumnName(rcColumnInfo)
        End If
        roAddColumnForm.Close()
    End Sub



    'Handles changing of the different layouts for each grid.
    Private Sub LayoutChangeClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Caption is read late-bound. The Default item is looked up as a layout literally named
        ' "Default", and when it yields no bytes no event is raised.
        mcLayOutFileName = GetDefaultLayout(mnReportId, CStr(sender.Caption))
        If mcLayOutFileName.Trim <> "" Then
            RaiseEvent LoadLayout(mcLayOutFileName)
        End If
    End Sub

    'Handles reseting of the default layout for each grid.
    Private Sub SetDefaultLayout(ByVal sender As Object, ByVal e As EventArgs)
        ' Only shows an OK-only message box, so nothing depends on the user's reply.
        MsgBox("Are you sure you want to set default layout?.", MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Scans row handles from 0 to RowCount-1 and stops at the first row whose cell equals
    ''' pcFieldValue. The comparison is late-bound and case-insensitive, so "abc" matches "ABC". If
    ''' no row matches, selection and scrolling are left unchanged.
    ''' </summary>
    Public Sub SetDefaultRow(ByRef prvCurrentView As GridView, ByVal pcFieldName As String, ByVal pcFieldValue As String)
        Dim rnRowPosInd As Integer
        For rnRowPosInd = 0 To prvCurrentView.RowCount - 1
            If prvCurrentView.GetRowCellValue(rnRowPosInd, pcFieldName) = pcFieldValue Then
                ' In multi-select mode the row is added to the selection; otherwise it becomes the
                ' focused row. In both cases it is then scrolled to the top.
                If prvCurrentView.OptionsSelection.MultiSelect Then
                    prvCurrentView.SelectRow(rnRowPosInd)
                Else
                    prvCurrentView.FocusedRowHandle = rnRowPosInd
                End If
                prvCurrentView.TopRowIndex = rnRowPosInd
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Each Case is a Boolean And Keys expression: a held modifier gives -1 And key, which is the
    ''' key itself, and a released one gives 0. So Ctrl with F2, F3 or F5–F12 clicks items 0–9, and
    ''' Alt with F2, F3 or F5–F7 clicks items 10–14. When both modifiers are held, the Ctrl cases
    ''' match first.
    ''' </summary>
    Public Sub sbCallKeyPress(ByVal sender As GridViewMenu, ByRef e As System.Windows.Forms.KeyEventArgs, ByVal pcMenuName As String)
        Select Case e.KeyCode
            Case e.Control And Keys.F2
                ' An item whose caption equals pcMenuName, ignoring case, is never clicked.
                If Not sender.Items(0).Caption = pcMenuName Then
                    sender.Items(0).GenerateClickEvent()
                End If
            Case e.Control And Keys.F3
                If Not sender.Items(1).Caption = pcMenuName Then
                    sender.Items(1).GenerateClickEvent()
                End If
            Case e.Control And Keys.F5
                If Not sender.Items(2).Caption = pcMenuName Then
                    sender.Items(2).GenerateClickEvent()
                End If
            Case e.Control And Keys.F6
                If Not sender.Items(3).Caption = pcMenuName Then
                    sender.Items(3).GenerateClickEvent()
                End If
            Case e.Control And Keys.F7
                If Not sender.Items(4).Caption = pcMenuName Then
                    sender.Items(4).GenerateClickEvent()
                End If
            Case e.Control And Keys.F8
                If Not sender.Items(5).Caption = pcMenuName Then
                    sender.Items(5).GenerateClickEvent()
                End If
            Case e.Control And Keys.F9
                If Not sender.Items(6).Caption = pcMenuName Then
                    sender.Items(6).GenerateClickEvent()
                End If
            Case e.Control And Keys.F10
                If Not sender.Items(7).Caption = pcMenuName Then
                    sender.Items(7).GenerateClickEvent()
                End If
            Case e.Control And Keys.F11
                If Not sender.Items(8).Caption = pcMenuName Then
                    sender.Items(8).GenerateClickEvent()
                End If
            Case e.Control And Keys.F12
                If Not sender.Items(9).Caption = pcMenuName Then
                    sender.Items(9).GenerateClickEvent()
                End If
            Case e.Alt And Keys.F2
                If Not sender.Items(10).Caption = pcMenuName Then
                    sender.Items(10).GenerateClickEvent()
                End If
            Case e.Alt And Keys.F3
                If Not sender.Items(11).Caption = pcMenuName Then
                    sender.Items(11).GenerateClickEvent()
                End If
            Case e.Alt And Keys.F5
                If Not sender.Items(12).Caption = pcMenuName Then
                    sender.Items(12).GenerateClickEvent()
                End If
            Case e.Alt And Keys.F6
                If Not sender.Items(13).Caption = pcMenuName Then
                    sender.Items(13).GenerateClickEvent()
                End If
            Case e.Alt And Keys.F7
                If Not sender.Items(14).Caption = pcMenuName Then
                    sender.Items(14).GenerateClickEvent()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The function has no declared type, so it returns Object; the value is the relative path of
    ''' the written XML file, or "" when no bytes were written. For client "ABC", layout "Weekly"
    ''' and report 12, the path is "ABC\Weekly12.Xml" on Windows.
    ''' </summary>
    Public Function GetDefaultLayout(ByVal p_nReportid As Integer, ByVal p_clayoutname As String)
        Dim rcSQLstring As String
        Dim rcErrMsg As String = ""
        Dim rcxmlfilename As String = goCurrentUser.pcClientCodeProperty.Trim & Path.DirectorySeparatorChar & p_clayoutname & p_nReportid & ".Xml"

        ' LayoutName takes the requested name before the query, so it changes even when nothing is
        ' found.
        LayoutName = ""
        LayoutName = p_clayoutname
        ' A blank name drops the LayoutName filter, so the first row returned for the report is
        ' used, and the file name becomes "ABC\12.Xml".
        If p_clayoutname.Trim = "" Then
            rcSQLstring = ""
            rcSQLstring += ""
            rcSQLstring += "select ReportLayoutXML, IsDefaultLayout from T_Report_layout "
            rcSQLstring = rcSQLstring & "where ClientCode='" & goCurrentUser.pcClientCodeProperty.Trim.ToUpper().Replace("'", "''") & "' and ReportId=" & p_nReportid
        Else
            rcSQLstring = ""
            rcSQLstring += ""
            rcSQLstring += "select ReportLayoutXML, IsDefaultLayout from T_Report_layout "
            rcSQLstring = rcSQLstring & "where ClientCode='" & goCurrentUser.pcClientCodeProperty.Trim.ToUpper().Replace("'", "''") & "' and ReportId=" & p_nReportid
            rcSQLstring = rcSQLstring & " and LayoutName = '" & p_clayoutname.Trim.Replace("'", "''") & "' "
        End If

        If goCurrentUser.pcDBDriverProperty = "ODP.NET, Managed Driver" Then
            goCurrentUser.pcEncrToken = Rnd()
            rcSQLstring = rcSQLstring & "and TokenNo='" & goCurrentUser.pcEncrToken
            Logger.WriteLog(LogCategory.Debug, "Select from grid layout before Encrypt>>" & rcSQLstring)
            rcSQLstring = CommonCryptoEngine.EncryptSql(rcSQLstring, "Select_from_grid_layout")
            Logger.WriteLog(LogCategory.Debug, "Select from grid layout after Encrypt>>" & rcSQLstring)
        End If
        Dim rdtLayoutData As DataTable = New DataTable
        ' FileMode.Create truncates any existing file at this path, and the client-code folder
        ' under pcTempFilesPath must already exist. The stream is opened before the Try block, so
        ' a failure here is not covered by its Finally.
        Dim rsLogomemStream As FileStream = New FileStream(goCurrentUser.pcTempFilesPath & Path.DirectorySeparatorChar & rcxmlfilename, FileMode.Create)
        Try
        rdtLayoutData = goDBOperation.fnGetTableRecords(rcSQLstring, goCurrentUser.pcClientCodeProperty, goCurrentUser.pcDBConnParamProperty, goCurrentUser.pcDBConnStrings(0), rcErrMsg, goCurrentUser.pcDBDriverProperty)

        IsDefaultLayout = False
        If rdtLayoutData.Rows.Count > 0 Then

            ' Column 1 is compared with "True" case-insensitively, and column 0 must hold a byte
            ' array. Only the first row is used.
            IsDefaultLayout = IIf(rdtLayoutData.Rows(0).Item(1) = "True", True, False)
            Dim rbLayoutData As Byte() = CType(rdtLayoutData.Rows(0).Item(0), Byte())
            rsLogomemStream.Write(rbLayoutData, 0, rbLayoutData.Length)

        End If
        ' An empty file means nothing was written; returning "" tells LayoutChangeClick to skip
        ' loading. The empty file is left on disk.
        If rsLogomemStream.Length = 0 Then
            rcxmlfilename = ""
        End If
        Finally
            rsLogomemStream.Close()
        End Try
        Return rcxmlfilename

    End Function

    'Handles showing of the grid lines of the grid.
    Private Sub ShowGridLinesClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Each item flips only its own flag: Vertical Lines flips VerticalLine and Horizontal
        ' Lines flips HorizontalLine.
        If sender.Caption = "Vertical Lines" Then
            If VerticalLine = True Then
                VerticalLine = False
            Else
                VerticalLine = True
            End If
        End If
        If sender.Caption = "Horizontal Lines" Then
            If HorizontalLine = True Then
                HorizontalLine = False
            Else
                HorizontalLine = True
            End If
        End If

        ' The event argument is the item caption followed by "Show" or "Hide", depending on the
        ' sender's Checked state. For example, "Vertical LinesHide".
        If sender.Checked Then
            mcColvisible = CStr(sender.Caption & "Show")
        Else
            mcColvisible = CStr(sender.Caption & "Hide")

        End If
        RaiseEvent ShowGridLines(mcColvisible)

    End Sub

    ''' <summary>
    ''' Restores the grid from the temp path plus the relative file name from GetDefaultLayout.
    ''' pccurrentgrid must be set before any layout is chosen.
    ''' </summary>
    Private Sub fmCCMMDIForm_Layoutdeleted(ByVal LayoutFile As String) Handles Me.LoadLayout
        mpovGrid.RestoreLayoutFromXml(goCurrentUser.pcTempFilesPath & Path.DirectorySeparatorChar & LayoutFile)
    End Sub

End Class
