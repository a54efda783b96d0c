' Builds the nominee and guardian entry panel of a request form and wires its input rules.
' InitControls must run first: it creates the two LocationTrio handlers for the city, state and
' country fields, then sizes and styles those editors and fills the authorisation-mode and
' holding-statement lookups from md.ReadTable. After that, event handlers check keystrokes, check
' the nominee's date of birth, and show or hide the guardian group. EnableControl decides from the
' form's current account type and this control's AccountType whether the panel should be editable.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports CCMService.Common
Partial Public Class UCNomineeRequest
    Inherits UCRequestModuleBase

    ''' <summary>
    ''' Shadows hides the base member of the same name. Account type 1 enables only a Trading panel,
    ''' and types 2 and 4 enable only a Dp panel. For example, type 4 with AccountType Dp returns
    ''' True, and type 4 with Trading returns False. Any other type enables every panel.
    ''' </summary>
    Public Shadows ReadOnly Property EnableControl() As Boolean
        Get
            If FrmDalvezoPCR.CurrentAccountType = 1 Then
                Return CBool(AccountType = UCRequestModuleBase.AccountType.Trading)
            ElseIf FrmDalvezoPCR.CurrentAccountType = 2 Or FrmDalvezoPCR.CurrentAccountType = 4 Then
                Return CBool(AccountType = UCRequestModuleBase.AccountType.Dp)
            Else
                Return True
            End If
        End Get
    End Property

    Public Property AccountType() As UCRequestModuleBase.AccountType

    Public ReadOnly Property LocComboNominee() As LocationTrio
        Get
            Return moNomineeComboHandler
        End Get
    End Property
    Public ReadOnly Property LocComboGuardian() As LocationTrio
        Get
            Return moGuardianComboHandler
        End Get
    End Property
    ''' <summary>
    ''' The order is required because InitCCMControls dereferences both handlers. If it ran before
    ''' they were created, it would throw a NullReferenceException.
    ''' </summary>
    Private Sub InitControls()
        moNomineeComboHandler = New LocationTrio(LayoutControl1, layitmCity_Nom, layitmState_Nom, layitmCountry_Nom, CCMDPBase.Depository.LD, Nothing)
        moGuardianComboHandler = New LocationTrio(LayoutControl1, layitmCity_Guar, layitmState_Guar, layitmCountry_Guar, CCMDPBase.Depository.LD, Nothing)
        InitCCMControls()
        ImplementAuthMode()
        ImplementHoldingStatement()
    End Sub
    Private Sub ImplementAuthMode()
        Dim lsQuery As String
        lsQuery = ""
        ' When md.Rnd is 1, a comma and a fresh Rnd() value are appended to the query and logged,
        ' and the query is then encrypted with a fixed key. The same md.Rnd flag goes to ReadTable
        ' with the query.
        If md.Rnd = 1 Then
            gsKeyNo = Rnd()
            lsQuery = lsQuery & "," & gsKeyNo
            Logger.WriteLog(LogCategory.Request, "" & lsQuery)
            lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<auth-mode-sql-key>")
        End If
        Dim dtTable As DataTable = md.ReadTable(lsQuery, md.Rnd)
        leauthmode.Properties.DataSource = dtTable
        ' The display and value members are the same column, so the editor's EditValue is the text
        ' the user sees.
        leauthmode.Properties.DisplayMember = "Flag_Desc"
        leauthmode.Properties.ValueMember = "Flag_Desc"
        dtTable.Dispose()
    End Sub
    Private Sub ImplementHoldingStatement()
        ' The old source is cleared before the new table is read, so a failed read leaves the
        ' lookup empty rather than showing stale rows.
        leNomStmtFlag.Properties.DataSource = Nothing
        Dim lsQuery As String
        lsQuery = ""
        If md.Rnd = 1 Then
            gsKeyNo = Rnd()
            lsQuery = lsQuery & "," & gsKeyNo
            Logger.WriteLog(LogCategory.Request, "" & lsQuery)
            lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<holding-stmt-sql-key>")
        End If
        Dim dtTable As DataTable = md.ReadTable(lsQuery, md.Rnd)
        leNomStmtFlag.Properties.DataSource = dtTable
        leNomStmtFlag.Properties.DisplayMember = "Stmt_Flag"
        leNomStmtFlag.Properties.ValueMember = "Stmt_Flag"
        dtTable.Dispose()
    End Sub
    Private Sub InitCCMControls()
        SetMaxlengthOfLocCtrls()
        SetFontOfLocCtrls()
    End Sub
    Private Sub SetMaxlengthOfLocCtrls()
        ' Both trios get the same limits: 15 characters for city and country, and 20 for state.
        moNomineeComboHandler.TxtEditCity.Properties.MaxLength = 15
        moNomineeComboHandler.TxtEditCountry.Properties.MaxLength = 15
        moNomineeComboHandler.TxtEditState.Properties.MaxLength = 20

        moGuardianComboHandler.TxtEditCity.Properties.MaxLength = 15
        moGuardianComboHandler.TxtEditCountry.Properties.MaxLength = 15
        moGuardianComboHandler.TxtEditState.Properties.MaxLength = 20
    End Sub
    Private Sub SetFontOfLocCtrls()
        ' One Font instance is shared by all six location editors.
        Dim loFont As System.Drawing.Font = New System.Drawing.Font("Arial", 7.8!)
        moNomineeComboHandler.TxtEditCity.Font = loFont
        moNomineeComboHandler.TxtEditCountry.Font = loFont
        moNomineeComboHandler.TxtEditState.Font = loFont
        moGuardianComboHandler.TxtEditCity.Font = loFont
        moGuardianComboHandler.TxtEditCountry.Font = loFont
        moGuardianComboHandler.TxtEditState.Font = loFont
    End Sub

    Private Sub dteNomDOB_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles dteNomDOB.EditValueChanging
        ' Age is counted in whole months, divided by 12 and floored. For example, 215 months gives
        ' 17.9, which floors to 17 and counts as under 18.
        Dim ldAge As Double = Math.Floor(DateDiff(DateInterval.Month, CDate(e.NewValue), Now) / 12)
        If ldAge < 18 Then
            moCcmTooltip.ShowToolTip(chkIsMinor, "", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, False)
        Else
            moCcmTooltip.ShowToolTip(chkIsMinor, "", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, False)
        End If
    End Sub
    Private Sub chkIsMinor_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsMinor.CheckedChanged
        ' The guardian group is laid out only while the nominee is marked as a minor.
        If chkIsMinor.Checked Then
            layctrlgrp_NomGuar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            layctrlgrp_NomGuar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub
    Private Sub ctxtNomPan_InvalidValue(sender As Object, e As InvalidValueExceptionEventArgs) Handles ctxtNomEmail.InvalidValue, ctxtNomPan.InvalidValue, ctxtGuarPan.InvalidValue
        ' Setting Ignore stops the editor's own exception handling, so the tooltip is the only
        ' feedback for an invalid email or PAN value.
        e.ExceptionMode = ExceptionMode.Ignore
        If sender.Equals(ctxtNomEmail) Then
            moCcmTooltip.ShowToolTip(sender, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftBottom, False)
        Else
            moCcmTooltip.ShowToolTip(sender, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftBottom, False)
        End If

    End Sub

    Private Sub ctxtNomName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtNomName.KeyPress, ctxtGuarName.KeyPress, ctxtNomRelation.KeyPress, ctxtGuarRelation.KeyPress
        ' A character rejected by ValidateCharacter is dropped by setting Handled. The tooltip
        ' stays anchored to whichever of the four name or relation boxes raised the event.
        If Not moCcmValidation.ValidateCharacter(e, False, True) Then
            moCcmTooltip.ShowToolTip(sender, "", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Handled = True
        End If
    End Sub

    Private Sub Ctxt_Nom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtNomAdd3.KeyPress, ctxtNomAdd2.KeyPress, ctxtNomAdd1.KeyPress, ctxtGuarAdd3.KeyPress, ctxtGuarAdd2.KeyPress, ctxtGuarAdd1.KeyPress
        ' Address keystrokes rejected by ValidateAddress are dropped, and the tooltip appears on
        ' that box. This applies to all three lines of the nominee and guardian addresses.
        If Not moCcmValidation.ValidateAddress(e, False) Then
            moCcmTooltip.ShowToolTip(sender, "", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Handled = True
        End If
    End Sub

    Private Sub ntxtPin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ntxtNomMobNo.KeyPress, ntxtNomResNo.KeyPress, ntxtNomPinCode.KeyPress, ntxtGuarFaxNo.KeyPress, ntxtGuarPinCode.KeyPress, ntxtGuarMobNo.KeyPress, ntxtGuarResNo.KeyPress
        ' All phone, mobile, fax and pin-code boxes share this number check, and a rejected digit
        ' or symbol is discarded before it reaches the editor.
        If Not moCcmValidation.ValidateNumber(e, False, True) Then
            moCcmTooltip.ShowToolTip(sender, "", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Handled = True
        End If
    End Sub

    Private Sub UCNomination_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
    End Sub

End Class
