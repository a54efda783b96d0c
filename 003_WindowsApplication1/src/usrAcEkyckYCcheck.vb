' Prepares the eKYC "KYC check" panel when it loads. It puts the control into its eKYC read-only
' state but keeps the KYC reject checkbox editable. It fills the rejection reason from the rows
' held by frmEKYCVerification.lorejectiondetail. It then fills three lookups, for mobile relation,
' email relation and nominee authentication mode, through KycEkyccheck on
' frmEKYCVerification.oCCMcon. Option Compare Text makes every = string comparison here
' case-insensitive.
Option Compare Text

Imports DevExpress.Utils

Public Class usrAcEkyckYCcheck
    Public moLocCombo As LocationTrio = Nothing
    Dim KycEkyccheck As New newekyc.newekycdata
    Private Sub usrAcEkyckYCcheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LD_ReadOnly_ekyc(Me, True)

        ' These are set after LD_ReadOnly_ekyc(Me, True), so whatever that call applied to this
        ' control, the reject checkbox ends up enabled and writable.
        chkRejectKyc.Enabled = True
        chkRejectKyc.ReadOnly = False


        ' Wraps the reject layout controls; its TxtEditReason receives the stored reason below.
        moLocCombo = New LocationTrio(LayCtrlKycreject, layctrlitemrejectremark)


        If frmEKYCVerification.lorejectiondetail.Rows.Count > 0 Then
            For counter As Integer = 0 To (frmEKYCVerification.lorejectiondetail.Rows.Count - 1)
                ' The trimmed value matches without regard to case, so "kyc" also counts. Every
                ' matching row overwrites the reason, so the last KYC row wins. With no match, the
                ' text is left as it was.
                If frmEKYCVerification.lorejectiondetail.Rows(counter)("sEKYCRejectFeature").ToString.Trim = "KYC" Then
                    moLocCombo.TxtEditReason.Text = frmEKYCVerification.lorejectiondetail.Rows(counter)("sAcReject").ToString.Trim
                End If
            Next
        End If
        Dim dt As New DataTable

        ' The lookup is filled only while it has no data source, so a repeated Load neither
        ' queries again nor adds a second NAME column.
        If leMobilerelation.Properties.DataSource Is Nothing Then
            With leMobilerelation
                ' The query runs between checkconnection calls with True and with False, and it
                ' must stay inside that pair.
                Dim l = checkconnection(True, "emailmobilefamily")
                dt = KycEkyccheck.getEmailMobileFamily(frmEKYCVerification.oCCMcon, True)
                l = checkconnection(False, "emailmobilefamily")
                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim colbank1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", 20, "Name"))

                .Properties.DisplayMember = "NAME"
                .Properties.ValueMember = "NAME"
                ' With the text editor disabled and the drop-down never opening on its own, the
                ' value can only come from the list rows; Space closes the popup.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            End With
        End If
        If leEmailRelation.Properties.DataSource Is Nothing Then
            With leEmailRelation
                Dim l = checkconnection(True, "emailmobilefamily")
                ' This repeats the mobile query rather than reusing dt, so this lookup binds to
                ' whatever the second call returns.
                dt = KycEkyccheck.getEmailMobileFamily(frmEKYCVerification.oCCMcon, True)
                l = checkconnection(False, "emailmobilefamily")
                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim colbank1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", 20, "Name"))

                .Properties.DisplayMember = "NAME"
                .Properties.ValueMember = "NAME"
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            End With
        End If


        If lenomauthmode.Properties.DataSource Is Nothing Then
            With lenomauthmode
                Dim l = checkconnection(True, "emailmobilefamily")
                dt = KycEkyccheck.getNomineeauthmodedet(frmEKYCVerification.oCCMcon, True)
                l = checkconnection(False, "emailmobilefamily")
                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' The value is the hidden code column while the name is shown, so EditValue holds
                ' the code.
                Dim colbank1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("code", 20, "code"))
                Dim colbank2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("name", 20, "Name"))

                .Properties.DisplayMember = "name"
                .Properties.ValueMember = "code"
                .Properties.Columns("code").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            End With
        End If
    End Sub

    End Class
