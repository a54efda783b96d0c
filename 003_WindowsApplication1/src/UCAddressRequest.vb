' A user control that collects one address: three free-text lines, a numeric pin code,
' city/state/country editors managed by a LocationTrio, an address-proof lookup and a
' service-state lookup. When LoadDocument is True, the constructor builds the location editors and
' loads the proof lookup. Keystrokes in the address and pin fields pass through shared validation,
' which swallows rejected keys and shows a tooltip. Ticking the "same as" box raises
' ChkSameAsCheckChanged so the hosting form can react. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraLayout

Public Class UCAddressRequest : Inherits UCRequestModuleBase

    ''' <summary>
    ''' Stays Nothing when LoadDocument is False at construction, so LocationCombo can return
    ''' Nothing and callers must allow for it.
    ''' </summary>
    Private mcCountyCombo As LocationTrio = Nothing
    Public ReadOnly Property LocationCombo() As LocationTrio
        Get
            LocationCombo = mcCountyCombo
        End Get
    End Property

    Public ReadOnly Property LayoutCtrlGroup() As LayoutControlGroup
        Get
            LayoutCtrlGroup = Me.layCtrlGroup
        End Get
    End Property

    Public Property LayoutGrpHeader() As String
        Get
            LayoutGrpHeader = Me.layCtrlGroup.Text
        End Get

        Set(ByVal value As String)
            Me.layCtrlGroup.Text = value
        End Set
    End Property

    Public Property ChkEditSameAsText() As String
        Get
            ChkEditSameAsText = Me.chkSameas.Text
        End Get

        Set(ByVal value As String)
            Me.chkSameas.Text = value
        End Set
    End Property

    Public ReadOnly Property ChkEditSameAsChecked() As Boolean
        Get
            ChkEditSameAsChecked = Me.chkSameas.Checked
        End Get
    End Property

    ''' <summary>
    ''' Raised only when the box becomes checked, never on unchecking.
    ''' </summary>
    Public Event ChkSameAsCheckChanged As Action

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Must follow InitializeComponent because it uses the layout items and lookup editors
        ' created there.
        Initalize()
    End Sub

    Private Sub Initalize()
        ' When LoadDocument is False, every later setup step is skipped, including creating the
        ' location helper.
        If LoadDocument = False Then
            Exit Sub
        End If
        ' The location helper must exist before the next two calls, which set properties on its
        ' city, state and country editors.
        mcCountyCombo = New LocationTrio(Me.LayoutControl1, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD, Nothing)
        SetAddressMaxLength()
        SetAddressFont()
        SetLookUpAddDocProofData()
    End Sub

    Private Sub SetAddressMaxLength()
        mcCountyCombo.TxtEditCity.Properties.MaxLength = 20
        mcCountyCombo.TxtEditCountry.Properties.MaxLength = 25
        mcCountyCombo.TxtEditState.Properties.MaxLength = 25
    End Sub


    Private Sub SetAddressFont()

        Dim lcFont As New Drawing.Font("Tahoma", 7.8F)
        mcCountyCombo.TxtEditCity.Font = lcFont
        mcCountyCombo.TxtEditCountry.Font = lcFont
        mcCountyCombo.TxtEditState.Font = lcFont

    End Sub

    Private Sub SetLookUpAddDocProofData()
        Dim lcSql As String = gcSelectAddressProofId
        ' With encryption on, a random seed is appended to the query, the plain text is logged,
        ' and only then is it encrypted; the same flag tells GetDataTable how to treat the query.
        If UseEncrypt = 1 Then
            Seed = Rnd()
            lcSql &= SeedString & Seed
            Logger.WriteLog(LogCategory.Info, frmext405 & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, MySqlKeyConst.FromLcm)
        End If
        Dim lcDataTable As DataTable = GetDataTable(lcSql, UseEncrypt)
        leAddDocProof.Properties.DataSource = lcDataTable
        lcDataTable.Dispose()
    End Sub

    Private Sub KeyPress_ctxtAddress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ctxtAdd1.KeyPress, ctxtAdd2.KeyPress, ctxtAdd3.KeyPress
        ' ValidateAddress judges each keystroke; setting Handled drops the character so it never
        ' reaches the text box.
        If Not moCcmValidation.ValidateAddress(e, False) Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(sender, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub

    Private Sub KeyPress_ntxtPinCode(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ntxtPinCode.KeyPress
        ' Same pattern for the pin code, using the numeric validator.
        If Not moCcmValidation.ValidateNumber(e, False, True) Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(sender, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub

    Private Sub Validating_ctxtAdd1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtAdd1.Validating
        Dim lcMaxLength As Integer = 0
        ' A trimmed entry of at most five characters that is entirely numeric is rejected and
        ' cleared: "12345" is cleared, while "123456" and "12 A" are kept. e.Cancel is never set,
        ' so focus still leaves the field.
        If ctxtAdd1.Text.Trim <> "" Then
            lcMaxLength = ctxtAdd1.Text.Trim.Length
            If lcMaxLength <= 5 Then
                If IsNumeric(ctxtAdd1.Text.Trim) Then
                    Dim lnMsgbox As DialogResult = ShowMessageBox(gcHAVE_SPACE_OR_PUNCTUATION, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                    ctxtAdd1.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub Validating_ctxtAdd2(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtAdd2.Validating
        Dim lcMaxLength As Integer = 0
        If ctxtAdd2.Text.Trim <> "" Then
            lcMaxLength = ctxtAdd2.Text.Trim.Length
            If lcMaxLength <= 5 Then
                If IsNumeric(ctxtAdd2.Text.Trim) Then
                    ' Same rule as the first address line, shown with an empty message text.
                    Dim lnMsgbox As DialogResult = ShowMessageBox("", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                    ctxtAdd2.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub HandleCreated_leservicestate(sender As Object, e As EventArgs) Handles leservicestate.HandleCreated
        Dim lcSql As String = ""
        Dim lcAcctnoList As String = ""
        Try
            With leservicestate
                ' The lookup is filled only the first time its handle is created; if the handle is
                ' recreated, DataSource is already set, so columns are not added again.
                If .Properties.DataSource Is Nothing Then
                    lcSql &= gcLookupserviceState
                    If UseEncrypt = 1 Then
                        Seed = Rnd()
                        lcSql &= SeedString & Seed
                        Logger.WriteLog(LogCategory.Info, frmext405 & lcSql)
                        lcSql = CommonCryptoEngine.EncryptSql(lcSql, MySqlKeyConst.FromLcm)
                    End If
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 40, "Service State"))
                    ' Queries with the first DP id and an empty account list; "Code" serves as
                    ' both the displayed and the stored value.
                    .Properties.DataSource = GetsTraderCodeTable(lcSql, gcUserId, gcCompanyCode, gcDpIds(0), lcAcctnoList, UseEncrypt).DefaultView
                    .Properties.DisplayMember = "Code"
                    .Properties.ValueMember = "Code"
                    .Properties.ShowPopupShadow = False
                    Dim lnwidth As Integer = .Properties.BestFit()
                End If
            End With
        Catch ex As Exception
            ' Errors are logged and not rethrown, so a failed load leaves the lookup without data.
            gcWriteToErrtxt(ex, Nothing)
        End Try
    End Sub

    Private Sub CreateCorrespondantAddressClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSameas.CheckedChanged
        If chkSameas.Checked Then
            RaiseEvent ChkSameAsCheckChanged()
        End If
    End Sub

End Class
