' Drives a brokerage scheme master form through toolbar events for add, browse, edit, save and
' exit. Add sets mcUact to "I" and edit sets it to "U", and save passes that value to
' ZENSATRO.sp_brokschememaster so the same save path serves both inserts and updates. Save
' validates the fields, runs GenerateFile, uploads four files from gcLocalOutPutFolder, deletes
' the local copies and only then calls the procedure. Browse and a successful save both reload the
' screen through showClientDetails. With Option Compare Text, string tests such as item.name =
' "Refresh" ignore case.
Option Compare Text

Imports CCMDll
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraEditors


Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Shared helpers used by every handler for toolbar state, clearing and enabling controls;
    ''' frmExit sets three of them to Nothing just before closing.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private moLdconn As New LDconnection
    Private moccmToolTip As New CCMToolTipCtrl()

    Dim ltmstring As String = ""
    Dim lcfile As String = ""
    Dim lcgeneratefile As String = ""
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmAdd As frmAddEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    ''' <summary>
    ''' Many of the fields below are not read in this part of the class.
    ''' </summary>
    Dim mbcheckgrid As Boolean = False
    Private lFileDpdetails As String = ""
    Private mcPOAFlag As String = "N"
    Private mbdummyrecord As Boolean = False
    Private mnoldaccounttype As Integer = 0
    Private mnoldrow As Integer = 0
    Private mnLdProdCode As Integer = 0
    ''' <summary>
    ''' The four brokerage flags are set to True on both add and edit.
    ''' </summary>
    Private mbjobbbrok As Boolean = False
    Private mbdelbrok As Boolean = False
    Private mbturnbrok As Boolean = False
    Private mbextrabrok As Boolean = False
    Private repoleldjobbbrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoleldturnbrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoleldextrabrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repolelddelbrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoleYorN As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private moproducttable As New DataTable
    Private mnrecpos As Integer = 0
    Dim lcdeleteoption As String = ""
    Dim lcdeleterowid As String = ""
    Dim lnrowid As Integer = 0
    Dim lcvaliduptodate As String = ""

    Public Sub New()
        MyBase.New()
        'This call is required by the designer
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Closing is cancelled unless mbFormClose is True, which only frmExit sets after the user
    ''' confirms, so the window's own close button does not close the form. SetWorkingSet still runs
    ''' in both cases.
    ''' </summary>
    Private Sub frmSHCILschemeMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbFormClose = False Then e.Cancel = True
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSHCILschemeMaster_frmAdd() Handles Me.frmAdd
        Dim tcSql As String = ""
        Dim lcBrokCode As String

        Try
            Dim lcTranName As String = "BROKSCHEMEMASTADD"
            Dim lcTranDesc As String = "Brokerage Scheme Master"
            ' Role check runs before any state changes, so a refused user leaves the form
            ' untouched.
            If Not Checkrole(lcTranName, lcTranDesc) Then Exit Sub
            ' "I" is sent later as icuact to the stored procedure, which marks the save as an
            ' insert.
            mcUact = "I"
            ClearGrids()
            mbjobbbrok = True
            mbdelbrok = True
            mbturnbrok = True
            mbextrabrok = True
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' Refresh and Exit stay disabled while adding, so the user must finish through Save,
            ' where Cancel calls refreshForm.
            For Each item In brMainMenu.Items
                If item.name = "Refresh" Or item.name = "Exit" Then
                    item.enabled = False

                End If
            Next
            ' Numeric defaults start at "0". With a maximum of 0, the ACOP-blank check in save
            ' does not apply until the maximum becomes 9999.
            ctxtACOPcharges.Text = "0"
            ntxtmarginmoneymax.Text = "0"
            ntxtmarginmoneymin.Text = "0"
        Catch excpError As Exception
            CatchOperations(excpError, Me)

        End Try

    End Sub

    Private Sub frmSHCILschemeMaster_frmBrowse() Handles Me.frmBrowse
        Dim tcSql As String
        Dim tdDataTable As DataTable
        Dim lcErrStr As String
        Dim loCmnBrow As New FrmCommonBrowse
        tcSql = ""
        lcErrStr = ""
        Try

            tcSql = ""

            ' Column aliases become the browse grid headers, and the five widths in pcColWidth
            ' match the five selected columns in order.
            tcSql = tcSql & " SELECT  tblbrokscheme.CSCHEMECODE as ""Scheme Code"",tblbrokscheme.CFIRMNUMBER AS ""Firmnumber"", "
            tcSql = tcSql & " tblbrokscheme.CSCHEMEDESC as ""Scheme Desc"",tblbrokscheme.NACOPCHARGES AS ""ACOP Charges"", "
            tcSql = tcSql & " tblbrokscheme.CMARGINMONEY as ""Margin Money"""
            tcSql = tcSql & " FROM tblbrokscheme ORDER BY tblbrokscheme.CSCHEMECODE "
            With loCmnBrow
                .pcBrowFormCap = "Browse : Brokerage Scheme Master"
                .pcColWidth = "100,200,150,100,100"
                .pcBrowQuery = tcSql
                .pcBrowseInputString = "CSCHEMECODE"

                .ShowDialog(Me)
            End With

            ' An empty return string means the user picked nothing, so the form is left as it was.
            If Not loCmnBrow.pcBrowRetString = "" Then

                tcSql = ""

                tcSql = tcSql & " SELECT  tblbrokscheme.CFIRMNUMBER AS ""Firmnumber"", "
                tcSql = tcSql & " tblbrokscheme.CSCHEMEDESC as ""Scheme Desc"",tblbrokscheme.NACOPCHARGES AS ""ACOP Charges"", "
                tcSql = tcSql & " tblbrokscheme.CMARGINMONEY as ""Margin Money"""
                tcSql = tcSql & " FROM tblbrokscheme "
                ' Single quotes in the chosen code are doubled so the value stays inside the SQL
                ' literal.
                tcSql = tcSql & " WHERE tblbrokscheme.CSCHEMECODE = '" & loCmnBrow.pcBrowRetString.Replace("'", "''") & "' ORDER BY tblbrokscheme.CSCHEMECODE "
                tdDataTable = LD_DataTable(tcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                If Not tdDataTable Is Nothing Then
                    ' When the code no longer matches a row, Exit Sub skips the position update
                    ' below, but Finally still disposes the browse form.
                    If tdDataTable.Rows.Count = 0 Then
                        Exit Sub
                    End If
                    Cursor = Cursors.WaitCursor
                    moLdcommFunc.LD_ClearControls(Me)
                    showClientDetails(loCmnBrow.pcBrowRetString)
                    Cursor = Cursors.Arrow
                End If

            End If
            ' The navigator follows the row chosen in the browse form.
            DNFillDisplay.Position = loCmnBrow.pnNetPosition


        Catch excpError As Exception
            CatchOperations(excpError, Me)
        Finally
            loCmnBrow.Dispose()
        End Try

    End Sub

    Private Sub frmSHCILschemeMaster_frmEdit() Handles Me.frmEdit

        Dim lcBrokCode, lcErrStr As String

        Dim lcTranName As String = "BROKSCHEMEMASTEDIT"
        Dim lcTranDesc As String = "Brokerage Scheme Master"
        ' Role check comes first, so a refused user never reaches the edit-mode changes below.
        If Not Checkrole(lcTranName, lcTranDesc) Then Exit Sub
        lcErrStr = ""
        lcBrokCode = ""
        Dim loCmnfunc As New LDcommonFunctions
        Dim loToolBar As New LDToolBar

        Try
            ' An empty scheme code means no record is loaded.
            If ctxtSchemeCode.Text = "" Then
                XtraMessageBox.Show("Nothing to Edit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            EnableDisablegrids(True)
            mcUact = "U"
            moLdcommFunc.LD_EnableChange(Me, True)

            ''Menu Disbled & Enabled Code Starts here
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each item In brMainMenu.Items
                If item.name = "Refresh" Or item.name = "Exit" Then
                    item.enabled = False

                End If
            Next
            ''Menu Disbled & Enabled Code Ends here
            ctxtSchemeCode.Enabled = False
            ctxtSchemeDesc.Enabled = False
            leFirm.Enabled = False
            DNFillDisplay.Enabled = False
            mbjobbbrok = True
            mbdelbrok = True
            mbturnbrok = True
            mbextrabrok = True

        Catch excpError As Exception
            CatchOperations(excpError, Nothing)
        End Try

    End Sub

    Private Sub frmSHCILschemeMaster_frmExit() Handles Me.frmExit
        Try
            ' Only a Yes answer closes; any other answer leaves the form open with nothing
            ' changed.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                IsExiting = True
                ' Must be True before Me.Close, or the FormClosing handler cancels the close.
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuBrokSchemeMaster.Enabled = True
                End With
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch excpError As Exception
            CatchOperations(excpError, Me)
        End Try

    End Sub
    Private Sub frmSHCILschemeMaster_frmSave() Handles Me.frmSave
        Dim lcIfSave As String
        Dim lcErrStr As String
        Dim larrInputParam As ArrayList

        Try

            ' ACOP charges are required only when the margin range is exactly 0 to 9999. For
            ' example, min "0", max "9999" and blank ACOP stops the save, while min "0", max
            ' "5000" skips the check.
            If ntxtmarginmoneymin.Text.Trim = "0" And ntxtmarginmoneymax.Text.Trim = "9999" Then

                If ctxtACOPcharges.Text.Trim = "" Then
                    XtraMessageBox.Show("ACOP Charges can not be left blank.", "ZENSATRO - " & Me.Text)
                    Exit Sub
                End If
            End If
            If chkReverseBrokSlab.Checked = True And ctxtReversalSchemeCode.Text.Trim = "" Then
                XtraMessageBox.Show("Reversal Scheme Code can not be left blank.", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If

            ' Further scheme-code checks in checkSchemecode can stop the save before any files are
            ' produced.
            If checkSchemecode() = False Then
                Exit Sub
            End If
            ' Runs before the confirmation prompt. The file names mfilejob, mfiledel, mfileturn
            ' and mfileextra used below are uploaded from gcLocalOutPutFolder.
            GenerateFile()
            lcIfSave = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            ' The result is compared with DialogResult numbers: Yes is 6, No is 7, Cancel is 2.
            If lcIfSave = 6 Then

                ' Uploads run one at a time. Any failure stops before the local files are deleted
                ' and before the database call, so nothing is saved.
                If Ftptransfer(gcLocalOutPutFolder, mfilejob) = False Then
                    Exit Sub
                End If
                If Ftptransfer(gcLocalOutPutFolder, mfiledel) = False Then
                    Exit Sub
                End If

                If Ftptransfer(gcLocalOutPutFolder, mfileextra) = False Then
                    Exit Sub
                End If
                If Ftptransfer(gcLocalOutPutFolder, mfileturn) = False Then
                    Exit Sub
                End If

                ' Local copies are removed only after all four uploads have succeeded.
                Kill(gcLocalOutPutFolder & "\" & mfilejob)
                Kill(gcLocalOutPutFolder & "\" & mfiledel)
                Kill(gcLocalOutPutFolder & "\" & mfileturn)
                Kill(gcLocalOutPutFolder & "\" & mfileextra)


                larrInputParam = New ArrayList()

                With larrInputParam

                    .Add("oresult¥O¥C¥")
                    .Add("icuact¥I¥C¥" & mcUact)
                    .Add("icschemecode¥I¥C¥" & ctxtSchemeCode.Text.Trim)
                    .Add("icschemedesc¥I¥C¥" & ctxtSchemeDesc.Text.Trim)
                    .Add("icfirmnumber¥I¥C¥" & leFirm.EditValue.ToString)
                    .Add("icfilejobbing¥I¥C¥" & mfilejob)
                    .Add("icfiledelivery¥I¥C¥" & mfiledel)
                    .Add("icfileturnover¥I¥C¥" & mfileturn)
                    .Add("icfileextra¥I¥C¥" & mfileextra)
                    .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                    ' Blank text is sent as 0. For example, an empty ACOP box gives
                    ' "inacopcharges¥I¥N¥0".
                    .Add("inacopcharges¥I¥N¥" & IIf(ctxtACOPcharges.Text.Trim <> "", ctxtACOPcharges.Text.Trim, 0))
                    .Add("icmarginmoney¥I¥C¥")
                    .Add("icStartDate¥I¥C¥" & ddpStartDate.Text)
                    .Add("icEndDate¥I¥C¥" & ddpEndDate.Text)
                    ' Check boxes are sent as "Y" or "N".
                    .Add("icSEBI10000Retain¥I¥C¥" & IIf(chkSEBI10000Retain.Checked, "Y", "N"))
                    .Add("inmarginmoneymin¥I¥N¥" & IIf(ntxtmarginmoneymin.Text.Trim <> "", ntxtmarginmoneymin.Text.Trim, 0))
                    .Add("inmarginmoneymax¥I¥N¥" & IIf(ntxtmarginmoneymax.Text.Trim <> "", ntxtmarginmoneymax.Text.Trim, 0))
                    .Add("icusername¥I¥C¥" & gcUserId)
                    .Add("icresbrokslabBounce¥I¥C¥" & IIf(chkReverseBrokSlab.Checked, "Y", "N"))
                    .Add("icrevertcschemecode¥I¥C¥" & ctxtReversalSchemeCode.Text.Trim)
                    .Add("iccheckschemewithdp¥I¥C¥" & IIf(chkCheckWithDp.Checked, "Y", "N"))


                End With

                lcErrStr = LD_ExecProcedure("ZENSATRO.sp_brokschememaster", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1)
                ' The first two characters hold a status code, and "99" marks success. The
                ' remaining text is shown as the message either way.
                If lcErrStr.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' After success, the navigator list is refilled and the saved scheme is reloaded,
                ' so the screen shows what the database now holds.
                FillDNFillDisplay()
                showClientDetails(Me.ctxtSchemeCode.Text)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)

            ElseIf lcIfSave = 7 Then
                ' Answering No leaves the form in add or edit mode with the grids still editable.
                Exit Sub
            ElseIf lcIfSave = 2 Then

                refreshForm()

            End If
            ' Grids are locked only after a successful save or a Cancel. Every failure path above
            ' exits before this line.
            EnableDisablegrids(False)
        Catch excpError As Exception
            CatchOperations(excpError, Me)
        End Try
    End Sub

End Class
