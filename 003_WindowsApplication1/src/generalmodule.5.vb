' Shared helpers used across the program's forms. Format_GridExcelfile opens an exported grid text
' file in Excel, adds a company header block above the data, styles it, then saves and reopens it
' for the user. GetExcelCode builds VBA source text as a string, and Getallusers reads directory
' entries into a uid-to-cn table. Checkrole decides whether the current user holds a role, using
' lookup tables and database role grants, and warns the calling form when the user does not. The
' procedures share global state such as gcUserId and the company fields filled by
' SetCompanydetails, and each Catch pulls the ":line N" number from the stack trace for
' DisplayError.
Option Compare Text

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System
Imports System.Collections
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography

Partial Module generalmodule
    ''' <summary>
    ''' Assumed layout: rows 1 to 8 hold the header block, row 9 holds the column titles and data
    ''' runs from row 10 to lnrows + 9. For example, lnrows = 50 puts data in rows 10 to 59. lcrange
    ''' is the block shifted down at the top and is then shaded and boxed.
    ''' </summary>
    Public Sub Format_GridExcelfile(ByVal lcfilename As String, ByVal lcheader As String, ByVal lcrange As String, ByVal lnCols As Integer, ByVal lnrows As Integer, ByVal lcformname As String)
        ' Fills the global company fields read below, so it must run before any header cell is
        ' written.
        Call SetCompanydetails()
        Dim lcname As String = ""
        Dim lcExcelAPP As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Dim lcWorkbook, lcworksheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim lnindex As Integer = 0
        Dim lcString As String
        Dim lnCounter As Integer
        lcWorkbook = New Microsoft.Office.Interop.Excel.Worksheet
        lcworksheet = New Microsoft.Office.Interop.Excel.Worksheet

        Try
            XtraMessageBox.Show("File Exported Successfully To : " & lcfilename, "ZENSATRO - " & lcformname)
            lcString = ""
            ' GetObject with no path attaches to a running Excel instance and replaces the object
            ' created at the declaration, so later calls act on that attached instance.
            lcExcelAPP = DirectCast(GetObject(, "Excel.Application"), Microsoft.Office.Interop.Excel.Application)

            ' Opens the text file with double quotes as the text qualifier, so quoted fields that
            ' contain delimiters stay in one cell.
            lcExcelAPP.Workbooks.OpenText(lcfilename, , , , Microsoft.Office.Interop.Excel.XlTextQualifier.xlTextQualifierDoubleQuote)
            ' Shifts the file's rows down by the size of lcrange. With an eight-row range such as
            ' A1:H8, the file's first line lands in row 9, the row later styled and filtered as
            ' the column heading row.
            lcExcelAPP.Range(lcrange).Insert(Microsoft.Office.Interop.Excel.XlInsertShiftDirection.xlShiftDown)
            lcExcelAPP.Cells(1, 1) = gcCompanyName
            lcExcelAPP.Cells(1, 1).Font.Size = 12
            lcExcelAPP.Cells(1, 1).Font.Bold = True
            lcExcelAPP.Cells(1, 1).Font.ColorIndex = 3
            lcExcelAPP.Cells(2, 1) = gccompanyAdd1
            lcExcelAPP.Cells(3, 1) = gcCompanyAdd2
            lcExcelAPP.Cells(4, 1) = gcCompanyAdd3
            lcString = gcCompanyCity
            ' The pin and state are appended only when they are not blank after trimming, so empty
            ' parts add no stray labels.
            If Trim(gcCompanypin) <> "" Then lcString = lcString & " Pin  : " & Trim(gcCompanypin)
            If Trim(gcCompanyState) <> "" Then lcString = lcString & " State  : " & Trim(gcCompanyState)
            lcExcelAPP.Cells(5, 1) = lcString
            lcString = ""
            ' Wide sheets (more than two columns) get phone, fax and email on row 6. Narrow sheets
            ' split them so the line stays short.
            If lnCols > 2 Then
                If Trim(gcCompanyTele) <> "" Then lcString = lcString & "Tel. Phone : " & Trim(gcCompanyTele)
                If Trim(gcCompanyFax) <> "" Then lcString = lcString & " Fax  : " & Trim(gcCompanyFax)
                If Trim(gcCompanyEmail) <> "" Then lcString = lcString & " Email  : " & Trim(gcCompanyEmail)
                lcExcelAPP.Cells(6, 1) = Trim(lcString)
            Else
                If Trim(gcCompanyTele) <> "" Then lcString = lcString & "Tel. Phone : " & Trim(gcCompanyTele)
                If Trim(gcCompanyFax) <> "" Then lcString = lcString & " Fax  : " & Trim(gcCompanyFax)
                lcExcelAPP.Cells(6, 1) = Trim(lcString)
                ' This is an assignment, not an append, so row 7 gets the email text on its own
                ' rather than after the phone and fax.
                If Trim(gcCompanyEmail) <> "" Then lcString = " Email  : " & Trim(gcCompanyEmail)
                lcExcelAPP.Cells(7, 1) = Trim(lcString)
            End If
            lcExcelAPP.Cells(8, 1) = lcheader
            lcExcelAPP.Cells(8, 1).Font.Name = "Arial"
            lcExcelAPP.Cells(8, 1).Font.Size = 12
            lcExcelAPP.Cells(8, 1).Font.Bold = True
            lcExcelAPP.Cells(8, 1).Font.ColorIndex = 3

            ' Sets a starting width for each data column. The AutoFit further down recomputes the
            ' widths from content, so it must stay after this loop.
            For rw = 1 To lnCols
                lcExcelAPP.Cells(10, rw).columnwidth = 90
            Next rw
            lcExcelAPP.Range(lcExcelAPP.Cells(1, 1), lcExcelAPP.Cells(1, lnCols)).Font.Color = 2701968
            lcExcelAPP.Range(lcExcelAPP.Cells(1, 1), lcExcelAPP.Cells(1, lnCols)).Font.Name = "Arial"
            lcExcelAPP.Range(lcExcelAPP.Cells(1, 1), lcExcelAPP.Cells(1, lnCols)).Font.Size = 10
            lcExcelAPP.Range(lcExcelAPP.Cells(1, 1), lcExcelAPP.Cells(1, lnCols)).Font.Bold = True
            lcExcelAPP.Range(lcExcelAPP.Cells(1, 1), lcExcelAPP.Cells(1, lnCols)).RowHeight = 30
            lcExcelAPP.Range(lcExcelAPP.Cells(2, 1), lcExcelAPP.Cells(8, lnCols)).Font.Name = "Arial"
            lcExcelAPP.Range(lcExcelAPP.Cells(2, 1), lcExcelAPP.Cells(8, lnCols)).Font.Size = 10
            lcExcelAPP.Range(lcExcelAPP.Cells(2, 1), lcExcelAPP.Cells(8, lnCols)).Font.Bold = False
            lcExcelAPP.Range(lcExcelAPP.Cells(2, 1), lcExcelAPP.Cells(8, lnCols)).RowHeight = 12
            lcExcelAPP.Range(lcExcelAPP.Cells(9, 1), lcExcelAPP.Cells(9, lnCols)).BorderAround(1, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin)
            lcExcelAPP.Range(lcExcelAPP.Cells(9, 1), lcExcelAPP.Cells(9, lnCols)).Font.Bold = True
            lcExcelAPP.Range(lcExcelAPP.Cells(8, 1), lcExcelAPP.Cells(8, lnCols)).Font.ColorIndex = 1
            lcExcelAPP.Range(lcExcelAPP.Cells(8, 1), lcExcelAPP.Cells(8, lnCols)).RowHeight = 21
            lcExcelAPP.Range(lcExcelAPP.Cells(8, 1), lcExcelAPP.Cells(8, lnCols)).Font.Bold = True
            lcExcelAPP.Range(lcExcelAPP.Cells(9, 1), lcExcelAPP.Cells(9, lnCols)).RowHeight = 21
            lcExcelAPP.Range(lcExcelAPP.Cells(9, 1), lcExcelAPP.Cells(9, lnCols)).Font.ColorIndex = 2
            lcExcelAPP.Range(lcExcelAPP.Cells(9, 1), lcExcelAPP.Cells(9, lnCols)).Interior.Color = 13798740
            lcExcelAPP.Range(lcExcelAPP.Cells(9, 1), lcExcelAPP.Cells(9, lnCols)).Font.Name = "Arial"
            ' Row bounds follow the layout above: data starts at row 10 and ends at lnrows + 9.
            lcExcelAPP.Range(lcExcelAPP.Cells(10, 1), lcExcelAPP.Cells(lnrows + 9, lnCols)).RowHeight = 18
            lcExcelAPP.Range(lcExcelAPP.Cells(10, 1), lcExcelAPP.Cells(lnrows + 9, lnCols)).Font.Name = "Arial"
            lcExcelAPP.Range(lcExcelAPP.Cells(8, 1), lcExcelAPP.Cells(9, lnCols)).VerticalAlignment = 2
            ' The fit covers one column past lnCols and starts at row 9, so the heading text is
            ' measured as well.
            lcExcelAPP.Range(lcExcelAPP.Cells(9, 1), lcExcelAPP.Cells(lnrows + 9, lnCols + 1)).Columns.AutoFit()
            lcExcelAPP.Range(lcrange).BorderAround(1, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin)
            lcExcelAPP.Range(lcrange).Interior.Pattern = 1
            lcExcelAPP.Range(lcrange).Font.Name = "Arial"
            lcExcelAPP.Range(lcrange).Font.Size = 10
            lcExcelAPP.Range(lcrange).Interior.Color = 14211288
            lcworksheet = lcExcelAPP.ActiveSheet
            ' Clears any filter the workbook already has before the new one is applied, which
            ' stops AutoFilter from toggling an existing filter off.
            lcworksheet.AutoFilterMode = False
            ' Puts the filter on the region starting at A9, so row 9 becomes the dropdown row
            ' above the data.
            lcworksheet.Range("A9").AutoFilter(1)
            ' Selecting row 10 before freezing keeps rows 1 to 9 fixed while the data scrolls.
            lcExcelAPP.Range(lcExcelAPP.Cells(10, 1), lcExcelAPP.Cells(10, lnCols + 1)).EntireRow.Select()
            lcExcelAPP.ActiveWindow.FreezePanes = True
            lcExcelAPP.ActiveWindow.FreezePanes = True
            ' The formatting is saved to the file, and the file is closed and reopened from disk
            ' so the user sees the saved copy in a visible window.
            lcExcelAPP.ActiveWorkbook.Save()
            lcExcelAPP.ActiveWorkbook.Close()
            lcExcelAPP.Workbooks.Open(lcfilename)
            lcExcelAPP.Visible = True
            Call SetWorkingSet()
        Catch ex As Exception
            Dim lnline As Integer
            Dim vallnline As Boolean

            ' Stack traces carry ":line N" only when line information is available. Otherwise
            ' lnline stays 0 and DisplayError gets 0.
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                vallnline = (Val(Regex.Match(ex.StackTrace, ":line").Index) > 0)
                If vallnline Then
                    lnline = CInt(Regex.Match(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6), "^\d+").Value)
                End If
            End If

            DisplayError(lnline, ex.Message, "General Module", "Format_GridExcelfile", gcUserId, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns VBA source for a Workbook_Open handler as plain text. Nothing here runs it. The loop
    ''' covers rows 10 to lncols + 15 and columns 1 to lncols, so lncols = 6 gives rows 10 to 21
    ''' across columns A to F.
    ''' </summary>
    Public Function GetExcelCode(ByVal lncols As Integer) As String
        Dim lccode As String = ""

        lccode = lccode & "    Private Sub Workbook_Open()" & vbNewLine
        lccode = lccode & "            For lncount =  10 To (" & lncols + 15 & ") " & vbNewLine
        lccode = lccode & "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & lncols & " )).Font.Name = ""Book Antiqua"" " & vbNewLine
        lccode = lccode & "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & lncols & " )).Font.Bold = False" & vbNewLine
        lccode = lccode & "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & lncols & " )).Font.Size = 8" & vbNewLine
        lccode = lccode & "            Next" & vbNewLine
        lccode = lccode & "    End Sub" & vbNewLine
        Return lccode
    End Function
    ''' <summary>
    ''' Binds to a fixed directory base under the given server and returns a Hashtable keyed by each
    ''' entry's uid, with its cn as the value.
    ''' </summary>
    Public Function Getallusers(ByVal ldapServerName As String) As Hashtable
        Dim filter As String = "mail"
        Dim dirEntry As New DirectoryServices.DirectoryEntry("LDAP://" & ldapServerName & "/ou=People,dc=mydomainname,dc=com")
        Dim dirSearcher As New DirectoryServices.DirectorySearcher(dirEntry)
        Dim goutput As New Hashtable

        Try
            dirSearcher.PropertiesToLoad.Add(gcUserId)
            Using searchResults As DirectoryServices.SearchResultCollection = dirSearcher.FindAll
            For Each searchResult As DirectoryServices.SearchResult In searchResults
                ' Entries with an empty cn are skipped, so every value in the table is a non-empty
                ' name.
                If Not searchResult.GetDirectoryEntry.Properties("cn").Value = "" Then
                    ' Hashtable.Add throws on a duplicate uid. The Catch then shows the message
                    ' and returns only the entries added before the duplicate.
                    goutput.Add(searchResult.GetDirectoryEntry.Properties("uid").Value, searchResult.GetDirectoryEntry.Properties("cn").Value)
                End If
            Next
            End Using

        Catch ex As Exception
            XtraMessageBox.Show("Error is " & ex.Message)
            Return goutput
        Finally
            ' Runs on both the normal path and the error path, so the searcher and the entry are
            ' released even after a failed search.
            dirSearcher.Dispose()
            dirEntry.Dispose()
        End Try
        Return goutput
    End Function

    ''' <summary>
    ''' Returns True when the role code is unknown, when the menu rule matches, or when the user has
    ''' the role, DBA or ADMIN granted in the database. Otherwise it returns False after warning the
    ''' user. lctext is ByRef, so a caller who passes an empty string gets the role description
    ''' back.
    ''' </summary>
    Public Function Checkrole(ByRef lcRole As String, Optional ByRef lctext As String = "") As Boolean

        Try
            Dim lcWarning As String = ""

            Checkrole = False
            Dim lcSql As String
            Dim lcRoledescription As String
            Dim lcuser, lcRolename As String
            Dim lcvalidate As clsValidate
            Dim lcDt As DataTable

            ' Role codes are compared upper-case and trimmed, and quotes are doubled so the code
            ' can sit inside the SQL literal.
            lcSql = "Select croledescription from tblcmroleslookup where upper(trim(crolecode))='" & Replace(UCase(lcRole), "'", "''") & "'"
            lcvalidate = New clsValidate
            lcRoledescription = lcvalidate.GetRecord(lcSql)
            ' An empty description means the code is not in the lookup table. Control then skips
            ' all checks and reaches Return True.
            If lcRoledescription <> "" Then

                'Check ZENSATRO menu role
                lcSql = " select tblcmroleslookup.crolecode from tblmenu,tblcmroleslookup where (cmenulevel like '0101%' or cmenulevel like '0102%')"
                lcSql = lcSql & " and tblmenu.nmenuindex=tblcmroleslookup.nmenuindex"
                lcSql = lcSql & " and tblmenu.coperator='ZENSATRO'"
                lcSql = lcSql & " and upper(trim(crolecode))='" & Replace(UCase(lcRole), "'", "''") & "'"
                lcRolename = lcvalidate.GetRecord(lcSql)
                ' Applies only when company setting 16 equals "0002" and the role is linked to a
                ' menu item whose level starts with 0101 or 0102 for the named operator.
                If gCompanyinfo(16) = "0002" And lcRolename <> "" Then
                    Return True
                End If

                'Check application role
                lcSql = "Select granted_role from dba_role_privs where grantee='" & Replace(UCase(gcUserId.Trim), "'", "''") & "' "
                lcSql = lcSql & " and  upper(granted_role) in ('DBA','ADMIN','" & Replace(UCase(lcRole), "'", "''") & "') "
                lcDt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcWarning)
                If lcDt IsNot Nothing Then
                    If lcDt.Rows.Count > 0 Then
                        Checkrole = True
                    End If
                End If
                lcDt = Nothing

                If Not Checkrole Then
                    If lctext = "" Then lctext = lcRoledescription

                    Dim stackTrace As New StackTrace()
                    Dim lcFrmName As Object
                    Dim lcMsg As String

                    ' Frame 1 is the method that called Checkrole. The name of its class is used
                    ' to find an open form with that name, where the warning is shown.
                    lcFrmName = GetFormInstance(stackTrace.GetFrame(1).GetMethod().ReflectedType.Name)

                    stackTrace = Nothing
                    lcMsg = String.Format("{0} Role " & vbNewLine & " is not given to user", lctext)
                    ' GetFormInstance returns Nothing when no open form has that name. In that
                    ' case a plain message box is shown instead of RoleMessageForm.
                    If lcFrmName Is Nothing Then
                        XtraMessageBox.Show(lcMsg, "Client Master")
                        Exit Function
                    End If

                    Dim lcfrmObj As New RoleMessageForm
                    lcfrmObj.ShowAlert(lcFrmName, lcMsg)
                End If
                ' Leaves with whatever the grant check set, so True if a grant row was found and
                ' False after a warning.
                Exit Function

            End If
            Return True

        Catch ex As Exception
            Dim lnline As Integer
            Dim vallnline As Boolean

            If Regex.IsMatch(ex.StackTrace, ":line") Then
                vallnline = (Val(Regex.Match(ex.StackTrace, ":line").Index) > 0)
                If vallnline Then
                    ' Takes the first digit group after ":line ". Val turns an empty group into 0.
                    lnline = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If
            DisplayError(lnline, ex.Message, "General Module", "ZENSATRO: Check Roles", gcUserId, Nothing)
            ' On any exception the function returns its default, False, so a failed check denies
            ' the role.
            Exit Function
        End Try

    End Function
    Public Function GetFormInstance(ByVal pcFormName As String) As Object
        ' Looks up by form name among the open forms, giving Nothing when none matches.
        GetFormInstance = My.Application.OpenForms.Item(pcFormName)
    End Function
    ''' <summary>
    ''' Applies the shared grid behaviour: sorting, filtering and grouping are allowed, but column
    ''' reordering is not.
    ''' </summary>
    Public Sub SetGridFeatures(grvwmain As GridView)
        Try
            With grvwmain

                .ColumnPanelRowHeight = 30

                .OptionsMenu.EnableColumnMenu = True
                .OptionsView.ShowAutoFilterRow = True
                .OptionsFind.AllowFindPanel = True
                .OptionsCustomization.AllowSort = True
                .OptionsCustomization.AllowFilter = True
                .OptionsCustomization.AllowGroup = True
                .OptionsCustomization.AllowColumnMoving = False
                ' Only columns already in the view get checked-list filter popups, so this must be
                ' called after the grid's columns are created.
                For i As Integer = 0 To .Columns.Count - 1
                    .Columns(i).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList
                Next
                .OptionsSelection.MultiSelect = True
                .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                .OptionsBehavior.AllowIncrementalSearch = True
                .OptionsView.ShowIndicator = True
                ' With both options False, filter popups list only the values from the rows
                ' currently shown, not the whole table.
                .OptionsFilter.ShowAllTableValuesInCheckedFilterPopup = False
                .OptionsFilter.ShowAllTableValuesInFilterPopup = False
                .OptionsMenu.ShowConditionalFormattingItem = True

            End With
        Catch ex As Exception
            Dim lnline As Integer
            Dim vallnline As Boolean

            If Regex.IsMatch(ex.StackTrace, ":line") Then
                vallnline = (Val(Regex.Match(ex.StackTrace, ":line").Index) > 0)
                If vallnline Then
                    lnline = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If

            DisplayError(lnline, ex.Message, "General Module", "SetGridFeatures", gcUserId, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds a "Filter Panel" entry to whatever menu the grid is about to show, each time the event
    ''' is raised.
    ''' </summary>
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        Dim lcgrv As GridView = TryCast(sender, GridView)

        e.Menu.Items.Add(New DXMenuItem("Filter Panel"))

    End Sub
End Module
