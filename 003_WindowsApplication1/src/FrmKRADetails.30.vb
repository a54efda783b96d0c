' Builds a "Personal" group of input controls and places it inside a given layout control. The
' method creates a group box, nests a new layout control in it, and adds two nationality lookups,
' three text boxes and a check box to it as labelled items. Each lookup's rows come from a query
' string returned by the shared clskra field, which is passed with the session globals to
' clsCommon.FillBackLookUpEdit. clskra must be assigned before this method runs.
Imports CCMService.Authentication
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports System.Web
Imports TORVEDOR

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Supplies the query strings for both nationality lookups and is used without a null check.
    ''' </summary>
    Private clskra As clsMasterLookup

    ''' <summary>
    ''' ItemName only feeds control names, with spaces turned into underscores, so "Loan Amount"
    ''' gives lkpLoan_Amount, txtLoan_Amount and chkLoan_Amount.
    ''' </summary>
    Private Sub createMultipleRowLayoutControl(ByVal MainLayoutControl As DevExpress.XtraLayout.LayoutControl, ByVal ItemName As String)

        ' Holds the query text for each lookup in turn and is overwritten before the second lookup
        ' is filled. SfCode stays empty for both calls.
        Dim Proposingas As String = ""
        Dim SfCode As String = ""
        Dim GroupControl As New DevExpress.XtraEditors.GroupControl
        GroupControl.Text = "Personal"
        GroupControl.Dock = DockStyle.Top
        GroupControl.Height = 200
        GroupControl.Width = 300
        GroupControl.Location = New Point(901, 0)

        MainLayoutControl.Controls.Add(GroupControl)
        ' The inner layout control fills the group box, and each AddItem call below appends a
        ' labelled item to it.
        Dim lc As New DevExpress.XtraLayout.LayoutControl
        lc.Dock = DockStyle.Fill
        GroupControl.Controls.Add(lc)

        Dim lkpANationality As New DevExpress.XtraEditors.LookUpEdit 'Nationality
        lkpANationality.Name = String.Format("lkp{0}", ItemName.Replace(" ", "_"))
        With lkpANationality
            .Properties.NullText = ""
            .Location = New Point(89, 33)
            ' The two lookups differ in the second argument to getNationality, 3 here and 2 below,
            ' and in their display column.
            Proposingas = clskra.getNationality(gCompanyId, 3, "", gConnectionString) 'Nationality
            ' The returned table's DefaultView is bound, so the lookup reads its rows through that
            ' view.
            .Properties.DataSource = clsCommon.FillBackLookUpEdit(Proposingas, gUserId, gSessionId, gBranchCodes(0), SfCode, gConnectionString).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            ' With the popup never opening by itself and the text editor hidden, a value can only
            ' be picked from the list, and Space closes the popup.
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Sl_No", 20, ""))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tag_Sname", 20, ""))
            .Properties.DisplayMember = "Tag_Sname"
            .Properties.ValueMember = "Sl_No"
            ' Sl_No is the stored value but is hidden, so only the name column shows in the list.
            .Properties.Columns("Sl_No").Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        Dim liiANationality As DevExpress.XtraLayout.LayoutControlItem = lc.AddItem("Nationality", lkpANationality)


        Dim lkpPNationality As New DevExpress.XtraEditors.LookUpEdit 'Nationality
        lkpPNationality.Name = String.Format("lkp{0}", ItemName.Replace(" ", "_"))
        With lkpPNationality
            .Properties.NullText = ""
            Proposingas = clskra.getNationality(gCompanyId, 2, "", gConnectionString) 'Nationality
            .Properties.DataSource = clsCommon.FillBackLookUpEdit(Proposingas, gUserId, gSessionId, gBranchCodes(0), SfCode, gConnectionString).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Sl_No", 20, ""))
            Dim NEV7 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tag_Name", 20, ""))

            ' This lookup shows Tag_Name, whereas the first shows Tag_Sname, and both store Sl_No.
            .Properties.DisplayMember = "Tag_Name"
            .Properties.ValueMember = "Sl_No"
            .Properties.Columns("Sl_No").Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        lc.AddItem("Nationality", lkpPNationality)

        Dim txtANationality As New DevExpress.XtraEditors.TextEdit 'Employer Name
        txtANationality.Name = String.Format("txt{0}", ItemName.Replace(" ", "_"))
        Dim liiEName As DevExpress.XtraLayout.LayoutControlItem = lc.AddItem("Name of your employer", txtANationality)

        Dim txtPNationality As New DevExpress.XtraEditors.TextEdit ' Loan Amount
        txtPNationality.Name = String.Format("txt{0}", ItemName.Replace(" ", "_"))
        With txtPNationality
            ' Limits the loan amount text to twelve characters.
            .Properties.MaxLength = 12
            ' The tag holds the smallest Int32 as text, "-2147483648".
            .Properties.Tag = CStr(Integer.MinValue)
        End With
        Dim liiLAmount As DevExpress.XtraLayout.LayoutControlItem = lc.AddItem("Loan Amount", txtPNationality)

        Dim txtEqlfn As New DevExpress.XtraEditors.TextEdit 'Qualification
        txtEqlfn.Name = String.Format("txt{0}", ItemName.Replace(" ", "_"))
        Dim liiqlfn As DevExpress.XtraLayout.LayoutControlItem = lc.AddItem("Qualification", txtEqlfn)
        Dim chkNomination As New DevExpress.XtraEditors.CheckEdit
        chkNomination.Name = String.Format("chk{0}", ItemName.Replace(" ", "_"))
        With chkNomination
            .Properties.Caption = "Already made Nomination"
            .Size = New System.Drawing.Size(178, 20)
            ' A null value draws the box greyed rather than unchecked.
            .Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
            .Properties.ContentAlignment = DevExpress.Utils.HorzAlignment.Default
            .Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
            ' Takes its appearance from the form's LayoutControl2, not from the inner layout
            ' control that holds it.
            .StyleController = LayoutControl2
        End With
        Dim lciChkNomination As DevExpress.XtraLayout.LayoutControlItem = lc.AddItem("Already made Nomination", chkNomination)

    End Sub

End Class
