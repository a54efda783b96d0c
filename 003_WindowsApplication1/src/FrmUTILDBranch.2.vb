' Lets a user pick a firm, lists the branch codes that the linked branch table holds for that firm
' but tblLdbranch does not, and saves the edited rows through a CSV file and a stored procedure.
' Load fills the firm combo and keys its table by firm name. Refresh looks up the firm code by
' that name, runs the query and binds the grid. Save writes the grid's table to a file and calls
' the procedure with the firm's code and name, so Refresh must run first. The form closes only
' through the Exit button, which also re-enables the main menu entries.
Option Compare Text
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Text
Public Class FrmUTILDBranch
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Firm names and codes from the combo's query, keyed on the name so Refresh can find a firm's
    ''' code.
    ''' </summary>
    Dim LoRsSearch As DataTable
    Dim LoProfileChk As DataTable

    ''' <summary>
    ''' Rows from the last Refresh; the grid edits these, and Save writes them out.
    ''' </summary>
    Private moLDBranch As DataTable
    Dim mCucat As String
    Dim lcFirmname As String = ""
    Dim lcFirmcode As String = ""
    ''' <summary>
    ''' Set only by the Exit button; until then FormClosing cancels every close.
    ''' </summary>
    Private IsExiting As Boolean


    Public Sub New()
        ' The wait form stays up until Load has filled the combo.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub FrmLDBranch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The profile is checked on every activation; when it fails, the close is queued with
        ' BeginInvoke so it runs after this event returns.
        If (Not CheckProfile()) Then
            Me.BeginInvoke(New MethodInvoker(AddressOf FormCloseIt))
        End If
    End Sub
    Private Sub FormCloseIt()
        Me.Close()
    End Sub
    Private Sub FrmLDBranch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub FrmLDBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.R Then

            End If
        End If
    End Sub

    Private Sub FrmLDBranch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The close button is disabled, so Exit is the only way out.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 40
        Me.Left = 0
        ' Space opens and closes the firm list.
        ccboFirmName.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        FillComboBox()
        WaitForm.Instance("Loading...", Me) = False
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        IsExiting = True
        frmMenu.mnucompparameter.Enabled = True
        frmMenu.mnCompany.Enabled = True
        frmMenu.mnumandatory.Enabled = True
        frmMenu.mnuLdBranch.Enabled = True
        Me.Close()
    End Sub
    Private Sub FillComboBox()
        Dim ERR As String = ""
        Dim Selectqry As String = ""
        Selectqry = Selectqry & " Select tblfirmcreation.cFirmname as CFIRMNAME,tblfirmcreation.cUserfirmcode as CUSERFIRMCODE "
        Selectqry = Selectqry & " from ldbo.tblfirmcreation@cmldlink Order by tblfirmcreation.cFirmname "

        LoRsSearch = ModDataCall.LD_DataTable(Selectqry, gcUserId, gcUserPass, gcdatastring(0), ERR)

        For lCNT As Long = 0 To LoRsSearch.Rows.Count - 1
            Me.ccboFirmName.Properties.Items.Add(LoRsSearch.Rows(lCNT).Item("CFIRMNAME"))
        Next

        ' The key is the firm-name column, so Rows.Find matches the combo text; setting it fails
        ' if two firms share a name.
        LoRsSearch.PrimaryKey = New DataColumn() {LoRsSearch.Columns(0)}

    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        Dim ERR As String = ""
        Dim mcqrystring As String
        Dim dr As DataRow

        lcFirmname = CCboFirmName.Text

        ' The firm code is found from the typed name; a name not in the loaded list stops here
        ' with a message.
        dr = LoRsSearch.Rows.Find(lcFirmname)

        If dr Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("FirmCode Not Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        Else
            lcFirmcode = dr("CUSERFIRMCODE").ToString
        End If

        ' Single quotes are doubled for the SQL literal, e.g. O'K becomes O''K.
        Dim lcSafeFirmcode As String = lcFirmcode.Replace("'", "''")

        mcqrystring = ""

        ' MINUS drops only rows where all four columns match. The first half always has zero
        ' codes, so a stored branch whose codes are all zero is hidden, while one with any
        ' non-zero code is still listed.
        mcqrystring = mcqrystring & "Select Branch.Branchcode as CBRANCHCODE, 0 as NCDSLCODE, 0 as NNSDLCODE, 0 as NCCRCODE from Branch@cmldlink Branch where firmnumber = '" & lcSafeFirmcode & "' "
        mcqrystring = mcqrystring & "Minus "
        mcqrystring = mcqrystring & "Select tblLdbranch.cBranchcode as CBRANCHCODE, tblLdbranch.nCDSLCode as NCDSLCODE, tblLdbranch.nNSDLCode as NNSDLCODE, tblLdbranch.nCCRCode as NCCRCODE "
        mcqrystring = mcqrystring & "from tblLdbranch tblLdbranch where Cfirmnumber = '" & lcSafeFirmcode & "' "

        moLDBranch = ModDataCall.LD_DataTable(mcqrystring, gcUserId, gcUserPass, gcdatastring(0), ERR)

        If moLDBranch.Rows.Count > 0 Then
            grConLDBranchMaster.DataSource = moLDBranch.DefaultView
            ' Only the branch code is read-only; the three numeric codes can be edited before
            ' saving.
            grVwLDBranchMaster.Columns(0).OptionsColumn.AllowEdit = False
            grVwLDBranchMaster.Columns(1).OptionsColumn.AllowEdit = True
            grVwLDBranchMaster.Columns(2).OptionsColumn.AllowEdit = True
            grVwLDBranchMaster.Columns(3).OptionsColumn.AllowEdit = True
            ' Refresh stays off once rows are bound, and is left on when nothing was found so the
            ' user can try another firm.
            cmdRefresh.Enabled = False
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            cmdRefresh.Enabled = True
        End If

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim mcansw As String = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))

        ' Only a Yes answer saves; No and Cancel leave without writing anything.
        If mcansw = vbYes Then
            WaitForm.Instance("Saving...", Me) = True

            Dim mcFname As String = ""
            mcFname = "ldbranch.csv"
            mCucat = "U"
            Dim FileOut As StreamWriter

            ' False makes each save overwrite the file in the server output folder.
            FileOut = New StreamWriter(gcServerOutPutFolder & mcFname, False, System.Text.Encoding.Default)

            Try

                Dim mrow As String = ""

                For i As Integer = 0 To moLDBranch.Rows.Count - 1
                    mrow = ""

                    For j As Integer = 0 To moLDBranch.Columns.Count - 1
                        ' Each field is trimmed and stripped of commas so it cannot split the CSV,
                        ' and every field is followed by a comma, e.g. B01,0,0,0, for a row.
                        mrow = mrow & moLDBranch.Rows(i)(j).ToString.Trim.Replace(",", "") & ","
                    Next
                    FileOut.WriteLine(mrow)
                Next

                FileOut.Close()

                Dim lcprocparameter As ArrayList = New ArrayList
                lcprocparameter.Add("oresult¥O¥C¥")
                lcprocparameter.Add("icfirmnumber¥I¥C¥" & lcFirmcode)
                lcprocparameter.Add("icfilename¥I¥C¥" & lcFirmname)
                lcprocparameter.Add("icfiledir¥I¥C¥" & gcLocalOutPutFolder)

                ' The procedure gets the firm code, the firm name and the local output folder, and
                ' returns its result as text.
                Dim lcresultstr As String = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_CMLDBRANCH", lcprocparameter, gcUserId, gcUserPass, gcdatastring(0), 1))

                WaitForm.Instance("Loading...", Me) = False

                ' The first two characters hold a status code; the text after them is shown
                ' whether or not the code is 99.
                If lcresultstr.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcresultstr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Return
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcresultstr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Return
                End If

            Catch ex As Exception
                CatchOperations(ex, Me)
            Finally
                FileOut.Close()
            End Try
        End If

    End Sub
    Public Function CheckProfile() As Boolean

        Dim ProfileCreated As Boolean
        ' Any row in the profile details means the profile is treated as not set, so the check
        ' passes only on an empty table.
        Dim LdDetailsTable As DataTable = CryptingEngine.GetProfileDetails()

        If LdDetailsTable.Rows.Count > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Profile is not set properly", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ProfileCreated = False
        Else
            ProfileCreated = True
        End If

        Return ProfileCreated

    End Function
    Private Sub FrmLDBranch_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        ' When maximised, the main menu's logo, panel and motto are sent behind so they do not sit
        ' over this form.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If
    End Sub

End Class
