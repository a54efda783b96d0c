' Holds session-wide values and provides WinForms and DevExpress helpers that fill a checked combo
' box from a query, send a chat-style message through a configured service call, build zip
' archives with Chilkat, and walk a control tree to clear it, make it editable or enable it. The
' globals are shared state: gsTranType decides whether the query is randomised and encrypted, and
' gsUser, gsPassword, gsServiceNames and gsFullName feed the message call. The three control
' helpers recurse through each object's child collection, found by late-bound property access.
' Option Compare Text makes every string equality test here case-insensitive.
Option Compare Text
Imports WindowsApplication1
Imports Oracle.ManagedDataAccess.Client
Imports Chilkat
Imports System.Linq
Imports System.Web.Script.Serialization
Imports DevExpress.XtraPrinting
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraGrid
Imports System.Text.Json
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Namespace Global.A
Partial Module CommonQuery

    Public gsUser As String
    Public gsPassword As String
    ''' <summary>
    ''' Only element 0 is read, so the array must be non-empty before WriteLog_Test runs, or the
    ''' index error is caught and reported.
    ''' </summary>
    Public gsServiceNames As String()
    Public gsFullName As String
    ''' <summary>
    ''' Also passed to DataReaderOthers, so it selects how the query is executed as well as whether
    ''' it is encrypted.
    ''' </summary>
    Public gsTranType As String
    ''' <summary>
    ''' Overwritten on each load when the transaction type matches, with a random Single converted
    ''' to text.
    ''' </summary>
    Public pcName_int As String
