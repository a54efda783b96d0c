' Exports a branch file for a chosen date range. The database procedure produces the file; the
' code moves it to the place picked in a save dialog and writes a companion .TMP control file
' holding a timestamp, the file name, a checksum and the record count. Control enters through the
' toolbar click handler, which calls frmexport or frmexit. frmexport runs validatedata first, then
' the procedure call, then the file steps in a fixed order. Closing is gated by the shared
' Canclose flag, which only frmexit sets. Option Compare Text makes the "=" and "<>" string
' comparisons here ignore case.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Imports TORVEDOR

Public Class frmGNSFileExport
    Dim objToolBar As LDToolBar
    Dim dt As DataTable
    ''' <summary>
    ''' Starts False, so FormClosing cancels every close until frmexit sets it True after the user
    ''' confirms.
    ''' </summary>
    Dim Canclose As Boolean
    Dim LDCommonFn As New LDcommonFunctions
    Dim LDconn As New LDconnection
    Dim RepositoryItemCheckEditLL As New RepositoryItemCheckEdit
    Private tl As Thread
    ''' <summary>
    ''' BranchCode is built once at Load and later prefixed to the name returned by the database,
    ''' giving the path where the generated file is expected.
    ''' </summary>
    Dim MajorCode As String = ""
    Dim mFinalFirst As String = ""
    Dim mFinalFilename As String
    Dim mFilename As String
    Dim BranchCode As String = ""
    Dim SourceFilepath As String = ""
    Dim mdsFatca As DataSet
    Dim mExceptionmessage As String = ""
    Dim dsIntroducer As New DataSet
    Dim AccmsgBox As String = ""
    Dim rowCount As Integer = 0
    Dim usercnt As Integer = 0
    Dim UnloadSucessful As Boolean = False
    Dim LDDllobj As New TORVEDOR.clsImportExport
    Dim LdmasterdetailsDll As New TORVEDOR.clsLdmasterdetails
    Dim LdDllExcel As New TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' These Object-typed wrappers store into typed fields. Assigning the scalar result to
    ''' FinalFirst converts it to String, so the Mid and InStr calls in frmexport work on text.
    ''' </summary>
    Private Property FinalFirst As Object
        Get
            Return mFinalFirst
        End Get
        Set(value As Object)
            mFinalFirst = value
        End Set
    End Property
    Private Property dsFatca As Object
        Get
            Return mdsFatca
        End Get
        Set(value As Object)
            mdsFatca = value
        End Set
    End Property
    Private Property Exceptionmessage As Object
        Get
            Return mExceptionmessage
        End Get
        Set(value As Object)
            mExceptionmessage = value
        End Set
    End Property
    Private Property FinalFilename As Object
        Get
            Return mFinalFilename
        End Get
        Set(value As Object)
            mFinalFilename = value
        End Set
    End Property
    Private Property Filename As Object
        Get
            Return mFilename
        End Get
        Set(value As Object)
            mFilename = value
        End Set
    End Property

    ''' <summary>
    ''' Together with LD_DisableCloseButton at Load, this makes the confirmed Exit path in frmexit
    ''' the way the window closes.
    ''' </summary>
    Private Sub frmGNSFileExport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Me.Canclose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, Escape clears both date editors and re-enables them, undoing the
    ''' disabled state that Datecheck sets.
    ''' </summary>
    Private Sub frmGNSFileExport_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If (XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    dteditEndOpening.Text = ""
                    dteditStartOpening.Text = ""

                    dteditStartOpening.Enabled = True
                    dteditEndOpening.Enabled = True
                End If
            End If
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub

    Private Sub frmGNSFileExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim formItems As New ArrayList
            Dim dtf As New DataTable
            Dim file1 As String = ""
            Dim file2 As String = ""
            ' KeyPreview must be True so the form's KeyDown sees Escape before the focused editor
            ' does.
            LDCommonFn.LD_DisableCloseButton(Handle)
            Me.AutoSize = False
            Me.KeyPreview = True
            Me.Top = 0
            Me.Left = 0
            Me.MaximizeBox = False
            ' An empty major code or "BL0000" uses the trimmed gBR as it is. Otherwise trailing
            ' slashes are removed and the major code is appended between slashes; for example, gBR
            ' "X/" with major code "M1" gives "X/M1/".
            If gMajorCode.Trim = "" Or gMajorCode = "BL0000" Then
                BranchCode = Trim(gBR)
            Else
                BranchCode = Trim(gBR).TrimEnd("/") & "/" & gMajorCode.Trim & "/"
            End If

            ' BarManagerFatcaExp_ItemClick dispatches on the item's image index, not on these
            ' captions.
            formItems.Add("Generate Fatca File")
            formItems.Add("Exit")
            objToolBar = New LDToolBar
            objToolBar.LD_ToolBar(Me, BarManagerFatcaExp, Bar1, formItems)
            ' The check editor stores 1D for checked and 0D for unchecked, grayed and null.
            With RepositoryItemCheckEditLL
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = 0
                .NullText = 0D
                .ValueGrayed = 0D
            End With
            ' Both dates default to today, which passes every rule in validatedata.
            Me.dteditStartOpening.DateTime = Now.Date
            Me.dteditEndOpening.DateTime = Now.Date
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub

    Public Sub frmexit()
        Try
            If (XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                ' Canclose is set before Me.Close so that FormClosing lets this close through.
                Me.Canclose = True
                UnloadSucessful = True
                gLDConn.gcConn.Close()

                ' Re-enables the parent's menu item for this export before the form is closed and
                ' disposed.
                frmParent.mnuExpGNSFiles.Enabled = True
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                Me.Close()
                Me.Dispose(UnloadSucessful)
            End If
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The order is validate, confirm, run the procedure, parse its reply, pick the target, move
    ''' the file, then checksum and write the control file. Any return along the way leaves no
    ''' control file.
    ''' </summary>
    Public Sub frmexport()
        Try
            Logger.WriteLog(LogCategory.Information, "Generate Filer Entry Set.")
            If Not validatedata() Then
                Return
            End If
            Logger.WriteLog(LogCategory.Information, "Filer Entry Set Validated.")
            Dim strFilename As String = ""
            Dim lenFiletype As Integer
            Dim Filerfilename As Object
            Dim FilePath As String
            Dim FolderName As String
            Dim strfile As String
            Dim txtfilercount As Integer
            Dim strExceptionMsg As String = ""
            Dim ArrFirst As New ArrayList
            Dim ArrSecond As New ArrayList

            Logger.WriteLog(LogCategory.Information, " @BranchCode=" & gBranchCode)
            Logger.WriteLog(LogCategory.Information, "Start Date : " & dteditStartOpening.Text)
            Logger.WriteLog(LogCategory.Information, "End Date : " & dteditEndOpening.Text)
            If (XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then

                ' The elements are concatenated into one exec statement. Each single quote opened
                ' in one element is closed at the start of the next, so the pieces form valid SQL
                ' only in this order.
                ArrFirst.Add("exec FatcaExcelFile")
                ArrFirst.Add("")
                ArrFirst.Add("")
                ArrFirst.Add(" @StartDate= '" & dteditStartOpening.Text)
                ArrFirst.Add("', @EndDate= '" & dteditEndOpening.Text)
                ArrFirst.Add("', @BranchCode='" & gBranchCode)
                ArrFirst.Add("'")

                Try

                    FinalFirst = ExecuteScalarSqlNew("", ArrFirst, gDBServer, gDBName, gConnStrings(0), 1)
                    Dim mag As String
                    Dim findchar As String
                    Dim pos, times As Integer
                    Dim param As String
                    ' A reply is treated as success only when its first two characters are "WA",
                    ' ignoring case. Any other reply is shown to the user as it stands.
                    If UCase(Mid(FinalFirst, 1, 2)) = "WA" Then
                        If InStr(FinalFirst, "Variables", vbTextCompare) > 0 Then
                            pos = InStr(FinalFirst, "Variables", vbTextCompare)
                            times = InStr(pos + 1, FinalFirst, "Variables", vbTextCompare) - pos
                            ' Everything after the first "Variables" marker is kept and trimmed.
                            ' For example, a reply ending "Variables NAME.TXT$12" leaves
                            ' "NAME.TXT$12", which is split below into the name "NAME.TXT" and the
                            ' count 12.
                            strfile = Trim(Mid(FinalFirst, pos + Len("Variables")))
                            ' The text after the marker is split on '$': part 0 is the file
                            ' name and part 1 the record count. If there is no '$' part, the
                            ' index throws and the inner Catch reports it and ends the export.
                            Dim strParts() As String = strfile.Split("$"c)
                            strfile = strParts(0)
                            txtfilercount = CInt(strParts(1))
                        Else
                            XtraMessageBox.Show(FinalFirst, Me.Text)
                            Exit Sub
                        End If

                        With frmParent.Cmdlg
                            .Title = "Generate Filer Entry Set File"
                            .InitialDirectory = gSourceFilePath
                            ' The dialog is preset to the name the database returned. Cancel or
                            ' an empty FileName stops the export here.
                            .FileName = strfile
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End With
                        strFilename = strfile.Replace("$$", "999")
                        If frmParent.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If

                        ' SafeFileName is the chosen name without its folder. Filename is then
                        ' rebuilt from the folder plus that name, so it equals the full dialog
                        ' path.
                        Filerfilename = frmParent.Cmdlg.SafeFileName
                        ' This is where the database output is expected: the BranchCode prefix
                        ' followed by the returned name.
                        FinalFilename = BranchCode & strfile
                        Filename = frmParent.Cmdlg.FileName
                        FilePath = System.IO.Path.GetDirectoryName(Filename)
                        FolderName = System.IO.Path.GetDirectoryName(Filename)
                        Logger.WriteLog(LogCategory.Information, "Selected file in File Location: " & FinalFilename)
                        Filename = FolderName & "\" & Filerfilename
                        If Filerfilename = "" Then Exit Sub
                        ' The database output lives at BranchCode & name. If the chosen path
                        ' differs, ignoring case, it is copied there and, once the copy
                        ' succeeds, the source is deleted.
                        If UCase(FinalFilename) <> UCase(Filename) Then
                            Dim IsCopied As Boolean = CopyFileData(CStr(FinalFilename), CStr(Filename))
                            If Not IsCopied Then Throw New IOException("File copy failed: " & CStr(Filename))
                            Dim IsDeleted As Boolean = DeleteFileData(CStr(FinalFilename))
                        End If
                        Dim text As String = Filename
                        ' The checksum below is taken from the file's text as it stands after this
                        ' call.
                        Dim check As Boolean = EncriptCopyFileData(text, CStr(Filename & ""))

                        ' Local time as fourteen digits. It is written twice, separated by "|", as
                        ' the first line of the control file.
                        Dim UTF8Date As String = DateTime.Now.ToString("yyyyMMddHHmmss")

                        Dim FileIntro As String = File.ReadAllText(CStr(Filename))

                        Dim FileFooter As String = "" & UTF8Date & "|" & UTF8Date
                        ' This becomes the third control line. With a record count of 12, it reads
                        ' "R|12".
                        Dim FileFooterCount As String = "R|" & CStr(txtfilercount) & ""

                        Dim charArray As Char() = FileIntro.ToCharArray()
                        Dim bufLen As Long = charArray.Length
                        ' The checksum covers every character of the text read from Filename.
                        Dim FIleCheckSum As String = GenerateCheckSum(charArray, bufLen)

                        If (File.Exists(CStr(Filename))) Then
                            File.Delete(CStr(Filename))
                        End If
                        ' The control file name is the returned name up to its first "." plus
                        ' ".TMP"; for example, "NAME.TXT" gives "NAME.TMP". A name with no "."
                        ' makes IndexOf return -1, so Substring throws and the inner Catch reports
                        ' it.
                        Dim strfile3 As String = strfile.Substring(0, strfile.IndexOf(".")) & ".TMP"

                        FolderName = FolderName & "\" & strfile3

                        ' Three lines are written in order: the timestamp pair, then
                        ' name|checksum|count, then R|count.
                        Dim swFile As System.IO.StreamWriter = New System.IO.StreamWriter(FolderName)
                        swFile.WriteLine(FileFooter)
                        swFile.WriteLine(strfile & "|" & FIleCheckSum & "|" & CStr(txtfilercount))
                        swFile.WriteLine(FileFooterCount)
                        swFile.Close()

                        Dim output3 As String = FolderName
                        EncriptCopyFileData(output3, FolderName & "")
                        If (File.Exists(CStr(FolderName))) Then
                            File.Delete(CStr(FolderName))
                        End If

                        Dim funbackup3 As DialogResult = XtraMessageBox.Show("", Me.Text)

                    Else
                        XtraMessageBox.Show(FinalFirst)
                    End If
                Catch ex1 As Exception
                    ' Failures in the file steps are stored in Exceptionmessage and
                    ' reported through CatchException.
                    Exceptionmessage = ex1.Message
                    Call CatchException(ex1, Me)
                End Try
            End If
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each character is passed through Val, so a digit adds its own value and a non-digit adds 0.
    ''' The total is reduced modulo 256 and formatted as three digits. For example, "1A9" sums to 10
    ''' and returns "010". Any exception makes the exception message itself the returned string.
    ''' </summary>
    Public Shared Function GenerateCheckSum(ByVal buf As Char(), ByVal bufLen As Long) As String
        Dim filecheck As String
        Try
            Dim len As Char() = New Char(3) {}

            Dim i As Long = 0, sum As UInt32 = 0

            While i < bufLen
                ' Interlocked.Increment advances i and returns the new value n. Because i is
                ' already n when i - 1 is evaluated, Min(n, n - 1) yields the old index, so each
                ' position is read once in order.
                sum += Val(buf(System.Math.Min(System.Threading.Interlocked.Increment(i), i - 1)))
            End While
            ' The remainder is always between 0 and 255, which fits the three-digit D3 format.
            sum = CUInt(sum Mod 256)
            filecheck = sum.ToString("D3")
        Catch ex As Exception
            filecheck = ex.Message
        End Try
        Return filecheck
    End Function

    Private Sub BarManagerFatcaExp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerFatcaExp.ItemClick
        Try
            ' Image index 0 does nothing, 1 runs the export and 2 runs the confirmed exit.
            Select Case e.Item.ImageIndex
                Case 0
                Case 1
                    frmexport()
                Case 2
                    frmexit()
            End Select
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub

    Private Sub frmGNSFileExport_Activated(sender As Object, e As EventArgs)
        Try
            ' Resets the DevExpress default appearance font to Tahoma 7.8 pt.
            AppearanceObject.DefaultFont = New Font("Tahoma", 7.8!)
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub

    Private Sub frmGNSFileExport_GotFocus(sender As Object, e As EventArgs)
        Try
            AppearanceObject.DefaultFont = New Font("Tahoma", 7.8!)
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string when either date box is blank. Otherwise it builds a filter fragment
    ''' that starts with " and ", then the passed column text and the dates. The branch taken
    ''' depends on whether the two dates fall on the same day. After an exception it returns
    ''' Nothing.
    ''' </summary>
    Private Function dcrRange(ByVal DivDebCr As String) As String
        Try
            Dim strRange As String = String.Empty
            If dteditStartOpening.Text.Trim.Equals(String.Empty) Or dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                Return strRange
            End If
            If dteditStartOpening.DateTime.Date.CompareTo(dteditEndOpening.DateTime.Date.Date).Equals(0) Then
                strRange = " and " & DivDebCr & " between '" & dteditStartOpening.DateTime.Date & "'"
            Else
                strRange = " and " & DivDebCr & "" & dteditStartOpening.DateTime.Date & "" & DivDebCr & "" & dteditEndOpening.DateTime.Date & "'"
            End If
            Return strRange
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Rules: the start date is required and not after today, the end date is required, and the
    ''' start is not after the end. OrElse skips CDate when the start text is empty.
    ''' Any exception goes to CatchException, and the function then returns False by
    ''' default.
    ''' </summary>
    Private Function validatedata() As Boolean
        Try
            Logger.WriteLog(LogCategory.Information, "")
            ' DateValue(Now) is today at midnight, so a start date of today passes. CDate parses
            ' the editor text with the current culture settings.
            If dteditStartOpening.Text.Trim.Equals(String.Empty) OrElse CDate(dteditStartOpening.Text) > DateValue(Now) Then
                Dim result As DialogResult = XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                Return False

            ElseIf dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                Return False
            End If

            Logger.WriteLog(LogCategory.Information, "")
            'Start date must not be later than the end date
            If (Not String.IsNullOrEmpty(dteditStartOpening.Text)) And (Not String.IsNullOrEmpty(dteditEndOpening.Text)) And dteditStartOpening.DateTime > dteditEndOpening.DateTime Then
                Dim result As DialogResult = XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                Return False
            End If
            Return True
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Locks both date editors and resets usercnt. The Escape handler in KeyDown is what re-enables
    ''' the editors. The function has no Return statement, so it yields Nothing.
    ''' </summary>
    Private Function Datecheck() As Object
        Try
            dteditEndOpening.Enabled = False
            dteditStartOpening.Enabled = False
            usercnt = 0
        Catch ex As Exception
            Call CatchException(ex, Me)
        End Try
    End Function

End Class
