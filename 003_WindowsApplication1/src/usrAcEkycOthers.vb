' Fills the lookup editors of an eKYC "other details" panel when it loads, then shows any stored
' rejection remark for that screen. Two lists are fixed: Yes/No and the authorization types. Three
' code lists (document submission, political connection and education) come from the database
' through the newekycdata instance, each between calls of checkconnection(True) and
' checkconnection(False). The panel is then handed to LD_ReadOnly_ekyc, and the bank-income
' rejection checkbox is re-enabled afterwards. Option Compare Text makes string comparisons here
' case-insensitive, including the screen-name match.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports Oracle.ManagedDataAccess.Client
Public Class usrAcEkycOthers
    ''' <summary>
    ''' Created in the Load handler from the bank-income reject layout items; its reason editor
    ''' receives the rejection remark.
    ''' </summary>
    Public moLocCombo As LocationTrio = Nothing
    Dim cls As newekyc.newekycdata = New newekyc.newekycdata

    Private Sub usrOtherDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim opriorexperience As New Dictionary(Of String, String)()
        ' Each entry's key and value are the same text, so the stored value and the shown text
        ' match.
        opriorexperience.Add(YesNo.Yes, YesNo.Yes)
        opriorexperience.Add(YesNo.No, YesNo.No)
        lePriorExperience.Properties.DisplayMember = ColumnName.Value
        lePriorExperience.Properties.ValueMember = ColumnName.Key
        lePriorExperience.Properties.DataSource = opriorexperience
        Dim oauthtype As New Dictionary(Of String, String)()
        oauthtype.Add("VT", "VT")
        oauthtype.Add("MANDATE", "MANDATE")
        oauthtype.Add("CDSL", "CDSL")
        leAuthorizationType.Properties.DisplayMember = ColumnName.Value
        leAuthorizationType.Properties.ValueMember = ColumnName.Key
        leAuthorizationType.Properties.DataSource = oauthtype

        Dim dt As DataTable = New DataTable
        ' Each database list is fetched only while its editor has no data source, so a repeated
        ' load neither queries again nor adds the Code/Description columns a second time.
        If leDocSubmission.Properties.DataSource Is Nothing Then
            Call checkconnection(True)
            dt = cls.getDocsubmission(frmEKYCVerification.oCCMcon, True, "")
            Call checkconnection(False)
            With leDocSubmission
                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' The dropdown never opens on its own; the user types to autocomplete and closes
                ' with Space.
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
                .Properties.DisplayMember = "Description"
                .Properties.ValueMember = "Code"
                ' The hidden Code column is what gets stored, while Description is what the user
                ' sees.
                .Properties.Columns("Code").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        End If
        dt = Nothing

        If lePoliticallyConn.Properties.DataSource Is Nothing Then
            Call checkconnection(True)
            dt = cls.getPoliticalconn(frmEKYCVerification.oCCMcon, True, "")
            Call checkconnection(False)
            With lePoliticallyConn
                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
                .Properties.DisplayMember = "Description"
                .Properties.ValueMember = "Code"
                .Properties.Columns("Code").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        End If
        dt = Nothing

        If leEducation.Properties.DataSource Is Nothing Then
            Call checkconnection(True)
            dt = cls.getEducationcode(frmEKYCVerification.oCCMcon, True, "")
            Call checkconnection(False)
            With leEducation
                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                ' Education rows expose an "Education" column rather than "Description", so
                ' display and column names differ from the other two lists.
                .Properties.Columns.Add(New LookUpColumnInfo("Education", 20, "Education"))
                .Properties.DisplayMember = "Education"
                .Properties.ValueMember = "Code"
                .Properties.Columns("Code").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        End If
        Call LD_ReadOnly_ekyc(Me, True)
        ' Set after the LD_ReadOnly_ekyc call, so these are the settings that stand for this
        ' checkbox.
        chkRejectBankinome.Enabled = True : chkRejectBankinome.ReadOnly = False

        moLocCombo = New LocationTrio(LayCtrlBankincomereject, LatctrlItemBankRemark)
        If frmEKYCVerification.lorejectiondetail.Rows.Count > 0 Then
            ' The loop does not stop at a match: if two rows have SCREEN_NAME "Others Details",
            ' the remark of the later row is the one left in the editor.
            For i = 0 To frmEKYCVerification.lorejectiondetail.Rows.Count - 1
                If frmEKYCVerification.lorejectiondetail.Rows(i)("SCREEN_NAME").ToString.Trim = "Others Details" Then
                    moLocCombo.TxtEditReason.Text = frmEKYCVerification.lorejectiondetail.Rows(i)("REJECTION_REMARK").ToString.Trim
                End If
            Next
        End If
    End Sub

End Class
