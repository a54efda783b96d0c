' Shared session globals plus helpers for the forms: skin menu wiring with the chosen skin kept in
' the registry, a semicolon-list formatter, query wrappers that feed the globals to
' Database.GetDataSQL, a web reader, DBNull replacement, a login check and a central error
' handler. The query, login and error helpers read the globals, so those globals must be filled
' before any of them is called. Errors caught in the helpers go through ExceptionHandler, which
' ends in RecordErrorToDatabase. Option Compare Text makes every string "=" here case-insensitive,
' including the company code test and the type-name test.
Option Compare Text

Imports WindowsApplication1
#Region "Imports"

Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

#End Region

Namespace Global.A
    Partial Module mdlGeneral

#Region "Variables"
        ''' <summary>
        ''' Decides which branch fnGetWebResponseConnectionOf uses to fetch a URL.
        ''' </summary>
        Public TYPE_APPLICATION As APPLICATION_TYPE
        Public gDB_CONNECT_STRING As String
        Public gSERVER_CONNECT_STRING As String
        ''' <summary>
        ''' Both GetDataSQL overloads read only element 0, so this array must be set and hold at
        ''' least one entry before any query runs.
        ''' </summary>
        Public gSERVICE_URLS As String()
        Public gCOMPANY_CODE As String
        Public gUSER_LOGIN_CODE As String
        ''' <summary>
        ''' As an Integer this always formats to at least one digit, so in IsInitConnection only the
        ''' two string globals can make the blank test true.
        ''' </summary>
        Public gUSER_ACCESS_LEVEL As Integer
        Public gUSER_ID As String
        ''' <summary>
        ''' Set on every skin click, even when the caption is blank and nothing is saved.
        ''' </summary>
        Public gDEFSKIN As String
        Public gDB_NAME As String