#Region " Chat "


    ''' <summary>
    ''' Clearing the items first means repeated calls replace the list instead of appending
    ''' duplicates.
    ''' </summary>
    Public Sub f_load_user_CHED_Test(ByVal Cust As CheckedComboBoxEdit)
        Try
            Cust.Properties.Items.Clear()
            Dim dt As New DataTable
            Dim credential As String = ""
            Dim xSQL As String = ""
            xSQL = ""
            xSQL = xSQL & mdlExecuteQueries.FC_G_SQL_1(5417983)
            xSQL = xSQL & mdlExecuteQueries.FC_G_SQL_1(5418155)
            ' When the type matches, a random value is appended, the plain query is logged at
            ' level 5, and the encrypted form is logged after it.
            If gsTranType = mdlExecuteQueries.FC_G_SQL_1(38015) Then
                ' Rnd returns a value in [0, 1), stored through implicit conversion as text such
                ' as "0.7055475".
                pcName_int = Rnd()
                xSQL = xSQL & mdlExecuteQueries.FC_G_SQL_1(38018) & pcName_int
                CCMService.Common.Logger.WriteLog(5, mdlExecuteQueries.FC_G_SQL_1(38023) & xSQL)
                xSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(xSQL, mdlExecuteQueries.FC_G_SQL_1(38056))
                CCMService.Common.Logger.WriteLog(5, mdlExecuteQueries.FC_G_SQL_1(38089) & xSQL)
            End If

            ' Receives either the plain or the encrypted text, depending on the branch above; a
            ' Nothing result simply leaves the list empty.
            dt = DataReaderOthers(xSQL, gsTranType)


            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' IIf evaluates both branches, so the late-bound read runs twice per row;
                        ' a DBNull value becomes an empty item.
                        Dim x = Cust.Properties.Items.Add(IIf(IsDBNull(CallByName(dt.Rows(i).Item(mdlExecuteQueries.FC_G_SQL_1(4259)), mdlExecuteQueries.FC_G_SQL_1(1366179), CallType.Get)), "", CallByName(dt.Rows(i).Item(mdlExecuteQueries.FC_G_SQL_1(4259)), mdlExecuteQueries.FC_G_SQL_1(1366179), CallType.Get)))
                    Next
                End If
            End If
            ' Applied even when no rows came back.
            Cust.Properties.Appearance.Font = New Font(mdlExecuteQueries.FC_G_SQL_1(131162), 7.8F, FontStyle.Regular, GraphicsUnit.Point, 0)
        Catch ex As Exception
            FC_G_Except(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' An empty message returns before any service call.
    ''' </summary>
    Public Sub WriteLog_Test(ByVal msg As String, ByVal cUser As String)
        Try

            Dim ichat As String = ""
            If msg = "" Then Exit Sub
            ichat = ""
            ichat &= mdlExecuteQueries.FC_G_SQL_1(6596191)
            ' Each value has apostrophes doubled, so O'Neil becomes O''Neil and cannot close the
            ' literal early; the values are joined in the order message, cUser, gsUser, full name.
            ichat = ichat & mdlExecuteQueries.FC_G_SQL_1(6596381) & Replace(msg, "'", "''") & mdlExecuteQueries.FC_G_SQL_1(741892) & Replace(cUser, "'", "''") & mdlExecuteQueries.FC_G_SQL_1(741892) & Replace(gsUser, "'", "''") & mdlExecuteQueries.FC_G_SQL_1(741892)
            ichat = ichat & Replace(gsFullName, "'", "''") & mdlExecuteQueries.FC_G_SQL_1(6596418)
            Dim config As New ArrayList
            config.Add(mdlExecuteQueries.FC_G_SQL_1(68702))
            config.Add(mdlExecuteQueries.FC_G_SQL_1(6596497) & ichat)
            ' The final argument is 1, and the call uses only the first service name.
            Dim activityResult As String = CallServiceByConfig(mdlExecuteQueries.FC_G_SQL_1(6596518), config, gsUser, gsPassword, gsServiceNames(0), 1)
            ' The first two characters are treated as a status code and the rest as text; a result
            ' shorter than two characters throws and reaches the Catch.
            Dim Title As String = activityResult.Substring(0, 2)
            ' A matching code is silent; any other code shows the text from index 2 onward.
            If Title = mdlExecuteQueries.FC_G_SQL_1(2104) Then
            Else
                Dim aku As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(activityResult.Substring(2), mdlExecuteQueries.FC_G_SQL_1(6596555), MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            FC_G_Except(ex, Nothing)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Adds one file or directory to the archive at Des; False is returned only when an exception
    ''' is raised.
    ''' </summary>
    Public Function myZip2(ByVal Src As String, ByRef Des As String) As Boolean
        Try
            Dim GenZip As New Chilkat.Zip()
            Using GenZip
                GenZip.FileName = Des
                Dim t0 As Boolean = GenZip.UnlockComponent(mdlExecuteQueries.FC_G_SQL_1(4901185))
                GenZip.TempDir = Application.StartupPath & mdlExecuteQueries.FC_G_SQL_1(2737141)
                ' Relative values of Src resolve against the process working directory.
                GenZip.AppendFromDir = Environment.CurrentDirectory
                Dim t1 As Boolean
                t1 = GenZip.AppendOneFileOrDir(Src, False)
                Dim t2 As Boolean = GenZip.WriteZipAndClose()
                GenZip.Dispose()
            End Using
            Return True
        Catch ex As Exception
            FC_G_Except(ex, Nothing)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike myZip2 there is no Try block, so exceptions propagate to the caller, and any normal
    ''' completion returns True.
    ''' </summary>
    Public Function zipFiles(ByVal sourcepath As String, ByRef outputfile As String, ByRef url As String) As Boolean

        Dim zip As New Chilkat.Zip
        Dim success As Boolean
        Dim pathEntryName As String = String.Empty
        Dim taskName As String = String.Empty
        success = zip.UnlockComponent(mdlExecuteQueries.FC_G_SQL_1(4901185))
        Dim newZipOk As Boolean = zip.NewZip(outputfile)
        ' Every entry name inside the archive begins with url followed by this fragment.
        zip.PathPrefix = url & mdlExecuteQueries.FC_G_SQL_1(63866)
        zip.AppendFromDir = sourcepath
        ' With the recurse argument False, only files directly inside sourcepath that match the
        ' pattern are added.
        success = zip.AppendFiles(mdlExecuteQueries.FC_G_SQL_1(1940492), False)
        ' The archive is written before it is closed; reversing these would lose the pending
        ' entries.
        zip.WriteZip()
        zip.CloseZip()

        zipFiles = True
    End Function
    ''' <summary>
    ''' The type checks are not exclusive, so a control matching several of them receives each
    ''' assignment before its children are visited.
    ''' </summary>
    Public Sub FC_Misc_CleanControl_Test(ByVal ctl As Object)
        Try
            If TypeOf (ctl) Is TextEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67369), CallType.Let, "")
                CallByName(CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67182), CallType.Get), mdlExecuteQueries.FC_G_SQL_1(1389068), CallType.Let, "")
            End If
            If TypeOf (ctl) Is LookUpEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67378), CallType.Let, "")
            End If
            If TypeOf (ctl) Is CheckEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(1098998), CallType.Let, False)
            End If
            ' Objects without this child property throw, and the empty Catch ends that branch
            ' quietly while siblings at outer levels continue.
            For Each objCtl In CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67281), CallType.Get)


                FC_Misc_CleanControl_Test(objCtl)
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The first matching editor type gets the value and returns at once, so children of matched
    ''' controls are not visited.
    ''' </summary>
    Public Sub FC_Misc_SetEditabelControl_Test(ByVal ctl As Object, ByVal IEditAble As Boolean)
        Try
            If TypeOf (ctl) Is TextEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            If TypeOf (ctl) Is DateEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            If TypeOf (ctl) Is CheckEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            If TypeOf (ctl) Is LookUpEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            If TypeOf (ctl) Is SimpleButton Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            If TypeOf (ctl) Is ButtonEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            If TypeOf (ctl) Is RadioGroup Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            If TypeOf (ctl) Is SpinEdit Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, IEditAble)
                Exit Sub
            End If
            '=============================================


            If TypeOf (ctl) Is DataTable Or TypeOf (ctl) Is DataSet Or TypeOf (ctl) Is DataRow Then
                'do nothing
            Else
                For Each objCtl In CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67281), CallType.Get)
                    FC_Misc_SetEditabelControl_Test(objCtl, IEditAble)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Matches the exact runtime type name rather than using TypeOf, so derived classes fall
    ''' through to recursion instead of matching.
    ''' </summary>
    Public Sub FC_Misc_SetEnableControl_Test(ByVal ctl As Object, ByVal isEnabled As Boolean)
        Try
            ' For these three type names, the same value goes to the control and to one property
            ' of its nested object.
            If ctl.GetType().FullName = mdlExecuteQueries.FC_G_SQL_1(2752868) Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, isEnabled)
                CallByName(CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67182), CallType.Get), mdlExecuteQueries.FC_G_SQL_1(67203), CallType.Let, isEnabled)
                Exit Sub
            End If
            If ctl.GetType().FullName = mdlExecuteQueries.FC_G_SQL_1(2752931) Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, isEnabled)
                CallByName(CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67182), CallType.Get), mdlExecuteQueries.FC_G_SQL_1(67203), CallType.Let, isEnabled)
                Exit Sub
            End If
            If ctl.GetType().FullName = mdlExecuteQueries.FC_G_SQL_1(2752994) Then
                CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67266), CallType.Let, isEnabled)
                CallByName(CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67182), CallType.Get), mdlExecuteQueries.FC_G_SQL_1(67203), CallType.Let, isEnabled)
                Exit Sub
            End If
            If ctl.GetType().FullName = mdlExecuteQueries.FC_G_SQL_1(2753059) Then
                ' Inverted: enabling sets this property False and disabling sets it True.
                If isEnabled = True Then
                    CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67167), CallType.Let, False)
                Else
                    CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67167), CallType.Let, True)
                End If
                Exit Sub
            End If
            If ctl.GetType().FullName = mdlExecuteQueries.FC_G_SQL_1(2753126) Then
                If isEnabled = True Then
                    CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67167), CallType.Let, False)
                Else
                    CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67167), CallType.Let, True)
                End If
                Exit Sub
            End If

            '=============================================


            If TypeOf (ctl) Is DataTable Or TypeOf (ctl) Is DataSet Or TypeOf (ctl) Is DataRow Then
                'do nothing
            Else
                ' Any failure on a child is swallowed by the Catch, so the walk stops only along
                ' that branch.
                For Each objCtl In CallByName(ctl, mdlExecuteQueries.FC_G_SQL_1(67281), CallType.Get)
                    FC_Misc_SetEnableControl_Test(objCtl, isEnabled)
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

End Module


End Namespace
