Option Compare Text

Imports DevExpress.XtraEditors

' What this program's pieces of the remisier details screen (frmRemisierDetails.2.2.vb: Add, Browse, Delete) call and
' no piece holds: the delegate types of its events, its load with the toolbar, the toolbar's dispatch, Edit, Save,
' Exit and the record display, written as its siblings (NACH registration, SIP details) have them. Its save is the
' delete's call of ZENSATRO.sp_RemisierBranchdetails with the action I or U; its look-ups (states, banks, holidays,
' parent branch) are TORVEDOR's hidden strings in its other pieces and stay empty.
Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmSearchEventHandler()
    Private Delegate Sub DetailsEventHandler1()
    Private Delegate Sub DetailsEventHandler2()
    Private Delegate Sub DetailsEventHandler3()
    Private Delegate Sub DetailsEventHandler4()

    Private Sub frmRemisierDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            Dim arrToolTips As New ArrayList
            With arrToolTips
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Save$2")
                .Add("&Delete$3")
                .Add("&Browse$4")
                .Add("E&xit$5")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, arrToolTips)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each bar In brMainMenu.Items
                bar.enabled = (bar.name <> "Save")
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmRemisierDetails_frmEdit() Handles Me.frmEdit
        Try
            If ctxtRemisierCode.Text.Trim = "" Then Exit Sub
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            ctxtRemisierCode.Enabled = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmRemisierDetails_frmSave() Handles Me.frmSave
        Dim lcResultStr As String
        Dim larrInputs As ArrayList
        Try
            If ctxtRemisierCode.Text = "" Then
                XtraMessageBox.Show("Remisier Code Should Not Be Blank.", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtRemisierCode.Focus()
                Exit Sub
            ElseIf ctxtBranchhead.Text = "" Then
                XtraMessageBox.Show("BranchHead Should Not Be Blank.", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtBranchhead.Focus()
                Exit Sub
            End If
            If XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel) <> DialogResult.Yes Then Exit Sub

            larrInputs = New ArrayList()
            With larrInputs
                .Add("Oresult¥O¥C¥")
                .Add("icUact¥I¥C¥" & mCucat)
                .Add("icoption¥I¥C¥" & cmbOption.Text.Trim())
                .Add("icfirmnumber¥I¥C¥" & leFirm.Text)
                .Add("icremisiercode¥I¥C¥" & ctxtRemisierCode.Text.Trim())
                .Add("icbranchhead¥I¥C¥" & ctxtBranchhead.Text.Trim())
                .Add("icparentbranch¥I¥C¥" & ctxtParentBranch.Text.Trim())
                .Add("icremisiername¥I¥C¥" & ctxtRemisierName.Text.Trim())
                .Add("icremisieraddline1¥I¥C¥" & ctxtRemisierAddLine1.Text.Trim())
                .Add("icremisieraddline2¥I¥C¥" & ctxtRemisierAddLine2.Text.Trim())
                .Add("icremisieraddline3¥I¥C¥" & ctxtRemisierAddLine3.Text.Trim())
                .Add("icremisierpincode¥I¥C¥" & ctxtRemisierPinCode.Text)
                .Add("icremisierphone1¥I¥C¥" & ctxtRemisierPhone1.Text)
                .Add("icremisierphone2¥I¥C¥" & ctxtRemisierPhone2.Text)
                .Add("icremisiermobileno¥I¥C¥" & ctxtRemisierMobileNo.Text.Trim())
                .Add("icremisierfaxno¥I¥C¥" & ctxtRemisierFaxNo.Text.Trim())
                .Add("icremisieremailid¥I¥C¥" & ctxtRemisierEmailId.Text.Trim())
                .Add("icparentaddline1¥I¥C¥" & ctxtParentAddLine1.Text.Trim())
                .Add("icparentaddline2¥I¥C¥" & ctxtParentAddLine2.Text.Trim())
                .Add("icparentaddline3¥I¥C¥" & ctxtParentAddLine3.Text.Trim())
                .Add("icparentpincode¥I¥C¥" & ctxtParentPinCode.Text.Trim())
                .Add("icparentphone1¥I¥C¥" & ctxtParentPhone1.Text.Trim())
                .Add("icparentphone2¥I¥C¥" & ctxtParentPhone2.Text.Trim())
                .Add("icparentmobileno¥I¥C¥" & ctxtParentMobileNo.Text.Trim())
                .Add("icparentfaxno¥I¥C¥" & ctxtParentFaxNo.Text.Trim())
                .Add("icparentemailid¥I¥C¥" & ctxtParentEmailId.Text.Trim())
                .Add("icholiday1¥I¥C¥" & leHoliday1.EditValue)
                .Add("icholiday2¥I¥C¥" & leHoliday2.EditValue)
                .Add("idstartdate¥I¥C¥" & dtStartdate.Text.Trim())
                .Add("icremisierref1¥I¥C¥" & ctxtRemisierRef1.Text.Trim())
                .Add("icremisierref2¥I¥C¥" & ctxtRemisierRef2.Text.Trim())
                .Add("icbranchref3¥I¥C¥" & ctxtBranchRef3.Text.Trim())
                .Add("icbranchstampduty¥I¥C¥" & cmbBranchStampDuty.Text.Trim())
                .Add("icstatename¥I¥C¥" & leStateName.EditValue)
                .Add("inremisiernumber¥I¥C¥" & ctxtRemisiernumber.Text.Trim())
                .Add("icbankname¥I¥C¥" & leBankName.EditValue)
                .Add("icbankacno¥I¥C¥" & ctxtBankACNo.Text.Trim())
                .Add("icbankmicrcode¥I¥C¥" & ctxtbankmicrcode.Text.Trim())
                .Add("icifscrtgscd¥I¥C¥" & ctxtifscrtgscd.Text.Trim())
                .Add("icbranchbackoffice¥I¥C¥" & cmbBranchBackOffice.Text.Trim())
                .Add("icbranchzone¥I¥C¥" & ctxtBranchZone.Text.Trim())
                .Add("icbranchregion¥I¥C¥" & ctxtBranchRegion.Text.Trim())
            End With
            lcResultStr = LD_ExecProcedure("ZENSATRO.sp_RemisierBranchdetails", larrInputs, gcUserId, gcUserPass, gcDataString(0), 1)
            XtraMessageBox.Show(lcResultStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If lcResultStr.Substring(0, 2) <> "99" Then Exit Sub
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            mCucat = ""
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmRemisierDetails_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                frmMenu.mnuRemisierDetails.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmRemisierDetails_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not mbFormClose Then e.Cancel = True
    End Sub

    ''' <summary>Shows the remisier of that code, as Browse hands it.</summary>
    Private Sub DisplayRecords(ByVal lcCode As String)
        Dim lcError As String = ""
        Try
            moDataTable = LD_DataTable("select * from tblremisierbranchdet where trim(cremisiercode) = '" & lcCode.Trim.Replace("'", "''") & "'", gcUserId, gcUserPass, gcDataString(0), lcError)
            If moDataTable Is Nothing OrElse moDataTable.Rows.Count = 0 Then Exit Sub
            Dim r = moDataTable.Rows(0)
            cmbOption.Text = r("coption").ToString.Trim
            leFirm.Text = r("cfirmnumber").ToString.Trim
            ctxtRemisierCode.Text = r("cremisiercode").ToString.Trim
            ctxtBranchhead.Text = r("cbranchhead").ToString.Trim
            ctxtParentBranch.Text = r("cparentbranch").ToString.Trim
            ctxtRemisierName.Text = r("cremisiername").ToString.Trim
            ctxtRemisierAddLine1.Text = r("cremisieraddline1").ToString.Trim
            ctxtRemisierAddLine2.Text = r("cremisieraddline2").ToString.Trim
            ctxtRemisierAddLine3.Text = r("cremisieraddline3").ToString.Trim
            ctxtRemisierPinCode.Text = r("cremisierpincode").ToString.Trim
            ctxtRemisierPhone1.Text = r("cremisierphone1").ToString.Trim
            ctxtRemisierPhone2.Text = r("cremisierphone2").ToString.Trim
            ctxtRemisierMobileNo.Text = r("cremisiermobileno").ToString.Trim
            ctxtRemisierFaxNo.Text = r("cremisierfaxno").ToString.Trim
            ctxtRemisierEmailId.Text = r("cremisieremailid").ToString.Trim
            ctxtParentAddLine1.Text = r("cparentaddline1").ToString.Trim
            ctxtParentAddLine2.Text = r("cparentaddline2").ToString.Trim
            ctxtParentAddLine3.Text = r("cparentaddline3").ToString.Trim
            ctxtParentPinCode.Text = r("cparentpincode").ToString.Trim
            ctxtParentPhone1.Text = r("cparentphone1").ToString.Trim
            ctxtParentPhone2.Text = r("cparentphone2").ToString.Trim
            ctxtParentMobileNo.Text = r("cparentmobileno").ToString.Trim
            ctxtParentFaxNo.Text = r("cparentfaxno").ToString.Trim
            ctxtParentEmailId.Text = r("cparentemailid").ToString.Trim
            leHoliday1.EditValue = r("choliday1").ToString.Trim
            leHoliday2.EditValue = r("choliday2").ToString.Trim
            If Not IsDBNull(r("dstartdate")) Then dtStartdate.DateTime = CDate(r("dstartdate"))
            ctxtRemisierRef1.Text = r("cremisierref1").ToString.Trim
            ctxtRemisierRef2.Text = r("cremisierref2").ToString.Trim
            ctxtBranchRef3.Text = r("cbranchref3").ToString.Trim
            cmbBranchStampDuty.Text = r("cbranchstampduty").ToString.Trim
            leStateName.EditValue = r("cstatename").ToString.Trim
            ctxtRemisiernumber.Text = r("nremisiernumber").ToString.Trim
            leBankName.EditValue = r("cbankname").ToString.Trim
            ctxtBankACNo.Text = r("cbankacno").ToString.Trim
            ctxtbankmicrcode.Text = r("cbankmicrcode").ToString.Trim
            ctxtifscrtgscd.Text = r("cifscrtgscd").ToString.Trim
            cmbBranchBackOffice.Text = r("cbranchbackoffice").ToString.Trim
            ctxtBranchZone.Text = r("cbranchzone").ToString.Trim
            ctxtBranchRegion.Text = r("cbranchregion").ToString.Trim
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class

Partial Public Class WaitForm
    ''' <summary>The commands the remisier screen sends the wait window: SetLoadingBool shows (True) or closes (False) it.</summary>
    Public Enum SplashScreenCommand
        SetLoadingBool
    End Enum

    ''' <summary>The one that takes the screens' commands: the wait window itself.</summary>
    Public ReadOnly Property SplashScreenManager As WaitForm
        Get
            Return Me
        End Get
    End Property

    Public Sub SendCommand(ByVal cmd As [Enum], ByVal arg As Object)
        If cmd.Equals(SplashScreenCommand.SetLoadingBool) Then Instance = arg
    End Sub
End Class