#End Region

        ''' <summary>
        ''' Registers the bonus and office skin libraries before building the popup so their skins
        ''' are listed, then hooks the click handler on each item and on items one level inside
        ''' nested containers. Last, it applies the skin saved by SkinBarItem_ItemClick. Calling
        ''' this twice attaches each handler twice.
        ''' </summary>
        Public Sub MyGetSkinMainRibbon(ByVal RibbonSub As BarLinkContainerItem, ByVal DevBarManager1 As DevExpress.XtraBars.BarManager)
            DevExpress.UserSkins.BonusSkins.Register()
            DevExpress.UserSkins.OfficeSkins.Register()
            DevExpress.XtraBars.Helpers.SkinHelper.InitSkinPopupMenu(RibbonSub)
            Dim _GetSkinStyle As String
            For i As Integer = 0 To CType(RibbonSub, BarCustomContainerItem).ItemLinks.Count - 1
                AddHandler CType(RibbonSub, BarCustomContainerItem).ItemLinks.Item(i).Item.ItemClick, AddressOf SkinBarItem_ItemClick
                ' An exact full-name match, so subclasses of BarCustomContainerItem and deeper
                ' nesting levels are not walked.
                If CType(RibbonSub, BarCustomContainerItem).ItemLinks.Item(i).Item.GetType.FullName = "DevExpress.XtraBars.BarCustomContainerItem" Then
                    For j As Integer = 0 To TryCast(CType(RibbonSub, BarCustomContainerItem).ItemLinks.Item(i).Item, BarCustomContainerItem).ItemLinks.Count - 1
                        AddHandler TryCast(CType(RibbonSub, BarCustomContainerItem).ItemLinks.Item(i).Item, BarCustomContainerItem).ItemLinks.Item(j).Item.ItemClick, AddressOf SkinBarItem_ItemClick
                        ' Sets the parent container at index i to visible, once for each of its
                        ' children.
                        CType(RibbonSub, BarCustomContainerItem).ItemLinks.Item(i).Item.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Next
                End If
            Next
            ' Reads the VB registry area keyed by the product name, with "" as the default when
            ' nothing has been saved yet.
            _GetSkinStyle = GetSetting(Application.ProductName, "Settings", "DEFSKIN", "")
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(_GetSkinStyle)
        End Sub

        ''' <summary>
        ''' The clicked caption is taken as the skin name. The global is updated before the blank
        ''' check, but only a non-blank name is written to the registry.
        ''' </summary>
        Private Sub SkinBarItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
            Dim _ItemClick As String = e.Link.Caption
            gDEFSKIN = e.Link.Caption
            If _ItemClick.Trim = "" Then
                Exit Sub
            Else
                SaveSetting(Application.ProductName, "Settings", "DEFSKIN", _ItemClick)
            End If
        End Sub

        ''' <summary>
        ''' Splits on ";" and appends ",item , " for each non-blank trimmed piece and " , " for each
        ''' blank one. For example, "A; ;B" gives ",A ,  , ,B , ". An empty string splits into one
        ''' blank piece and gives " , ". Any exception is recorded and turns the result into "".
        ''' </summary>
        Public Function fncAddRowReqType(ByRef vSeverity As Object) As String
            Dim _StrArray As String
            Dim varItems() As Object

            Try
                _StrArray = ""
                varItems = Split(vSeverity, ";")
                For i As Integer = 0 To varItems.Length - 1
                    If Trim(varItems(i)) = "" Then
                        _StrArray &= " , "
                    Else
                        _StrArray = _StrArray & "," & Trim(varItems(i)) & " , "
                    End If
                Next
                Return _StrArray
            Catch ex As Exception
                _StrArray = ""
                Dim judul As String = ""
                Dim strLineCode As Integer
                ' The regex calls have a one-second timeout. strLineCode stays 0 unless the text
                ' starting six characters after the "C:\" match parses as an integer.
                If Regex.IsMatch(ex.StackTrace, "C:\\", RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                    ' A match at index 0 is skipped by this test.
                    If Val(Regex.Match(ex.StackTrace, "C:\\", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                        Integer.TryParse(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "C:\\", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6), strLineCode)
                    End If
                End If
                ' The error is recorded with an empty file source and an empty object name.
                RecordErrorToDatabase(strLineCode, ex.Message, String.Empty, judul, gDB_CONNECT_STRING, Nothing)
                Return _StrArray
            End Try

        End Function

        ''' <summary>
        ''' lsErrorMessage is a fresh local and is not read after the call, so callers only get the
        ''' DataTable.
        ''' </summary>
        Public Function GetDataSQL(ByVal pSQL As String, Optional ByVal vDbName As String = Nothing) As DataTable
            Dim lsErrorMessage As String = String.Empty
            Return Database.GetDataSQL(pSQL, gDB_CONNECT_STRING, gSERVER_CONNECT_STRING, gSERVICE_URLS(0), lsErrorMessage, vDbName)
        End Function

        ''' <summary>
        ''' Same as the overload above, but it also hands an existing Oracle connection to
        ''' Database.GetDataSQL.
        ''' </summary>
        Public Function GetDataSQL(ByVal pSQL As String, ByVal vConnection As Oracle.ManagedDataAccess.Client.OracleConnection, Optional ByVal vDbName As String = Nothing) As DataTable
            Dim lsErrorMessage As String = String.Empty
            Return Database.GetDataSQL(pSQL, gDB_CONNECT_STRING, gSERVER_CONNECT_STRING, gSERVICE_URLS(0), lsErrorMessage, vConnection, vDbName)
        End Function

        Public Function fnGetWebResponseConnectionOf(ByVal pURL As String) As String
            Try
                Dim lsResponse As String = ""
                ' In web-service mode the fetch is delegated to CCMService. Otherwise WebClient
                ' reads the URL directly.
                If TYPE_APPLICATION = APPLICATION_TYPE.WEB_SERVICE Then
                    lsResponse = CCMService.WebHttp.ProductService.fngetwebresponse(pURL)
                Else
                    Using webClient As New WebClient()
                        Using responseStream As Stream = webClient.OpenRead(pURL)
                            Using responseReader As New StreamReader(responseStream)
                                ' Only the first line of the body is returned, and it is Nothing
                                ' if the body is empty.
                                lsResponse = responseReader.ReadLine()
                            End Using
                        End Using
                    End Using
                End If
                Return lsResponse
            Catch ex As Exception
                ExceptionHandler(ex, Nothing)
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Services, ex.Message & " - " & pURL)
                ' CStr(False) is the string "False", so callers have to compare against that text
                ' to detect a failure.
                Return CStr(False)
            End Try
        End Function

        ''' <summary>
        ''' Only DBNull is replaced: String gives "", Integer gives 0 and DateTime gives MinValue.
        ''' For any other T, DBNull comes back unchanged. Values that are not DBNull are returned as
        ''' they are, not converted to T, so callers still have to cast the Object.
        ''' </summary>
        Public Function ChangeIsDBNull(Of T)(ByVal varChange As Object) As Object
            If IsDBNull(varChange) Then
                If GetType(T).Equals(GetType(String)) Then
                    Return String.Empty
                ElseIf GetType(T).Equals(GetType(Integer)) Then
                    Return 0
                ElseIf GetType(T).Equals(GetType(DateTime)) Then
                    Return DateTime.MinValue
                End If
            End If
            Return varChange
        End Function

        Public Function IsInitConnection() As Boolean
            Dim lbResult As Boolean

            Try
                lbResult = True
                ' Only this company code needs a login code and a user id. Every other code passes
                ' straight through as True.
                If gCOMPANY_CODE = "BRIMELIN" Then
                    If If(gUSER_LOGIN_CODE, "").Trim = "" Or gUSER_ACCESS_LEVEL.ToString.Trim = "" Or If(gUSER_ID, "").Trim = "" Then
                        Dim hasil As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Connection to database server has failed!" & "Please try again later", "Connection Error")
                        lbResult = False
                    End If
                Else
                    lbResult = True
                End If
            Catch ex As Exception
                ' lbResult was already True before the try block, so an exception here still
                ' reports success.
                ExceptionHandler(ex, Nothing)
            End Try
            Return lbResult
        End Function

