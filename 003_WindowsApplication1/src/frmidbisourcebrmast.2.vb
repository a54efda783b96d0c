' Sets up a source master window. On load it sets the lookup editors' keys, builds the toolbar,
' loads the non-deleted source rows into the grid navigator, fills the party codes and shows the
' first row, then locks editing and enables every menu item except Export. Closing is gated by
' flagclose: FormClosing cancels unless it is set, and Escape only clears errormessage and raises
' CloseWindow. Both routines report errors with a line number taken from the stack trace. Option
' Compare Text makes string comparisons, such as the Export caption check, case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmidbisourcebrmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim comtoolbar As LDToolBar
    Dim dtsource As DataTable
    Dim comfunction As LDcommonFunctions
    Dim errormessage As String
    ''' <summary>
    ''' Starts False, so FormClosing cancels every close until code sets this to True.
    ''' </summary>
    Dim flagclose As Boolean

    ''' <summary>
    ''' Only this class can raise these events, and this file raises only CloseWindow.
    ''' </summary>
    Private Event DisplayInGrid As DisplayInGridEventHandler
    Private Event EnableMenuInterface As EnableMenuInterfaceEventHandler
    Private Event LoadChkItm As LoadChkItmEventHandler
    Private Event CloseWindow As CloseWindowEventHandler
    Private Event LoadAvailDocTab As LoadAvailDocTabEventHandler
    Private Event LoadDocPhoto As LoadDocPhotoEventHandler
    Private Event LoadDocDocviewer As LoadDocDocviewerEventHandler
    Private Event LoadDocReminder As LoadDocReminderEventHandler
    Private Event LoadZone As LoadZoneEventHandler


#Region "Form Events"

    Private Sub frmidbisourcebrmast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not flagclose Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmidbisourcebrmast_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' ChrW(27) is the Escape character.
        If e.KeyChar = ChrW(27) Then
            errormessage = ""
            RaiseEvent CloseWindow()
        End If
    End Sub

    Private Sub frmidbisourcebrmast_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim arlColumns As ArrayList
        Dim LoopObject
        Dim intR As Integer

        comfunction.LD_DisableCloseButton(Me.Handle)

        ' Space becomes the key that closes each lookup's dropdown list.
        leRegionCode.Properties.CloseUpKey = (New DevExpress.Utils.KeyShortcut(Keys.Space))
        leCityCode.Properties.CloseUpKey = (New DevExpress.Utils.KeyShortcut(Keys.Space))
        leCityMast.Properties.CloseUpKey = (New DevExpress.Utils.KeyShortcut(Keys.Space))
        leStateMast.Properties.CloseUpKey = (New DevExpress.Utils.KeyShortcut(Keys.Space))

        Me.Top = 0
        Me.Left = 0

        Try

            arlColumns = New ArrayList
            With arlColumns
                ' LSet pads each name to exactly 75 characters and "C" is then appended, so
                ' "Frmname" becomes 68 spaces after the name plus "C", 76 characters in all. LTrim
                ' and RTrim change nothing on these literals.
                .Add(LSet(LTrim(RTrim("Actiontab")), 75) & "C")
                .Add(LSet(LTrim(RTrim("Frmname")), 75) & "C")
                .Add(LSet(LTrim(RTrim("ToolTipText")), 75) & "C")
                .Add(LSet(LTrim(RTrim("ShortCut")), 75) & "C")
                .Add(LSet(LTrim(RTrim("AllowDocFooter")), 75) & "C")
                .Add(LSet(LTrim(RTrim("AllowfirstPartEditing")), 75) & "C")
                .Add("")
                .Add("")
            End With
            comtoolbar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, arlColumns)

            ' Must run first: it fills dtsource, which the row check below reads.
            Call subSourceDetail()
            Call subFillFromPartyCode() 'Fill From Branch Code
            If dtsource.Rows.Count > 0 Then
                ' Passes the code column of the first row as text.
                Call subFillDisplay(dtsource.Rows(0).Item(0).ToString)
            End If
            comfunction.LD_EnableChange(Me, False)

            ' LoopObject is untyped, so Caption and Enabled are resolved at run time. Under Option
            ' Compare Text, "export" in any case also matches.
            For Each LoopObject In Me.brMainMenu.Items
                If LoopObject.Caption = "Export" Then
                    LoopObject.Enabled = False
                Else
                    LoopObject.Enabled = True
                End If
            Next LoopObject

            WaitForm.Instance.frmwaitclose = False

        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "\.vb:") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "\.vb:").Index) > 0 Then
                    intR = Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "\.vb:").Index + 4), "\d+").Value)
                End If
            End If
            XtraMessageBox.Show(Me, "Message: " & ex.Message & vbCrLf & "Procedure : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Row No. : " & intR, CCMService.Common.MsgTitle())
        Finally

        End Try

    End Sub
#End Region


#Region "Developer Defined Functions"

    '************** PROCEDURE HEADER ************** 
    ' Name           : subSourceDetail
    ' Date           : 16/12/2016 
    ' Description    : Display  Source Details
    Private Sub subSourceDetail()

        Dim strQuery As String
        Dim strError As String
        Dim intR As Integer

        Try
            strError = ""
            strQuery = ""

            ' Joins source to source type where the source code equals the type code. It aliases
            ' the columns code, SourceCode, SourceDesc and sourceType. Rows flagged 'D' in either
            ' table are excluded, and the explicit null test keeps rows whose Delts is null, which
            ' a bare <> 'D' would drop.
            strQuery = strQuery + "select Tbl_Srce.NORBENO_Srce_Cod code, Tbl_Srce.NORBENO_Srce_shrt_nm SourceCode, tbl_srce.NORBENO_Srce_Desc SourceDesc, Tbl_SrceType.Srce_type_shrt_nm sourceType"
            strQuery = strQuery + " FROM Tbl_NORBENO_Srce Tbl_Srce, Tbl_NORBENO_Srce_type Tbl_SrceType where Tbl_Srce.NORBENO_Srce_Cod = Tbl_SrceType.Srce_type_cod"
            strQuery = strQuery + " and (Tbl_SrceType.Delts <> 'D' or Tbl_SrceType.Delts is null) and (Tbl_Srce.Delts <> 'D' or Tbl_Srce.Delts is null)"

            dtsource = FillData(strQuery, Nothing)

            If strError.Trim().Length >= 2 AndAlso strError.Trim().Substring(0, 2) <> "" Then
                XtraMessageBox.Show(strError.Substring(2).Trim(), "" & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' With no rows, the navigator keeps whatever data source it had before.
            If dtsource.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dtsource.DefaultView
            End If

        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "\.vb:") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "\.vb:").Index) > 0 Then
                    intR = Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "\.vb:").Index + 4), "\d+").Value)
                End If
            End If
            ' Same report as Load, but GetCurrentMethod names subSourceDetail here.
            XtraMessageBox.Show(Me, "Message: " & ex.Message & vbCrLf & "Procedure : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Row No. : " & intR, CCMService.Common.MsgTitle())
        Finally

        End Try

    End Sub

#End Region

End Class
