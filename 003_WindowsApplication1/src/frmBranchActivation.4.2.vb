' Builds pipe-delimited permission files from the form's grids, sends them with Ftptransfer, then
' passes their names to a stored procedure that activates a login for an operator and branch.
' Validating the operator name loads the user's password, firm list and branch details and resets
' the login type to BRANCH. The login type picks the path on save: six non-branch types write only
' the other-permit file, while BRANCH writes branch, brokerage and profile files. mCuact is a mode
' flag shared by the handlers. Lookups, branch checks and save are skipped while it is empty, and
' pressing a key in the user-created-as box sets it to "R". With Option Compare Text, every string
' comparison with = or <> here ignores case.
Option Compare Text
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

#Region "DECLARATION OF VARIABLES"
#End Region

#Region "Save Button Click Event"
    ''' <summary>
    ''' Save button Click Event
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Checkrole decides whether this user may save on this screen. When it returns False the
        ' save stops without a message from this method.
        Dim mbPrmsn As Boolean = Checkrole("BRANCHACTIVATION", "Branch Activation")
        If mbPrmsn = False Then
            Exit Sub
        End If
        ' The operator name is the key sent to the procedure, so an empty name stops the save
        ' before any file is written.
        If ctxtOperatorname.Text = "" Then
            XtraMessageBox.Show("Operator Name cannot be Empty", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            ctxtOperatorname.Focus()
            Exit Sub
        End If
        ' CloseEditor commits any cell still being edited in each grid. Without it,
        ' GetRowCellValue below would read the value from before the edit.
        grVwBranchActivation.CloseEditor()
        grvwFirmDetail.CloseEditor()
        grVwuserbrokerage.CloseEditor()
        grVwuserProfile.CloseEditor()
        Dim lccsvfilename As String
        Dim lccsvdummybrokerage As String
        Dim lccsvuserdummyprofile As String
        ' The audit entry is logged before any file is written, so it is recorded even if the user
        ' later answers No.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnubractivation)
        ' These six types are not branch logins. They write only the other-permit grid and leave
        ' the brokerage and profile file names empty for the procedure.
        If cboLoginType.Text = "INTRODUCER" Or cboLoginType.Text = "TEAMLEADER" Or cboLoginType.Text = "DEALER" Or _
                cboLoginType.Text = "FAMILY" Or cboLoginType.Text = "SUB-FAMILY" Or cboLoginType.Text = "RM" Then
            ' The name is a prefix, the time as HHmmss, and the last two characters of Rnd()*10 as
            ' text. For example, 14:05:09 with Rnd()*10 = 3.456789 gives prefix & "140509" & "89"
            ' & ".csv".
            lccsvfilename = "Subho" & Format(Now, "HHmmss") & Microsoft.VisualBasic.Right(CStr(Rnd() * 10), 2) & ".csv"
            ' False overwrites any file of the same name. Encoding.Default writes in the system's
            ' ANSI code page.
            Dim tw As New StreamWriter(gcLocalOutPutFolder & "\" & lccsvfilename, False, Encoding.Default)
            If grvwOherPermit.RowCount > 0 Then
                Dim Line As String = ""
                For rw As Integer = 0 To grvwOherPermit.RowCount - 1
                    ' Each row becomes "owncode|name|allowlogin|", where every field, including
                    ' the last, is followed by a pipe.
                    Line = Line & grvwOherPermit.GetRowCellValue(rw, "COWNCODE") & "|" & grvwOherPermit.GetRowCellValue(rw, "CNAME") & _
                    "|" & grvwOherPermit.GetRowCellValue(rw, "CALLOWLOGIN") & "|"
                    tw.WriteLine(Line)
                    Line = ""
                Next
                ' A "||||" line always ends the file. An empty grid still yields a one-line file,
                ' so the procedure always gets a readable file.
                Line = "||||"
                tw.WriteLine(Line)
                tw.Close()
            Else
                Dim Line As String = "||||"
                tw.WriteLine(Line)
                tw.Close()
            End If
            ' The file is transferred from the local output folder right after it is written.
            Call Ftptransfer(gcLocalOutPutFolder, lccsvfilename)
            ' Empty names tell the procedure that no brokerage or profile file goes with this
            ' non-branch login.
            lccsvdummybrokerage = ""
            lccsvuserdummyprofile = ""
        Else
            lccsvfilename = "Subho" & Format(Now, "HHmmss") & Microsoft.VisualBasic.Right(CStr(Rnd() * 10), 2) & ".csv"
            Dim tw As New StreamWriter(gcLocalOutPutFolder & "\" & lccsvfilename, False, Encoding.Default)
            If grVwBranchActivation.RowCount > 0 Then
                Dim Line As String = ""
                For rw As Integer = 0 To moDataTable.Rows.Count - 1
                    ' Each branch row is written as "branchcode|branchname|allowdplogin|".
                    Line = Line & grVwBranchActivation.GetRowCellValue(rw, "CBRANCHCODE") & "|" & grVwBranchActivation.GetRowCellValue(rw, "CBRANCHNAME") & _
                     "|" & grVwBranchActivation.GetRowCellValue(rw, "CALLOWDPLOGIN") & "|"
                    tw.WriteLine(Line)
                    Line = ""
                Next
                Line = "||||"
                tw.WriteLine(Line)
                tw.Close()
            Else
                Dim Line As String = "||||"
                tw.WriteLine(Line)
                tw.Close()
            End If
            ' The brokerage file has four fields per row (firm, type, code, allow flag) and ends
            ' with the same "||||" terminator.
            lccsvdummybrokerage = "UserBrok" & Format(Now, "HHmmss") & Microsoft.VisualBasic.Right(CStr(Rnd() * 10), 2) & ".csv"
            tw = New StreamWriter(gcLocalOutPutFolder & "\" & lccsvdummybrokerage, False, Encoding.Default)
            If grVwuserbrokerage.RowCount > 0 Then
                Dim Line As String = ""
                For rw As Integer = 0 To grVwuserbrokerage.RowCount - 1
                    Line = Line & grVwuserbrokerage.GetRowCellValue(rw, "CFIRMNUMBER") & "|" & grVwuserbrokerage.GetRowCellValue(rw, "CBROKTYPE") & _
                     "|" & grVwuserbrokerage.GetRowCellValue(rw, "CBROKCODE") & "|" & grVwuserbrokerage.GetRowCellValue(rw, "CALLOWBROK") & "|"
                    tw.WriteLine(Line)
                    Line = ""
                Next
                Line = "||||"
                tw.WriteLine(Line)
                tw.Close()
            Else
                Dim Line As String = "||||"
                tw.WriteLine(Line)
                tw.Close()
            End If
            ' The profile file lists client code, account type and allow flag for each row of the
            ' profile grid.
            lccsvuserdummyprofile = "UserDummyAssign" & Format(Now, "HHmmss") & Microsoft.VisualBasic.Right(CStr(Rnd() * 10), 2) & ".csv"
            tw = New StreamWriter(gcLocalOutPutFolder & "\" & lccsvuserdummyprofile, False, Encoding.Default)
            If grVwuserProfile.RowCount > 0 Then
                Dim Line As String = ""
                For rw As Integer = 0 To grVwuserProfile.RowCount - 1
                    Line = Line & grVwuserProfile.GetRowCellValue(rw, "CCLIENTCODE") & "|" & grVwuserProfile.GetRowCellValue(rw, "NACCOUNTTYPE") & _
                     "|" & grVwuserProfile.GetRowCellValue(rw, "CALLOWPROFILE") & "|"
                    tw.WriteLine(Line)
                    Line = ""
                Next
                Line = "||||"
                tw.WriteLine(Line)
                tw.Close()
            Else
                Dim Line As String = "||||"
                tw.WriteLine(Line)
                tw.Close()
            End If
            ' All three files are transferred only after every one has been written and closed.
            Call Ftptransfer(gcLocalOutPutFolder, lccsvfilename)
            Call Ftptransfer(gcLocalOutPutFolder, lccsvdummybrokerage)
            Call Ftptransfer(gcLocalOutPutFolder, lccsvuserdummyprofile)
        End If
        ' The prompt comes after the files are already transferred. A No or Cancel leaves them at
        ' the target without calling the procedure.
        Dim lcinquiry As String = CStr(XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel))
        If lcinquiry = vbYes Then
            Try
                ' IIf returns Object, and assigning it to a String gives "Y" when the box is
                ' checked and "N" otherwise.
                Dim lcSendAllowlogin As String = IIf(nchkAllowLogin.CheckState = CheckState.Checked, "Y", "N")
                Dim lcSubHo As String = IIf(nchkSubHO.CheckState = CheckState.Checked, "Y", "N")

                Dim lcdealerNOwnerCode = ""
                Dim lcCreateduser As String = ""
                lcdealerNOwnerCode = ctxtOperatorname.Text.Trim()
                lcCreateduser = cTxtUserCreatedAS.Text.Trim()

                ' Each criterion joins parts with ¥, ending with the value. The first entry ends
                ' with an empty value.
                Dim larcriteria As New ArrayList
                larcriteria.Add("oresult¥O¥C¥")
                larcriteria.Add("icuact¥I¥C¥" & mCuact)
                larcriteria.Add("icoperator¥I¥C¥" & ctxtOperatorname.Text.Trim)
                larcriteria.Add("icbranchcode¥I¥C¥" & ctxtBranchCode.Text.Trim())
                larcriteria.Add("icallowlogin¥I¥C¥" & lcSendAllowlogin)
                larcriteria.Add("icsubbranch¥I¥C¥" & lcSubHo)
                ' An empty password is sent as a single space rather than left with nothing after
                ' the last separator.
                If mcUserPass = "" Then
                    larcriteria.Add("icpassword¥I¥C¥ ")
                Else
                    larcriteria.Add("icpassword¥I¥C¥" & mcUserPass)
                End If
                ' The procedure receives the bare file names plus gcOutputfolder, not the local
                ' gcLocalOutPutFolder the files were written to.
                larcriteria.Add("icfilename¥I¥C¥" & lccsvfilename)
                larcriteria.Add("icusrbrokfile¥I¥C¥" & lccsvdummybrokerage)
                larcriteria.Add("icusrdummyprofile¥I¥C¥" & lccsvuserdummyprofile)
                larcriteria.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                larcriteria.Add("iclogintype¥I¥C¥" & cboLoginType.Text.Trim())
                Dim lcresult As String = LD_ExecProcedure("ZENSATRO.Sp_BranchActivation", larcriteria, gcUserId, gcUserPass, gcDataString(0), 1)
                ' A result starting with "99" counts as success, and everything after those two
                ' characters is shown. Otherwise only the first "~" segment is shown, minus its
                ' first two characters. For example, "01No such user~x" shows "No such user". A
                ' result shorter than two characters makes Substring throw, which is handled by
                ' CatchOperations.
                Dim lcreadresult() As String = Split(lcresult, "~")
                If lcresult.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcreadresult(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                ' clearform runs only on success, so after a failure the entered values stay for
                ' correction.
                clearform()
            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        Else
            Exit Sub
        End If

    End Sub
#End Region
#Region "excel Button Click Event"
    ''' <summary>
    ''' Exports operator, branch code and DP-login flag for every row of the sub-branch table to the
    ''' spreadsheet viewer, then logs the export. lcErrmsg is filled by LD_DataTable but not read
    ''' here.
    ''' </summary>
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Dim lcQuery As String = ""
        Dim lcErrmsg As String = ""
        Dim loDs As New DataTable
        lcQuery = lcQuery & " select tblccmiesubbranch.coperator,"
        lcQuery = lcQuery & " tblccmiesubbranch.cbranchcode,"
        lcQuery = lcQuery & " tblccmiesubbranch.callowdplogin"
        lcQuery = lcQuery & " from tblccmiesubbranch"
        loDs = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
        FrmSpreadSheet.ShowDocument(loDs, Me, True, Nothing, Nothing, False, True, False)
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnubractivation)
    End Sub
#End Region
#Region "form size changed event"
    ''' <summary>
    ''' When maximized, the menu form's logo and motto controls are sent to the back so they do not
    ''' show over this form.
    ''' </summary>
    Private Sub frmBranchActivation_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
            frmMenu.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
        End If
    End Sub
#End Region
#Region "Branch Code KeyDown Event"
    ''' <summary>
    ''' F2 opens the common search with pHelpon set to "COMMONBRANCH", then clears pHelpon. The
    ''' first ¥-separated field of the returned string becomes the branch code. The search form is
    ''' disposed in Finally on every path, including the early exit when mCuact is empty.
    ''' </summary>
    Private Sub ctxtBranchCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtBranchCode.KeyDown
        Dim lofrmSearch As New frmCommonSearch
        Try
            If mCuact = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                pHelpon = "COMMONBRANCH"
                lofrmSearch.ShowDialog(Me)
                pHelpon = ""
                If lofrmSearch.pcSearchRetString <> "" Then
                    Dim larrData() As String = Split(lofrmSearch.pcSearchRetString, "¥")
                    ctxtBranchCode.Text = larrData(0).ToString()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            lofrmSearch.Dispose()
        End Try
    End Sub
#End Region
#Region "Split Data function"
    ''' <summary>
    ''' Quotes each comma-separated item for an SQL IN list, keeping a trailing comma. For example,
    ''' "A, B" becomes "'A','B',". On an exception it returns whatever was built before the failure.
    ''' </summary>
    Private Function Splitdata(ByRef lcData As Object) As String
        Try
            Splitdata = ""
            Dim larrData As Object() = Split(lcData, ",")
            For lnCnt As Integer = 0 To larrData.Length - 1
                Splitdata = Splitdata & "'" & Trim(larrData(lnCnt)) & "',"
            Next lnCnt
            Splitdata = Splitdata
        Catch ex As Exception
            CatchOperations(ex, Me)
            Exit Function
        End Try
    End Function
#End Region
#Region "Branch Code Validated Event"
    ''' <summary>
    ''' Runs after focus has left the box, checking the typed code against the common branch master.
    ''' Quotes are doubled so a code containing ' stays inside the SQL literal. A Nothing result
    ''' from LD_DataTable is ignored silently.
    ''' </summary>
    Private Sub ctxtBranchCode_Validated(sender As Object, e As EventArgs) Handles ctxtBranchCode.Validated
        If ctxtOperatorname.Text.Trim = "" Then
            Exit Sub
        ElseIf ctxtBranchCode.Text.Trim = "" Then
            Exit Sub
        End If
        If mCuact = "" Then
            Exit Sub
        End If
        Dim lcQuery As String = ""
        Dim lcErrmsg As String = ""
        Dim loDs As DataTable
        loDs = New DataTable
        lcQuery = ""
        lcQuery = "select tblcommonbrmast.ccommonbranchcode from tblcommonbrmast where ccommonbranchcode='" & Replace(CStr(sender.text), "'", "''") & "' "
        loDs = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
        If loDs IsNot Nothing Then
            If loDs.Rows.Count = 0 Then
                XtraMessageBox.Show("Branch Code not exists in Common Branch Master", "ZENSATRO - " & Text)
                ctxtBranchCode.Focus()
                Exit Sub
            Else
            End If
        Else
        End If
    End Sub
#End Region
#Region "Get Firm Details Function - fetch Firmdetails from Firm creation"
    ''' <summary>
    ''' Reads every firm code over the database link, with an NSEL column starting at 0 for
    ''' selection. The grid is rebound only when rows come back, so an empty result leaves the
    ''' previous list showing.
    ''' </summary>
    Private Sub GetFirmDetails()
        Dim lcQuery As String = "" : Dim lcErrmsg As String = ""
        lcQuery = ""
        lcQuery = lcQuery & "SELECT 0 AS ""NSEL"",LDBO.TBLFIRMCREATION.cuserfirmcode as ""CFIRMNUMBER"" FROM LDBO.TBLFIRMCREATION@CMLDLINK "
        Dim loDs As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
        If loDs IsNot Nothing Then
            If loDs.Rows.Count > 0 Then
                grConFirmDetail.DataSource = loDs.DefaultView()
            End If
        End If
        loDs = Nothing
    End Sub
#End Region
#Region "select all checkbox change checkstate event"
    ''' <summary>
    ''' Sets CALLOWBROK to 1 or 0 on every row currently visible in the view. The branch grid below
    ''' uses "Y"/"N" instead, matching what the save writes for each grid.
    ''' </summary>
    Private Sub chkSelectAllBrok_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSelectAllBrok.CheckStateChanged
        If chkSelectAllBrok.CheckState = CheckState.Checked Then
            For lnCnt As Integer = 0 To grVwuserbrokerage.RowCount - 1
                grVwuserbrokerage.SetRowCellValue(lnCnt, "CALLOWBROK", 1)
            Next lnCnt
        Else
            For lnCnt As Integer = 0 To grVwuserbrokerage.RowCount - 1
                grVwuserbrokerage.SetRowCellValue(lnCnt, "CALLOWBROK", 0)
            Next lnCnt
        End If
    End Sub
#End Region
#Region "select all checkbox change checkstate event"
    Private Sub chkselectAllProfile_CheckStateChanged(sender As Object, e As EventArgs) Handles chkselectAllProfile.CheckStateChanged
        If chkselectAllProfile.CheckState = CheckState.Checked Then
            For lnCnt As Integer = 0 To grVwuserProfile.RowCount - 1
                grVwuserProfile.SetRowCellValue(lnCnt, "CALLOWPROFILE", 1)
            Next lnCnt
        Else
            For lnCnt As Integer = 0 To grVwuserProfile.RowCount - 1
                grVwuserProfile.SetRowCellValue(lnCnt, "CALLOWPROFILE", 0)
            Next lnCnt
        End If
    End Sub
#End Region
#Region "select all checkbox change checkstate event"
    ''' <summary>
    ''' RowCount counts rows visible in the view, so filtered-out rows keep their old CALLOWDPLOGIN
    ''' value.
    ''' </summary>
    Private Sub chkselectallBranch_CheckStateChanged(sender As Object, e As EventArgs) Handles chkselectallBranch.CheckStateChanged
        If chkselectallBranch.CheckState = CheckState.Checked Then
            For lnCnt As Integer = 0 To grVwBranchActivation.RowCount - 1
                grVwBranchActivation.SetRowCellValue(lnCnt, "CALLOWDPLOGIN", "Y")
            Next lnCnt
        Else
            For lnCnt As Integer = 0 To grVwBranchActivation.RowCount - 1
                grVwBranchActivation.SetRowCellValue(lnCnt, "CALLOWDPLOGIN", "N")
            Next lnCnt
        End If
    End Sub
#End Region
#Region "User Created  as Key down event"
    Private Sub cTxtUserCreatedAS_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtUserCreatedAS.KeyDown
        ' Any key sets mCuact to "R", not just F2, which turns on the branch lookup and the
        ' validation handlers that check mCuact.
        mCuact = "R"
        If e.KeyCode = Keys.F2 Then
            GetOperatorName(sender)
        End If
    End Sub
#End Region
#Region "Login type on validated event"
    Private Sub cboLoginType_Validated(sender As Object, e As EventArgs) Handles cboLoginType.Validated
        ' For non-branch login types the branch becomes "H.O." and the default firm row is ticked.
        ' LocateByValue returns a negative handle when gcdefaultfirm is not in the grid, and then
        ' nothing is ticked.
        If cboLoginType.Text = "INTRODUCER" Or cboLoginType.Text = "TEAMLEADER" Or cboLoginType.Text = "DEALER" Or _
        cboLoginType.Text = "FAMILY" Or cboLoginType.Text = "SUB-FAMILY" Or cboLoginType.Text = "RM" Then
            ctxtBranchCode.Text = "H.O."
            Dim lnRowHandle As Integer = grvwFirmDetail.LocateByValue("CFIRMNUMBER", gcdefaultfirm)
            If lnRowHandle >= 0 Then
                grvwFirmDetail.SetRowCellValue(lnRowHandle, "NSEL", 1)
            End If
        End If
    End Sub
#End Region
#Region "Branch Code on validating event"
    Private Sub ctxtBranchCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtBranchCode.Validating
        ' The guards skip validation when no mode is set, no operator is given, the type is not
        ' BRANCH, or the form is closing. e.Cancel is never set, so focus is pulled back with
        ' Focus instead.
        If mCuact = "" Then Exit Sub
        If ctxtOperatorname.Text.Trim() = "" Then Exit Sub
        If cboLoginType.Text <> "BRANCH" Then Exit Sub
        If IsExiting = True Then Exit Sub
        If ctxtBranchCode.Text.Trim() = "" Then
            XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ctxtBranchCode.Focus()
            Exit Sub
        End If
        ' When ChkBranchExist returns True, focus is sent back to the branch code box.
        If ChkBranchExist(ctxtBranchCode.Text) = True Then
            ctxtBranchCode.Focus()
            Exit Sub
        End If
    End Sub
#End Region
#Region "user name validaing event"
    Private Sub ctxtOperatorname_Validating(sender As Object, e As CancelEventArgs) Handles ctxtOperatorname.Validating
        If mCuact = "" Then Exit Sub
        If IsExiting = True Then Exit Sub
        If ctxtOperatorname.Text.Trim() = "" Then
            XtraMessageBox.Show("User Name Cannot be Blank", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ctxtOperatorname.Focus()
            Exit Sub
        End If
        If ChkUserExist(ctxtOperatorname.Text) = True Then
            ctxtOperatorname.Focus()
            Exit Sub
        End If
        ' After a valid name the order matters. The password is loaded for the save, the firm grid
        ' is filled, and the login type is forced to BRANCH, which overwrites any earlier choice.
        ' The combo is locked unless gCompanyinfo(16) equals "0035", and then branch details are
        ' loaded for the operator.
        getUserPass(ctxtOperatorname.Text.Trim())
        GetFirmDetails()
        cboLoginType.Text = "BRANCH"
        If gCompanyinfo(16) = "0035" Then

        Else
            cboLoginType.Enabled = False
        End If
        GetBranchDetails(ctxtOperatorname.Text.Trim())
    End Sub
#End Region
End Class
