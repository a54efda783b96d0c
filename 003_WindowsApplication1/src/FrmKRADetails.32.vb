' Builds at run time a "Static Details" panel of document fields inside a layout control that the
' caller supplies. The single method creates a group box docked to the top and nests a new layout
' control in it. It then builds six editors in turn and adds each one as a captioned layout item.
' The three lookup editors get their rows from oMasterLookup queries, which
' ClsMain.CreateDataSource turns into views using form-level values such as g_CompanyID,
' g_strPurpose and the g_ key fields, so those values must be set before the call.
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR

Partial Public Class FrmKRADetails : Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' strPurpose is used only to suffix editor names; a null strPurpose throws at the first
    ''' Replace call, and an empty one leaves the bare prefixes, so two calls with the same purpose
    ''' give controls with the same names.
    ''' </summary>
    Private Sub LoadMapTypeData(ByVal dtlayoutcontrol As DevExpress.XtraLayout.LayoutControl, ByVal strPurpose As String)

        ' strTable is reused for each lookup's query text, and strOrderBy stays empty for all
        ' three data sources.
        Dim strTable As String = ""
        Dim strOrderBy As String = ""

        Dim g_Controlleft As New DevExpress.XtraEditors.GroupControl
        g_Controlleft.Text = "Static Details"
        ' Docking to the top makes the box span the parent's width at its top edge, so the Width
        ' and Location set here give way to the dock; only the 200 height holds.
        g_Controlleft.Dock = DockStyle.Top
        g_Controlleft.Height = 200
        g_Controlleft.Width = 300
        g_Controlleft.Location = New Point(300 + 1, 0)

        dtlayoutcontrol.Controls.Add(g_Controlleft)
        ' The inner layout control fills the group box, and the AddItem calls below stack the
        ' fields in the order they are made.
        Dim lcStatic As New DevExpress.XtraLayout.LayoutControl With {.Dock = System.Windows.Forms.DockStyle.Fill}
        g_Controlleft.Controls.Add(lcStatic)

        Dim slkpAddressproof As DevExpress.XtraEditors.LookUpEdit
        Dim stxtAddressProoID As DevExpress.XtraEditors.TextEdit
        Dim sdtVerificationDate As DevExpress.XtraEditors.DateEdit
        Dim slkpVerificationStatus As DevExpress.XtraEditors.LookUpEdit
        Dim stxtVerificationBy As DevExpress.XtraEditors.TextEdit
        Dim slkpCountry As DevExpress.XtraEditors.LookUpEdit



        slkpAddressproof = New DevExpress.XtraEditors.LookUpEdit()
        ' Hyphens in the purpose become underscores, so a purpose of "A-B" names this editor
        ' cboSADocumentTypeA_B.
        slkpAddressproof.Name = String.Format("cboSADocumentType{0}", strPurpose.Replace("-", "_"))


        With slkpAddressproof
            .Properties.NullText = ""
            .Location = New System.Drawing.Point(89, 33)
            .Size = New System.Drawing.Size(63, 18)
            .Properties.CharacterCasing = CharacterCasing.Upper
            ' The query text comes from oMasterLookup, and CreateDataSource turns it into a table
            ' whose DefaultView feeds the dropdown.
            strTable = oMasterLookup.getAddressproof(g_CompanyID, 1, "", g_strPurpose)
            .Properties.DataSource =
            ClsMain.CreateDataSource(strTable, g_primarykey, g_imagekey, g_textkey(0), strOrderBy, g_strPurpose).DefaultView
            .Properties.DisplayMember = "NAME"
            .Properties.ValueMember = "LOOKUPID"



            .Properties.DataSource =
            ClsMain.CreateDataSource(strTable, g_primarykey, g_imagekey, g_textkey(0), strOrderBy, g_strPurpose).DefaultView


            .Properties.ShowPopupShadow = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)


            ' The lookup keeps LOOKUPID as its value and shows NAME, so EditValue holds the id
            ' while the user sees the name.
            .Properties.Columns.Add(New LookUpColumnInfo("LOOKUPID", 20, "lookUpid"))
            Dim lookIdDisplayText As Integer = .Properties.Columns.Add(New LookUpColumnInfo("NAME", 20, "Name"))

            .Properties.DisplayMember = "NAME"
            .Properties.ValueMember = "LOOKUPID"

            .Properties.Columns.Item("LOOKUPID").Visible = False
        End With
        ' This runs after the With block and replaces the HideTextEditor style set there, so this
        ' doc type box alone of the lookups accepts typed text.
        slkpAddressproof.Properties.TextEditStyle = TextEditStyles.Standard

        Dim slciAdddocument As DevExpress.XtraLayout.LayoutControlItem = lcStatic.AddItem("Doc Type", slkpAddressproof)


        stxtAddressProoID = New DevExpress.XtraEditors.TextEdit
        stxtAddressProoID.Location = New System.Drawing.Point(144, 0)
        stxtAddressProoID.Size = New System.Drawing.Size(63, 18)
        ' The Doc No field is a plain text box with no mask or data source.
        stxtAddressProoID.Name = String.Format("objSADocID{0}", strPurpose.Replace("-", "_"))
        lcStatic.AddItem("Doc No", stxtAddressProoID)


        sdtVerificationDate = New DevExpress.XtraEditors.DateEdit()
        sdtVerificationDate.Name = String.Format("cto_dtmSADocDate{0}", strPurpose.Replace("-", "_"))


        With sdtVerificationDate
            ' With this mask and UseMaskAsDisplayFormat, the date shows as a two-digit day, then a
            ' two-digit month, then a four-digit year, and the caret moves past each separator as
            ' it is typed.
            .Properties.Mask.EditMask = "dd/MM/yyyy"
            .Properties.Mask.UseMaskAsDisplayFormat = True
            .Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            .Properties.UseMaskAsDisplayFormat = True
            ' Clearing the text makes the date field start empty rather than on a default date.
            .Text = ""

        End With

        lcStatic.AddItem("Submission Date", sdtVerificationDate)

        slkpVerificationStatus = New DevExpress.XtraEditors.LookUpEdit
        slkpVerificationStatus.Name = String.Format("cboSAPoiStatus{0}", strPurpose.Replace("-", "_"))


        With slkpVerificationStatus
            .Properties.NullText = ""
            .Location = New System.Drawing.Point(89, 33)
            .Size = New System.Drawing.Size(63, 18)
            .Properties.CharacterCasing = CharacterCasing.Upper
            ' State rows come from getStateLookup with code 7, in the same query-then-view way as
            ' the doc type list.
            strTable = oMasterLookup.getStateLookup(g_CompanyID, 7, "", g_strPurpose)
            .Properties.DataSource =
            ClsMain.CreateDataSource(strTable, g_primarykey, g_imagekey, g_textkey(0), strOrderBy, g_strPurpose).DefaultView
            .Properties.DisplayMember = "Name"
            .Properties.ValueMember = "LOOKUPID"


            ' The id column is added first with an empty caption and then hidden, so the popup
            ' shows only the state name.
            Dim lookIdDisplayText As Integer = .Properties.Columns.Add(New LookUpColumnInfo("LOOKUPID", 20, ""))
            .Properties.Columns.Add(New LookUpColumnInfo("Name", 20, "State"))

            .Properties.Columns.Item("LOOKUPID").Visible = False

            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)


        End With
        Dim slciState As DevExpress.XtraLayout.LayoutControlItem = lcStatic.AddItem("State", slkpVerificationStatus)

        ' Despite its variable name, this text box is captioned "Member Id" on the form.
        stxtVerificationBy = New DevExpress.XtraEditors.TextEdit
        stxtVerificationBy.Name = String.Format("cto_txtsadocno{0}", strPurpose.Replace("-", "_"))

        Dim slciMemberId As DevExpress.XtraLayout.LayoutControlItem = lcStatic.AddItem("Member Id", stxtVerificationBy)

        slkpCountry = New DevExpress.XtraEditors.LookUpEdit
        slkpCountry.Name = String.Format("cboSACountry{0}", strPurpose.Replace("-", "_"))

        With slkpCountry
            .Properties.NullText = ""
            .Location = New System.Drawing.Point(89, 33)
            .Size = New System.Drawing.Size(63, 18)
            .Properties.CharacterCasing = CharacterCasing.Upper
            ' Country rows come from getCountryLookup with code 8, which takes no filter string,
            ' unlike the two lookups above.
            strTable = oMasterLookup.getCountryLookup(g_CompanyID, 8, g_strPurpose)
            .Properties.DataSource =
            ClsMain.CreateDataSource(strTable, g_primarykey, g_imagekey, g_textkey(0), strOrderBy, g_strPurpose).DefaultView


            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete

            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)


            .Properties.Columns.Add(New LookUpColumnInfo("LOOKUPID", 20, "lookUpid"))
            .Properties.Columns.Add(New LookUpColumnInfo("NAME", 20, "Country"))

            .Properties.DisplayMember = "NAME"
            .Properties.ValueMember = "LOOKUPID"

            .Properties.Columns.Item("LOOKUPID").Visible = False
            ' With the text editor hidden, the country can only be picked from the list, which
            ' opens on a single click and closes when Space is pressed.
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With

        ' Country is added last, so it sits at the bottom of the Static Details panel.
        Dim slciCountry As DevExpress.XtraLayout.LayoutControlItem = lcStatic.AddItem("Country", slkpCountry)

    End Sub
End Class
