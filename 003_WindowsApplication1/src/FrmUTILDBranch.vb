' Lets the user pick a firm, load that firm's company branches into an editable grid, and save
' them. Saving writes the rows to a tab-separated MailList.txt file, then calls
' brdProc_LDCOMPANYBRANCHES through cFun.OracleOP. Load fills the firm combo and a firm table
' keyed by code. Refresh turns the chosen name into a code and binds the branch table, and Save
' reads that same table, so grid edits reach both the file and the procedure. The form closes only
' through Exit, which sets FcanCloseForm and re-enables four parent menus. Option Compare Text
' makes string = and <> comparisons in this file case-insensitive.
Option Compare Text
Imports System.Windows.Forms.Keys
Imports System.IO
Imports System.Text
Imports System.Math
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.Tutorials
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Office
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet.Services
Imports DevExpress.Export.Xl
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraEditors.Mask
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileSystem
Imports System.Data
Public Class FrmUTILDBranch

    ''' <summary>
    ''' Holds the selected firm's CFIRMCODE (set in Refresh), which Save passes as pBrach.
    ''' </summary>
    Dim LDcommonFunctions As LDcommonFunctions = New LDcommonFunctions()
    Dim DT_FirmDetails As System.Data.DataTable
    Dim DT_BranchForTaskDef As System.Data.DataTable
    Dim DT_BranchDetails As System.Data.DataTable
    Dim ERRFILENAME As String
    ''' <summary>
    ''' Holds the combo text at Refresh time, which Save passes as pCFIRMCODE.
    ''' </summary>
    Dim FLDFIRMNAME As String = ""
    Dim FLDBRANCHNAME As String = ""
    Dim FcanCloseForm As Boolean

    Sub New()
        ' The wait page is shown before the controls are built and is hidden at the end of Load,
        ' so it covers the firm query.
        WaitForm.Instance.ShowLoadpage() = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Activated fires on every activation, so the profile check and its message run again each
    ''' time the form regains focus.
    ''' </summary>
    Private Sub FrmUTILDBranch_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not CheckProfile() Then
            ' BeginInvoke defers the close until the Activated handler has returned. It goes
            ' through Exit, which sets FcanCloseForm, so FormClosing lets it through.
            Me.BeginInvoke(New MethodInvoker(AddressOf CloseThisForm))
        End If

    End Sub

    Private Sub CloseThisForm()

        cmdExit_Click(cmdExit, EventArgs.Empty)
    End Sub

    Private Sub FrmUTILDBranch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This also catches the system close. Exit, which the deferred close from Activated also
        ' takes, is the only path that sets the flag and re-enables the parent menus.
        If Not FcanCloseForm Then e.Cancel = True
    End Sub

    Private Sub FrmUTILDBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.Control Then
            If e.KeyCode = R Then
                Exit Sub
            End If
        End If
    End Sub

    Private Sub FrmUTILDBranch_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The close button is disabled here, and FormClosing also cancels any close until Exit has
        ' run.
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        Me.Top = 40
        Me.Left = 0
        ' Space closes the firm combo's dropdown.
        ccboFirmName.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Fill_BrHDR()
        WaitForm.Instance.ShowLoadpage() = False
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        FcanCloseForm = True
        mainParent.mnucompparameter.Enabled = True
        mainParent.mnCompany.Enabled = True
        mainParent.mnumandatory.Enabled = True
        mainParent.mnuLdBranch.Enabled = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the firm combo in the order the rows come back, and keeps the same rows in
    ''' DT_FirmDetails for Refresh to look up.
    ''' </summary>
    Private Sub Fill_BrHDR()
        Dim ERRFILENAME As String = ""
        Dim selstr As String = ""
        selstr &= "SELECT  CFIRMCODE, CFIRMNAME" + vbCrLf
        selstr &= "FROM LDFIRMDETAIL" + vbCrLf
        DT_FirmDetails = cFun.ReturnDataTable(selstr, oDbCompInfo.OraConnString(), oDbCompInfo.ConnString(), oDbCompInfo.cCmp(0), ERRFILENAME, Nothing)
        For IntCnt As Long = 0 To DT_FirmDetails.Rows.Count - 1
            Dim item As Integer = ccboFirmName.Properties.Items.Add(DT_FirmDetails.Rows(IntCnt)("CFIRMNAME"))
        Next
        ' Firm codes must be unique, or setting the primary key throws and the combo is left
        ' filled but unkeyed.
        DT_FirmDetails.PrimaryKey = New DataColumn() {DT_FirmDetails.Columns(0)}
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim ERRFILENAME As String = ""
        Dim FirmROw As DataRow
        ' The name comes from the combo text. The Select filter doubles single quotes, so a name
        ' such as O'Neil becomes 'O''Neil' in the filter. If several firms share the name, the
        ' first row wins.
        FLDFIRMNAME = ccboFirmName.Text

        Dim FoundRows() As DataRow = DT_FirmDetails.Select("CFIRMNAME = '" + FLDFIRMNAME.Replace("'", "''") + "'")
        If FoundRows.Length > 0 Then
            FirmROw = FoundRows(0)
        Else
            FirmROw = Nothing
        End If

        If FirmROw Is Nothing Then
            XtraMessageBox.Show("Firm details not found....", "<" + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        Else
            FLDBRANCHNAME = FirmROw("CFIRMCODE").ToString
        End If

        Dim selstr As String = ""
        selstr = selstr + " select  C.CBRANCHCODE CBRANCHCODE,C.NCDSLCODE NCDSLCODE," + vbCrLf
        selstr &= "C.NNSDLCODE NNSDLCODE,C.NCCRCODE NCCRCODE " + vbCrLf
        ' The code is quoted the same way before it goes into the SQL text.
        selstr &= "from LDCOMPANYBRANCHES C where C.CFIRMCODE= '" + FLDBRANCHNAME.Replace("'", "''") + "'" + vbCrLf

        DT_BranchDetails = cFun.ReturnDataTable(selstr, oDbCompInfo.OraConnString(), oDbCompInfo.ConnString(), oDbCompInfo.cCmp(0), ERRFILENAME, Nothing)
        If DT_BranchDetails.Rows.Count > 0 Then
            ' The grid binds to the table's DefaultView, so edits in columns 1 to 3 change
            ' DT_BranchDetails itself, which Save later reads. The branch code in column 0 stays
            ' read-only.
            grConLDBranchMaster.DataSource = DT_BranchDetails.DefaultView
            grVwLDBranchMaster.Columns(0).OptionsColumn.AllowEdit = False
            grVwLDBranchMaster.Columns(1).OptionsColumn.AllowEdit = True
            grVwLDBranchMaster.Columns(2).OptionsColumn.AllowEdit = True
            grVwLDBranchMaster.Columns(3).OptionsColumn.AllowEdit = True
            ' After a load finds rows, Refresh stays disabled, so the grid cannot be reloaded from
            ' this form instance. An empty result leaves it enabled for another try.
            cmdRefresh.Enabled = False
        Else
            XtraMessageBox.Show("No Data Found", "<" + Me.Text, MessageBoxButtons.OK)
            cmdRefresh.Enabled = True
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim ANS As String = XtraMessageBox.Show(CHR(10) + "Do you want to Save.....", "<" + Me.Text + ">", MessageBoxButtons.YesNoCancel)
        ' Only a Yes answer runs the save; No and Cancel do nothing.
        If ANS = vbYes Then
            WaitForm.Instance.ShowLoadpage() = True
            Dim Filename As String = "MailList.txt"
            ERRFILENAME = "Cmaster"
            ' The path is MailListPath with the file name joined directly, so the setting needs
            ' its own trailing separator. False overwrites any earlier file.
            Dim sWriter As New StreamWriter(My.Settings.MailListPath & Filename, False, Encoding.Default)

            Try
                Dim rowstring As String = ""
                For rowCnt As Integer = 0 To DT_BranchDetails.Rows.Count - 1
                    rowstring = ""
                    For colCnt As Integer = 0 To DT_BranchDetails.Columns.Count - 1
                        ' Tabs inside values are removed and every value, including the last, is
                        ' followed by a tab. A row of B1, 12, 34, 56 is written as
                        ' B1\t12\t34\t56\t.
                        rowstring = rowstring & DT_BranchDetails.Rows(rowCnt)(colCnt).ToString.Trim.Replace(vbTab, "") & vbTab
                    Next
                    sWriter.WriteLine(rowstring)
                Next
                ' The file is closed before the procedure is called, so all rows are written out
                ' when it runs.
                sWriter.Close()

                Dim commandParamList As ArrayList = New ArrayList
                commandParamList.Add(("CompInfo.brdProc_LDCOMPANYBRANCHES"))
                commandParamList.Add(("pBrach=" + FLDBRANCHNAME))
                commandParamList.Add(("pCFIRMCODE=" + FLDFIRMNAME))
                commandParamList.Add(("cCmp=" + oDbCompInfo.ConnString))
                Dim Output As String = cFun.OracleOP("brdProc_LDCOMPANYBRANCHES", commandParamList, oDbCompInfo.OraConnString(), oDbCompInfo.ConnString())
                WaitForm.Instance.ShowLoadpage() = False
                ' The first two characters of the result are a status and the rest is the message.
                ' For example, "00Saved" shows "Saved". Any status other than "00" shows its
                ' message and leaves the handler.
                If Output.Substring(0, 2) <> "00" Then
                    Dim STRMSG As DialogResult = XtraMessageBox.Show(Output.Substring(2), "<" + Me.Text + ">", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim STRMSG As DialogResult = XtraMessageBox.Show(Output.Substring(2), "<" + Me.Text + ">", MessageBoxButtons.OK)
                End If

            Catch ex As Exception
                ' Any failure while writing or calling is logged, the wait page is hidden and the
                ' message is shown. Finally still disposes the writer.
                WriteErrorLog(ex, Me)
                WaitForm.Instance.ShowLoadpage() = False
                XtraMessageBox.Show(ex.Message, "<" + Me.Text + ">", MessageBoxButtons.OK)
            Finally
                sWriter.Dispose()
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Returns False, after showing a message, when GetProfileDetails gives back any rows. True
    ''' means no rows were found.
    ''' </summary>
    Function CheckProfile() As Boolean
        Dim dt As DataTable = CryptingEngine.GetProfileDetails()
        If dt.Rows.Count > 0 Then
            Dim STRMSG As DialogResult = XtraMessageBox.Show("no access to open this profile, properaccess is not provided...", "<" + Me.Text, MessageBoxButtons.OK)
            Return False
        End If
        Return True
    End Function

    Private Sub FrmUTILDBranch_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When maximized, the parent's logo picture, logo panel and motto label are sent to the
        ' back of their z-order.
        If Me.WindowState = Windows.Forms.FormWindowState.Maximized Then
            mainParent.PicApexLogo.SendToBack()
            mainParent.PnlCntrApexlogo.SendToBack()
            mainParent.lblapexMoto.SendToBack()

        ElseIf Me.WindowState = Windows.Forms.FormWindowState.Minimized Or Me.WindowState = Windows.Forms.FormWindowState.Normal Then
            ' for normal / Minimized mode
        End If
    End Sub

End Class