#Region "Function Error Control"

        ''' <summary>
        ''' Hides the wait form first, then unwraps one level of InnerException and uses the inner
        ''' trace to find a source frame. The last frame with a file name is preferred, falling back
        ''' to the last frame of any kind. The result is recorded under the form's name when frm is
        ''' given, otherwise under the source file name. ex must hold an Exception.
        ''' </summary>
        Public Sub ExceptionHandler(ByRef ex As Object, Optional frm As Object = Nothing)
            WaitForm.Instance.Visible = False
            Dim lnColNumber As Integer = 0
            Dim lcErrorObjName As String = String.Empty
            Dim lcErrorSource As String = String.Empty
            Dim lcErrorMessage As String = String.Empty
            Dim lnFrame As Integer = 0
            Dim st As StackTrace = Nothing
            Dim lexError As Exception = TryCast(ex, Exception)
            If lexError.InnerException IsNot Nothing Then
                lexError = lexError.InnerException
            End If

            Try
                st = New StackTrace(lexError, True)

                Dim stFrame As Object = Nothing
                If st.FrameCount > 0 Then
                    stFrame = st.GetFrames().Where(Function(frameInfo) Not String.IsNullOrEmpty(frameInfo.GetFileName())).Select(Function(frameInfo) frameInfo).LastOrDefault()
                End If

                If stFrame Is Nothing Then
                    lnFrame = st.FrameCount - 1
                    If lnFrame = -1 Then
                        lnColNumber = 0
                        lcErrorObjName = "<Source not available>"
                        lcErrorSource = "<Source not available>"
                        ' The message always comes from the outer exception's ToString, while the
                        ' location comes from the inner exception's trace.
                        lcErrorMessage = ex.ToString
                    Else
                        lnColNumber = st.GetFrame(lnFrame).GetFileLineNumber()
                        lcErrorObjName = st.GetFrame(lnFrame).GetMethod().Name
                        lcErrorSource = st.GetFrame(lnFrame).GetFileName
                        lcErrorMessage = ex.ToString
                    End If
                Else
                    lnColNumber = stFrame.GetFileLineNumber()
                    lcErrorObjName = stFrame.GetMethod().Name
                    lcErrorSource = stFrame.GetFileName
                    lcErrorMessage = ex.ToString
                End If

                If lcErrorSource IsNot Nothing Then
                    ' Keeps only the file name after the last backslash.
                    lcErrorSource = lcErrorSource.Substring(lcErrorSource.LastIndexOf("\") + 1)
                Else
                    lcErrorSource = "<Source not available>"
                End If
                ' frm.Name is late-bound, so any object with a Name member works here.
                Dim lcErrorFileSource As String = If(frm IsNot Nothing, frm.Name, If(Not lcErrorSource.Trim.Equals(String.Empty), lcErrorSource, "<Source not available>"))

                Dim lbRecorded As Boolean = RecordErrorToDatabase(lnColNumber, lcErrorMessage, lcErrorFileSource, lcErrorObjName, gDB_CONNECT_STRING, lexError.StackTrace)

            Catch exc As Exception
                ' Any failure while analysing or recording the error is shown in a message box
                ' instead of being rethrown.
                Dim lResult As DialogResult = ShowMessageBox(exc.Message, "<Source not available>", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            End Try

        End Sub

#End Region

        ''' <summary>
        ''' Reloads tblData from pSQL and binds a copy to the navigator. A null or zero-row result
        ''' returns early, leaving tblNavigator as a new empty table and the navigator's data source
        ''' untouched. The old rows are copied only for FrmDpBase; otherwise tblOld is passed on
        ''' empty.
        ''' </summary>
        Public Sub FillDataNavigator(ByVal pSQL As String, ByRef tblData As DataTable, ByRef tblNavigator As DataTable, ByVal pKeyColumns() As String, ByRef oNavigator As DataNavigator, ByRef frm As XtraForm, Optional ByVal pPosition As Integer = -1, Optional ByVal pDbName As String = Nothing)
            Dim tblOld As New DataTable
            Try
                Try
                    If TypeOf frm Is FrmDpBase Then
                        tblOld = tblData.Copy()
                    End If
                    tblData = GetDataSQL(pSQL, pDbName)
                    tblNavigator = New DataTable
                    If tblData Is Nothing Then Return
                    If Not IsNothing(tblData) Then
                        If tblData.Rows.Count = 0 Then Return
                    End If
                    ' The copy is taken before the primary key is set, so only tblData carries the
                    ' key.
                    tblNavigator = tblData.Copy()

                    Dim lnLastIndex As Integer
                    Dim keyColumns() As DataColumn
                    If pKeyColumns.Length > 0 Then
                        keyColumns = New DataColumn(pKeyColumns.Length - 1) {}
                        For i As Integer = 0 To pKeyColumns.Length - 1
                            ' Columns are looked up by name in tblData.
                            keyColumns(i) = tblData.Columns(pKeyColumns(i))
                        Next
                        tblData.PrimaryKey = keyColumns
                    End If

                    If TypeOf frm Is FrmCore Then
                        CType(frm, FrmCore).SetNavigatorPostion(tblOld, tblData)
                        ' For FrmCore, the form decides the position after comparing the old rows
                        ' with the new ones.
                        pPosition = CType(frm, FrmCore).mnPosition
                    End If

                    oNavigator.DataSource = tblNavigator
                    lnLastIndex = tblData.AsEnumerable().Select(Function(row) row).Count() - 1
                    ' A position past the last row falls back to 0. For example, 5 rows give a
                    ' last index of 4, so 7 becomes 0, while the default -1 is kept.
                    If lnLastIndex < pPosition Then pPosition = 0
                    ' Late-bound call, so frm must expose SetPosition at runtime.
                    CObj(frm).SetPosition(pPosition)
                Catch ex As Exception
                    ExceptionHandler(ex, frm)
                End Try
            Finally
                ' Runs on the early returns as well, disposing the old copy or the empty
                ' placeholder table.
                tblOld.Dispose()
                tblOld = Nothing
            End Try
        End Sub

    End Module
End Namespace
