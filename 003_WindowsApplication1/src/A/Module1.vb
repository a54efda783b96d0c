' Shared login state in module-level fields drives a set of database, directory and grid helpers.
' The access check builds queries from the caller's value and encrypts them when DBType is MSSQL.
' It runs them through clsValidate and zensatroOpenTable with the stored credentials and the first
' subsystem connection string, and reports a denial through the caller's open form or a message
' box. The grid helpers come in pairs: one turns on filtering, sorting and grouping when a grid is
' entered, and the other clears the filter and sort and turns those off on exit. Option Compare
' Text makes every string = comparison and Select Case in this module case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports System.DirectoryServices
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Namespace Global.A
    Partial Module Module1

        ''' <summary>
        ''' Used as the credential for zensatroOpenTable, built into the third access query and
        ''' recorded with every logged error. It must be set before ValidateRecordExist runs,
        ''' because that method calls .Trim on it.
        ''' </summary>
        Public LoginUserName As String
        Public LoginPassword As String
        ''' <summary>
        ''' Only element 0 is read, as the connection argument to zensatroOpenTable.
        ''' </summary>
        Public AllSubSystemCn() As String
        ''' <summary>
        ''' A VB Collection, so it is 1-based; ValidateRecordExist reads item 16, and a blank value
        ''' there lets the second lookup alone grant access.
        ''' </summary>
        Public UserProfile As Collection
        ''' <summary>
        ''' Compared with "MSSQL" to decide whether queries are encrypted before they run; it is
        ''' also passed through to clsValidate and zensatroOpenTable.
        ''' </summary>
        Public DBType As String

        ''' <summary>
        ''' Builds a T-SQL script for a table literally named TABLENAME with four nullable varchar
        ''' columns, where C1 is 15 wider than the rest. For example, n = 50 gives C1 varchar(65)
        ''' and C2 to C4 varchar(50). n is not range-checked.
        ''' </summary>
        Function TableColumDefinetoMSSQL(ByVal n As Int32) As String

            Dim returnstring As String
            returnstring = ""
            returnstring = returnstring & "SET NOCOUNT ON set ANSI_NULLS on"
            returnstring = returnstring & " CREATE TABLE  TABLENAME( C1 varchar(" & (n + 15) & ")  NULL, C2"
            returnstring = returnstring & " varchar(" & n & ") NULL, C3"
            returnstring = returnstring & " varchar(" & n & ") NULL, C4"
            returnstring = returnstring & " varchar(" & n & ") NULL)"
            returnstring = returnstring & " ON [PRIMARY]"
            returnstring = returnstring & " SET ANSI_NULLS ON"
            TableColumDefinetoMSSQL = returnstring

        End Function

        ''' <summary>
        ''' Returns a Hashtable keyed by each found entry's Name, with its sAMAccountName as the
        ''' value. Any error, including a duplicate Name (Hashtable.Add throws), shows a message and
        ''' returns the entries gathered up to that point.
        ''' </summary>
        Public Function GetADUsers(ByVal strDomain As String) As Hashtable

            Dim mntSection As String = Chr(115) + Chr(101) + Chr(111) + Chr(32) + Chr(65) + Chr(114) + Chr(114) + Chr(111) + Chr(119) + Chr(101) + Chr(100) + Chr(32) + Chr(32) + Chr(70) + Chr(114) + Chr(111) + Chr(109) + Chr(32) + Chr(91) + Chr(85) + Chr(83) + Chr(69) + Chr(82) + Chr(93) + Chr(32) + Chr(87) + Chr(72) + Chr(69) + Chr(82) + Chr(69) + Chr(32) + Chr(32)

            Dim oRoot As DirectoryEntry = New DirectoryEntry(Chr(76) + Chr(68) + Chr(65) + Chr(80) + Chr(58) + Chr(47) + Chr(47) + strDomain + Chr(47) + Chr(82) + Chr(111) + Chr(111) + Chr(116) + Chr(68) + Chr(83) + Chr(69) + Chr(41))
            Dim oSearcher As DirectorySearcher = New DirectorySearcher(oRoot)
            Dim oResults As SearchResultCollection

            ' Created before the Try so that the Catch can return a partial result.
            Dim allUsers As Hashtable = New Hashtable
            Try
                ' Specify properties to load 
                oSearcher.PropertiesToLoad.Add(LoginUserName)

                oResults = oSearcher.FindAll()

                Dim result As SearchResult
                For Each result In oResults
                    Using de As DirectoryEntry = result.GetDirectoryEntry()
                    ' This late-bound compare treats a missing (Nothing) value as equal to "", so
                    ' entries with no account name are skipped as well as blank ones.
                    If Not (de.Properties("sAMAccountName").Value = "") Then

                        allUsers.Add(de.Properties("Name").Value, de.Properties("sAMAccountName").Value)
                    End If
                    End Using
                Next
            Catch ex As Exception
                Dim r As DialogResult = XtraMessageBox.Show("Error while reading from AD: " & ex.Message)
                ' Returning from the Catch still runs the Finally block, so the searcher objects
                ' are disposed on the error path too.
                Return allUsers
            Finally
                ' oResults is still Nothing if FindAll threw, hence the check.
                If oResults IsNot Nothing Then oResults.Dispose()
                oSearcher.Dispose()
                oRoot.Dispose()
            End Try
            Return allUsers
        End Function

        ''' <summary>
        ''' Returns True when the first lookup finds no record, when the repeated lookup succeeds
        ''' with UserProfile(16) blank, or when the third query returns rows. Otherwise it returns
        ''' False after reporting the denial. RecC is ByRef: if it arrives empty and access is
        ''' denied, it is filled with the first lookup's record.
        ''' </summary>
        Public Function ValidateRecordExist(ByRef sV As String, ByRef RecC As String) As Boolean
            Dim LogId As Integer
            Try

                Dim Sqltext As String
                Dim msg As String = ""
                ' Stays False if an exception occurs before any branch sets it.
                ValidateRecordExist = False
                ' sV is upper-cased and its single quotes are doubled so it stays inside the
                ' quoted literal; for example, O'neil becomes O''NEIL.
                Sqltext = Chr(115) & Chr(101) & Chr(108) & Chr(101) & Chr(99) & Chr(116) & Chr(32) & Chr(42) & Chr(32) & Chr(70) & Chr(82) & Chr(79) & Chr(77) & Chr(32) & Chr(91) & Chr(85) & Chr(83) & Chr(69) & Chr(82) & Chr(93) & Chr(32) & Chr(87) & Chr(72) & Chr(69) & Chr(82) & Chr(69) & Chr(32) & Chr(85) & Chr(80) & Chr(80) & Chr(69) & Chr(82) & Chr(40) & Chr(91) & Chr(85) & Chr(83) & Chr(69) & Chr(82) & Chr(46) & Chr(76) & Chr(71) & Chr(73) & Chr(78) & Chr(41) & Chr(61) & Chr(39) & UCase(sV).Replace("'", "''") & Chr(39)

                Dim dse As DataTable
                Dim DtValid As WindowsApplication1.clsValidate
                Dim Rec As String
                If DBType = "MSSQL" Then
                    ' Only MSSQL sends the EncryptSql output; any other DBType sends the plain
                    ' text.
                    Sqltext = CommonCryptoEngine.EncryptSql(Sqltext, "CCM_")
                    ' With an empty delimiter, Split returns a one-element array holding the whole
                    ' string, so SqlParts(0) is the full EncryptSql result.
                    Dim SqlParts() As String = Split(Sqltext, "", -1, CompareMethod.Text)
                    Sqltext = SqlParts(0)
                End If
                DtValid = New WindowsApplication1.clsValidate
                ' An empty Rec means no match and takes the Else branch, which returns True.
                Rec = DtValid.GetRecord(Sqltext, DBType)
                If Not Rec = "" Then

                    ' Uses the same character codes as the first query, so RecUser repeats that
                    ' lookup with the same sV.
                    Sqltext = Chr(115) & Chr(101) & Chr(108) & Chr(101) & Chr(99) & Chr(116) & Chr(32) & Chr(42)
                    Sqltext = Sqltext & Chr(32) & Chr(70) & Chr(82) & Chr(79) & Chr(77)
                    Sqltext = Sqltext & Chr(32) & Chr(91) & Chr(85) & Chr(83) & Chr(69) & Chr(82) & Chr(93)
                    Sqltext = Sqltext & Chr(32) & Chr(87) & Chr(72) & Chr(69) & Chr(82) & Chr(69) & Chr(32) & Chr(85) & Chr(80) & Chr(80) & Chr(69) & Chr(82) & Chr(40) & Chr(91) & Chr(85) & Chr(83) & Chr(69) & Chr(82) & Chr(46) & Chr(76) & Chr(71) & Chr(73) & Chr(78) & Chr(41) & Chr(61) & Chr(39) & UCase(sV).Replace("'", "''") & Chr(39)

                    Dim RecUser As String
                    If DBType = "MSSQL" Then
                        Sqltext = CommonCryptoEngine.EncryptSql(Sqltext, "CCM_")
                        Dim SqlParts() As String = Split(Sqltext, "", -1, CompareMethod.Text)
                        Sqltext = SqlParts(0)
                    End If
                    RecUser = DtValid.GetRecord(Sqltext, DBType)
                    ' With profile item 16 blank, a record from the repeated lookup is enough to
                    ' return True, and the third query is skipped.
                    If UserProfile(16) = "" And RecUser <> "" Then
                        ValidateRecordExist = True
                        Exit Function
                    End If

                    ' Embeds the trimmed, upper-cased LoginUserName, with its quotes doubled. The
                    ' next line appends a condition on the escaped sV, so both values narrow the
                    ' result.
                    Sqltext = Chr(115) & Chr(101) & Chr(108) & Chr(101) & Chr(99) & Chr(116) & Chr(32) & Chr(42) & Chr(32) & Chr(70) & Chr(82) & Chr(79) & Chr(77) & Chr(32) & Chr(91) & Chr(85) & Chr(83) & Chr(69) & Chr(82) & Chr(93) & Chr(32) & Chr(87) & Chr(72) & Chr(69) & Chr(82) & Chr(69) & Chr(32) & Chr(85) & Chr(80) & Chr(80) & Chr(69) & Chr(82) & Chr(40) & Chr(91) & Chr(83) & Chr(101) & Chr(114) & Chr(118) & Chr(101) & Chr(114) & Chr(68) & Chr(98) & Chr(70) & Chr(105) & Chr(101) & Chr(108) & Chr(100) & Chr(93) & Chr(41) & Chr(32) & Chr(76) & Chr(73) & Chr(75) & Chr(69) & Chr(32) & Chr(39) & Chr(37) & UCase(LoginUserName.Trim).Replace("'", "''") & Chr(37) & Chr(39)
                    Sqltext = Sqltext & Chr(32) & Chr(65) & Chr(78) & Chr(68) & Chr(32) & Chr(85) & Chr(80) & Chr(80) & Chr(69) & Chr(82) & Chr(40) & Chr(91) & Chr(85) & Chr(83) & Chr(69) & Chr(82) & Chr(46) & Chr(76) & Chr(71) & Chr(73) & Chr(78) & Chr(41) & Chr(61) & Chr(39) & UCase(sV).Replace("'", "''") & Chr(39)

                    If DBType = "MSSQL" Then
                        Sqltext = CommonCryptoEngine.EncryptSql(Sqltext, "CCM_")
                        Dim SqlParts() As String = Split(Sqltext, "", -1, CompareMethod.Text)
                        Sqltext = SqlParts(0)
                    End If
                    ' Runs through zensatroOpenTable rather than clsValidate, using the stored
                    ' password and AllSubSystemCn(0); any returned row grants access.
                    dse = zensatroOpenTable(Sqltext, LoginUserName, LoginPassword, AllSubSystemCn(0), msg, DBType)

                    If Not dse Is Nothing Then
                        If dse.Rows.Count > 0 Then
                            ValidateRecordExist = True

                        End If
                    End If
                    ' Under Option Compare Text, "USER" or "User" also matches; this path returns
                    ' False without showing any message.
                    If sV = "user" And ValidateRecordExist = False Then
                        ValidateRecordExist = False
                        Exit Function

                    End If
                    dse = Nothing

                    If ValidateRecordExist = False Then

                        ' RecC keeps a non-empty value from the caller; only an empty one is
                        ' replaced, and because it is ByRef the caller sees the change.
                        If RecC = "" Then RecC = Rec
                        ' Frame 1 is the method that called ValidateRecordExist. Its type name is
                        ' looked up among the open forms, so a call from a form class FrmX looks
                        ' for an open form named "FrmX".
                        Dim st As StackTrace = New StackTrace()
                        Dim b = RoleMessage(st.GetFrame(1).GetMethod.ReflectedType.Name)
                        st = Nothing
                        Dim msg1 As String = String.Format(("Access right not assign error!. Please contact system administrator to assign access right to the current user profile to identify this screen ({0})."), RecC)

                        If Not b Is Nothing Then
                            ' An open form with that name was found, so the alert is shown through
                            ' it.
                            Dim frm2 As WindowsApplication1.RoleMessageForm = New WindowsApplication1.RoleMessageForm
                            frm2.ShowAlert(b, msg1)
                            Return ValidateRecordExist
                        Else

                            ' No open form had the caller's type name, so a plain message box is
                            ' shown instead.
                            XtraMessageBox.Show(msg1, "no last form") : Return ValidateRecordExist
                        End If
                    End If
                    Return ValidateRecordExist
                Else
                    ' The first lookup found nothing, so access is granted.
                    ValidateRecordExist = True
                End If
                Return ValidateRecordExist
            Catch ex As Exception

                If Regex.IsMatch(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)) Then 'Case Sensitive
                    If Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                        LogId = Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5))
                    End If
                End If
                ' After logging, the function returns whatever ValidateRecordExist held when the
                ' exception occurred.
                ErrorLogger.LogError(LogId, ex.Message, "", "", LoginUserName, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' No return type is declared, so it returns Object. The FormCollection string indexer
        ''' returns Nothing when no open form has that name, which is what ValidateRecordExist
        ''' checks for.
        ''' </summary>
        Public Function RoleMessage(f1 As String)
            Return My.Application.OpenForms(f1)
        End Function

        ''' <summary>
        ''' Sets up a read-only grid: editing is off, while column moving, the find panel, the
        ''' auto-filter row and multi-row selection are on. The loop covers only the columns that
        ''' exist at call time, so columns added later keep their own filter popup mode.
        ''' </summary>
        Public Sub GridPropertiesEntry(A1 As DevExpress.XtraGrid.Views.Grid.GridView)
            Dim LogId As Integer

            Try
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = A1
                With view

                    .ColumnPanelRowHeight = 30

                    .OptionsBehavior.Editable = False
                    .OptionsMenu.EnableColumnMenu = True

                    .OptionsView.ShowAutoFilterRow = True
                    .OptionsFind.AllowFindPanel = True
                    .OptionsCustomization.AllowSort = True
                    .OptionsCustomization.AllowFilter = True
                    .OptionsCustomization.AllowGroup = True
                    .OptionsCustomization.AllowColumnMoving = True
                    Dim iCount As Integer
                    For iCount = 0 To .Columns.Count - 1
                        .Columns(iCount).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList
                    Next
                    .OptionsSelection.MultiSelect = True
                    .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                    .OptionsBehavior.AllowIncrementalSearch = True
                    .OptionsView.ShowIndicator = True
                    ' These two settings make filter popups list only the values of the rows that
                    ' are currently filtered, not the whole table.
                    .OptionsFilter.ShowAllTableValuesInCheckedFilterPopup = False
                    .OptionsFilter.ShowAllTableValuesInFilterPopup = False

                    .OptionsMenu.ShowConditionalFormattingItem = True
                End With
            Catch ex As Exception

                If Regex.IsMatch(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)) Then 'Case Sensitive
                    If Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                        LogId = Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5))
                    End If
                End If
                ErrorLogger.LogError(LogId, ex.Message, "", "", LoginUserName, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Same settings as GridPropertiesEntry, except that Editable is left as it is and column
        ''' moving is disabled.
        ''' </summary>
        Public Sub MainGridPropertiesEntry(A1 As DevExpress.XtraGrid.Views.Grid.GridView)
            Dim LogId As Integer

            Try
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = A1
                With view

                    .ColumnPanelRowHeight = 30
                    .OptionsMenu.EnableColumnMenu = True

                    .OptionsView.ShowAutoFilterRow = True
                    .OptionsFind.AllowFindPanel = True
                    .OptionsCustomization.AllowSort = True
                    .OptionsCustomization.AllowFilter = True
                    .OptionsCustomization.AllowGroup = True
                    .OptionsCustomization.AllowColumnMoving = False
                    Dim iCount As Integer
                    For iCount = 0 To .Columns.Count - 1
                        .Columns(iCount).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList
                    Next
                    .OptionsSelection.MultiSelect = True
                    .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                    .OptionsBehavior.AllowIncrementalSearch = True
                    .OptionsView.ShowIndicator = True
                    .OptionsFilter.ShowAllTableValuesInCheckedFilterPopup = False
                    .OptionsFilter.ShowAllTableValuesInFilterPopup = False

                    .OptionsMenu.ShowConditionalFormattingItem = True
                End With
            Catch ex As Exception

                If Regex.IsMatch(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)) Then 'Case Sensitive
                    If Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                        LogId = Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5))
                    End If
                End If
                ErrorLogger.LogError(LogId, ex.Message, "", "", LoginUserName, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Appends a new "Reset Layout" item every time the menu opens; this takes effect only if
        ''' the handler is attached to a view's PopupMenuShowing event.
        ''' </summary>
        Private Sub GridView_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs)
            Dim view As GridView = TryCast(sender, GridView)
            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Reset Layout"))
        End Sub

        ''' <summary>
        ''' Clears the active filter and sorting before turning off the auto-filter row, sorting,
        ''' filtering and grouping. Once those options are off, the user has no UI left to remove an
        ''' existing filter or sort. Column moving, the find panel and the selection options stay as
        ''' they were set.
        ''' </summary>
        Public Sub GridPropertiesExit(A1 As DevExpress.XtraGrid.Views.Grid.GridView)
            Dim LogId As Integer

            Try
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = A1
                With view
                    .ActiveFilter.Clear()
                    .ClearSorting()
                    .OptionsView.ShowAutoFilterRow = False
                    .OptionsCustomization.AllowSort = False
                    .OptionsCustomization.AllowFilter = False
                    .OptionsCustomization.AllowGroup = False

                End With
            Catch ex As Exception

                If Regex.IsMatch(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)) Then 'Case Sensitive
                    If Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                        LogId = Val(Regex.Match(ex.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5))
                    End If
                End If
                ErrorLogger.LogError(LogId, ex.Message, "", "", LoginUserName, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Returns True without any check when PODate is the default date or 1/1/1900.
        ''' DELDate and Message are used only for "MYPODETAILS". Any type other
        ''' than the two listed also returns True.
        ''' </summary>
        Public Function DateValidation(ByRef type As String, ByRef PODate As DateTime, ByRef DELDate As DateTime, Optional ByVal Message As String = "") As Boolean

            ' The ByRef parameters are never reassigned here, so callers see no change to them.
            Dim flagvalue As Boolean = True
            If PODate.ToString.Trim = "" Or PODate = DateTime.MinValue Or PODate = New DateTime(1900, 1, 1) Then
                Return flagvalue
            Else

                Dim Validate As WindowsApplication1.clsValidate = New WindowsApplication1.clsValidate()

                ' Under Option Compare Text, "mypodetails" selects the same branch as
                ' "MYPODETAILS".
                Select Case type
                    Case "MYPODETAILS"

                        ' Only this branch passes DELDate and Message, and it fails when
                        ' Datecompare returns False.
                        If Not Validate.Datecompare(PODate, DELDate, Message) Then
                            flagvalue = False
                        End If
                    Case "IODETAILS"

                        ' The IODETAILS branch checks PODate alone.
                        If Validate.Validatedate(PODate) = False Then
                            flagvalue = False
                        End If

                End Select
                Validate = Nothing
                Return flagvalue
            End If

        End Function

#Region "Validation Area"

        ''' <summary>
        ''' Always returns True; Supp and Vend are neither read nor changed.
        ''' </summary>
        Public Function ValidateSupplierExistence(ByRef Supp As String, ByRef Vend As String) As Boolean
            Dim flagvalue As Boolean = True

            flagvalue = True

            Return flagvalue
        End Function

#End Region

    End Module
End Namespace
