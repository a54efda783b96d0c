' Sets up the lookup editors of an eKYC bank-and-income user control when it loads. The
' pick-verification flag gets a fixed two-entry list. Annual income and both address-type lookups
' are filled from newekdt queries on frmEKYCVerification.oCCMcon, each wrapped by
' checkconnection(True) before and checkconnection(False) after. Each query-backed lookup is
' filled only while its DataSource is Nothing, so a repeated Load skips the query.
' LD_ReadOnly_ekyc runs last, after every list is bound.
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Public Class usrAcEkycBankandIncome

    Private ekdt As New ekyc.ekycdata
    Private newekdt As New newekyc.newekycdata


    Private Sub usrAcEkycBankandIncome_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        ' Bound as a dictionary, DisplayMember "Value" and ValueMember "Key" map to each
        ' KeyValuePair, so choosing "Refer" stores "R" as the edit value.
        Dim mmp As New Dictionary(Of String, String)
        mmp.Add("R", "Refer")
        mmp.Add("P", "Physical")
        leipvflag.Properties.DisplayMember = "Value"
        leipvflag.Properties.ValueMember = "Key"
        leipvflag.Properties.DataSource = mmp
        If leAnnualIncome.Properties.DataSource Is Nothing Then
            With leAnnualIncome
                oCCMCommon.checkconnection(True)
                dt = newekdt.getAnnualincome(frmEKYCVerification.oCCMcon, True, "")
                oCCMCommon.checkconnection(False)
                .Properties.DataSource = dt
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Columns are added only when none exist, so setting up this editor again never
                ' duplicates them.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("Field_Code", 20, "Field Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Lookup_Desc", 20, "Field Description"))
                End If
                ' Display and value are crossed here: the code is shown while the edit value holds
                ' Lookup_Desc, and that column is hidden below.
                .Properties.DisplayMember = "Field_Code"
                .Properties.ValueMember = "Lookup_Desc"
                .Properties.Columns.Item("Lookup_Desc").Visible = False
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' With no drop-down and a hidden text editor, values are chosen through
                ' autocomplete keystrokes, and Space closes the popup.
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        End If
        dt = Nothing
        If leCorrAddressType.Properties.DataSource Is Nothing Then
            With leCorrAddressType
                oCCMCommon.checkconnection(True)
                dt = newekdt.getAddresstype(frmEKYCVerification.oCCMcon, True)
                oCCMCommon.checkconnection(False)
                .Properties.DataSource = dt
                ' These columns are added without checking, so repeats are prevented only by the
                ' DataSource guard above.
                .Properties.Columns.Add(New LookUpColumnInfo("addresstypecode", 10, "Address Type Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("addresstypedesc", 10, "Address Type"))
                .Properties.ValueMember = "addresstypecode"
                .Properties.DisplayMember = "addresstypedesc"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' Column 0 is addresstypecode, so only the description stays visible.
                .Properties.Columns.Item(0).Visible = False
            End With
        End If
        dt = Nothing
        If lePermanentAddressType.Properties.DataSource Is Nothing Then
            With lePermanentAddressType
                oCCMCommon.checkconnection(True)
                ' The permanent lookup runs the same address-type query, so it gets its own
                ' DataTable rather than sharing the correspondence one.
                dt = newekdt.getAddresstype(frmEKYCVerification.oCCMcon, True)
                oCCMCommon.checkconnection(False)
                .Properties.DataSource = dt
                .Properties.Columns.Add(New LookUpColumnInfo("addresstypecode", 10, "Address Type Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("addresstypedesc", 10, "Address Type"))
                .Properties.ValueMember = "addresstypecode"
                .Properties.DisplayMember = "addresstypedesc"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns.Item(0).Visible = False
            End With
        End If
        oCCMCommon.LD_ReadOnly_ekyc(Me, True)
    End Sub
End Class
