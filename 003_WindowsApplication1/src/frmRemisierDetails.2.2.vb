' Handles the add, browse and delete toolbar events of the remisier branch details form. Add
' clears and unlocks the controls, sets mCucat to "I" and disables the Exit button. Browse runs a
' query over tblremisierbranchdet in a browse dialog and loads the chosen code through
' DisplayRecords. Delete sets mCucat to "D" and asks for confirmation. On Yes, it sends every
' field to sp_RemisierBranchdetails and resets the form only when the reply starts with "99". Text
' comparison makes every string "=" and "<>" in this file case-insensitive, including the "Exit"
' name check and the empty-result check.
Option Compare Text

Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These events are Private, so only this class can raise them. The handlers below attach
    ''' through Handles Me, not AddHandler.
    ''' </summary>
    Private Event frmSave As frmSaveEventHandler
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmSearch As frmSearchEventHandler

    Private Sub frmRemisierDetails_frmAdd() Handles Me.frmAdd
        Try
            ' Declared as Object, so the name and enabled members on each toolbar item are
            ' resolved at run time.
            Dim btnitem As Object

            moLdcommFunc.LD_ClearControls(Me)

            ' mCucat is the action code shared with delete. Delete sends it to the stored
            ' procedure as icUact.
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            cmbOption.Focus()


            ' This loop runs after the toolbar is set to "New", so Exit stays disabled whatever
            ' that call enabled.
            For Each btnitem In brMainMenu.Items
                If (btnitem.name = "Exit") Then
                    btnitem.enabled = False
                End If
            Next btnitem
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmRemisierDetails_frmBrowse() Handles Me.frmBrowse
        Dim frmBrowse As New FrmCommonBrowse
        Dim lcQuery As String = ""
        Dim lcCondition As String = ""
        Try


            ' The query selects four columns, matching the four widths given in pcColWidth.
            lcQuery = " "
            lcQuery = lcQuery & "select tblremisierbranchdet.cremisiercode as ""Remisier Code"","
            lcQuery = lcQuery & "tblremisierbranchdet.cbranchhead as ""Branch Head"","
            lcQuery = lcQuery & "tblremisierbranchdet.cparentbranch as ""Parent Branch"","
            lcQuery = lcQuery & "tblremisierbranchdet.cremisiername as ""Remisier Name""  from tblremisierbranchdet"

            With frmBrowse
                .pcColWidth = "100,200,100,100"
                .pcBrowFormCap = "Browse : Remisier Details"
                .Height = 348
                .pcBrowQuery = lcQuery
                ' The browse dialog is given the column name cremisiercode. Its returned string is
                ' passed to DisplayRecords as the record key.
                .pcBrowseInputString = "cremisiercode"
                .ShowDialog(Me)
                ' An empty return string is treated as no selection, so the form keeps its current
                ' contents.
                If frmBrowse.pcBrowRetString = "" Then
                    Exit Sub
                End If
                Me.DisplayRecords(frmBrowse.pcBrowRetString)
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub frmRemisierDetails_frmDelete() Handles Me.frmDelete
        Dim lnmsgret As String
        Dim lcResultStr As String
        Dim larrInputs As ArrayList

        ' mCucat is set before the prompt, so it stays "D" even when the user answers No or
        ' Cancel.
        mCucat = "D"
        lnmsgret = XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

        ' Only Yes proceeds; No and Cancel both leave the record and the form untouched.
        If lnmsgret = vbYes Then

            WaitForm.Instance.SplashScreenManager.SendCommand(WaitForm.SplashScreenCommand.SetLoadingBool, True)

            larrInputs = New ArrayList()
            With larrInputs
                ' Each entry has the form name¥flag¥flag¥value. The first entry is flagged O and
                ' carries no value; all field entries are flagged I.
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
                ' Keeps at most the first 10 characters of the date text, so any trailing part
                ' beyond that is dropped. Shorter text passes through unchanged.
                .Add("idstartdate¥I¥C¥" & Strings.Left(dtStartdate.Text.Trim().ToString(), 10))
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

            ' The loading indicator is switched off before the procedure call, not after it.
            WaitForm.Instance.SplashScreenManager.SendCommand(WaitForm.SplashScreenCommand.SetLoadingBool, False)

            ' The reply's first two characters are a status code and the rest is the message shown
            ' to the user.
            lcResultStr = LD_ExecProcedure("ZENSATRO.sp_RemisierBranchdetails", larrInputs, gcUserId, gcUserPass, gcDataString(0), 1)

            ' With any code other than "99", the message is shown and the form is left as it was.
            If lcResultStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResultStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcResultStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' After a "99" reply, the toolbar returns to its "Save" state, and the controls are
            ' cleared and locked against editing.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
        ElseIf lnmsgret = vbNo Then

        End If
    End Sub
End Class
