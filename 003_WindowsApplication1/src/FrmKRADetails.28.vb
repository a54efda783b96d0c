' Builds two groups of editors at run time inside a LayoutControl that the caller passes in. One
' is an Insurer panel of six text fields and the other is a Report Data panel with a lookup filled
' from the database. Both methods name their controls from colname with every "lk" removed, so the
' editors they create can be found by name later. Each panel is a GroupControl docked at the top
' of repo and holds its own fill-docked LayoutControl, and the editors take their style from
' LayoutControl3. kraReport needs clsC and the global connection settings to be ready before it
' runs.
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports CCMService.Common

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Lookup helper that supplies the SQL text for kraReport. It is declared without New, so it
    ''' must be assigned before kraReport runs or the getOccupation call fails with a null
    ''' reference.
    ''' </summary>
    Dim clsC As clsMasterLookup
    ''' <summary>
    ''' Adds the Insurer panel to repo with six text edits named te, then colname without "lk", then
    ''' 1 to 6. For colname "lkInsurer" they become teInsurer1 through teInsurer6.
    ''' </summary>
    Private Sub ijinstallersqf(repo As LayoutControl, colname As String)
        Try
            Dim gcL As New GroupControl With {.Text = "Insurer",
                                              .Dock = DockStyle.Top,
                                              .Height = 200,
                                              .Width = 300,
                                              .Location = New Point(602, 0)
                                              }
            ' Dock Top makes repo place the panel at its top edge and stretch it to full width, so
            ' the Location and Width given here give way to docking while the Height of 200 is
            ' kept.
            repo.Controls.Add(gcL)

            Dim loL As New LayoutControl With {.Dock = DockStyle.Fill}
            ' The inner layout control fills the group box and arranges the editors in the order
            ' AddItem is called.
            gcL.Controls.Add(loL)

            Dim teCompany As New TextEdit With {
                       .Name = String.Format("te{0}1", colname.Replace("lk", ""))
                        }
            teCompany.Properties.Tag = ""
            teCompany.Properties.CharacterCasing = CharacterCasing.Upper
            ' The first four fields are forced to upper case and capped at 12 characters.
            teCompany.Properties.MaxLength = 12
            teCompany.StyleController = LayoutControl3
            loL.AddItem("Edit", teCompany)

            Dim teCompany1 As New TextEdit With {
                              .Name = String.Format("te{0}2", colname.Replace("lk", ""))
                               }
            teCompany1.Properties.Tag = ""
            teCompany1.Properties.CharacterCasing = CharacterCasing.Upper
            teCompany1.Properties.MaxLength = 12
            teCompany1.StyleController = LayoutControl3
            Dim loli As LayoutControlItem = loL.AddItem("Edit Two", teCompany1)

            Dim teCompany2 As New TextEdit With {
                             .Name = String.Format("te{0}3", colname.Replace("lk", ""))
                               }
            teCompany2.Properties.Tag = ""
            teCompany2.Properties.CharacterCasing = CharacterCasing.Upper
            teCompany2.Properties.MaxLength = 12
            teCompany2.StyleController = LayoutControl3
            Dim loli1 As LayoutControlItem = loL.AddItem("Edit Three", teCompany2)

            Dim teCompany3 As New TextEdit With {
                             .Name = String.Format("te{0}4", colname.Replace("lk", ""))
                               }
            teCompany3.Properties.Tag = ""
            teCompany3.Properties.CharacterCasing = CharacterCasing.Upper
            teCompany3.Properties.MaxLength = 12
            teCompany3.StyleController = LayoutControl3
            Dim loli2 As LayoutControlItem = loL.AddItem("Edit Four", teCompany3)

            Dim teCompany4 As New TextEdit With {
                             .Name = String.Format("te{0}5", colname.Replace("lk", ""))
                               }
            teCompany4.Properties.Tag = ""
            teCompany4.Properties.CharacterCasing = CharacterCasing.Upper
            ' The fifth field keeps upper casing but has no length cap, and the sixth field below
            ' sets neither.
            teCompany4.StyleController = LayoutControl3
            Dim loli3 As LayoutControlItem = loL.AddItem("Edit Five", teCompany4)


            Dim teCompany5 As New TextEdit With {
                             .Name = String.Format("te{0}6", colname.Replace("lk", ""))
                               }
            teCompany5.Properties.Tag = ""
            teCompany5.StyleController = LayoutControl3
            Dim loli4 As LayoutControlItem = loL.AddItem("Edit six", teCompany5)


            ' Each field gets its own KeyPress handler, so the keystroke rules can differ from
            ' field to field.
            AddHandler teCompany.KeyPress, AddressOf settxt
            AddHandler teCompany1.KeyPress, AddressOf settxt1
            AddHandler teCompany2.KeyPress, AddressOf settxt2
            AddHandler teCompany3.KeyPress, AddressOf settxt3
            AddHandler teCompany4.KeyPress, AddressOf settxt4
            AddHandler teCompany5.KeyPress, AddressOf settxt5

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its stack trace, so failures reach the
            ' caller unchanged.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Adds the Report Data panel with a lookup named lk plus colname without "lk", so both
    ''' "Insurer" and "lkInsurer" give "lkInsurer". A Derived Report text edit named te plus the
    ''' same stem plus 1 goes below it.
    ''' </summary>
    Private Sub kraReport(repo As LayoutControl, colname As String)
        Dim getSql As String = ""
        Dim condition As String = "lk"
        Dim gc As New GroupControl With {.Text = "Report Data",
                                         .Dock = DockStyle.Top,
                                              .Height = 100,
                                              .Width = 300,
                                              .Location = New Point(300, 200)
                                              }
        repo.Controls.Add(gc)

        Dim lo As New LayoutControl With {.Dock = DockStyle.Fill}
        gc.Controls.Add(lo)
        Dim lk As New LookUpEdit With {.Name = String.Format("lk{0}", colname.Replace("lk", ""))}
        With lk.Properties
            .NullText = ""
            getSql = clsC.getOccupation(gCompanyCode, 1, "", gSchemaName)
            ' Rows come from the SQL that getOccupation builds, run on the first server in
            ' gDbServers with condition "lk", and the lookup binds to the table's default view.
            .DataSource = GetDataTable(getSql, gDbUser, gDbPassword, gDbServers(0), condition, gSchemaName).DefaultView
            .ShowPopupShadow = False
            .SearchMode = SearchMode.AutoComplete
            ' The popup never opens on its own, and the Space key closes it.
            .ShowDropDown = ShowDropDown.Never
            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            Dim oce As Integer
            oce = .Columns.Add(New LookUpColumnInfo("OGL_INSR_SI_CODE", 20, "SI Code"))
            oce = .Columns.Add(New LookUpColumnInfo("OGL_INSR_CODE", 20, "Insurer Code"))
            ' The user sees the insurer code while EditValue holds the matching SI code, whose
            ' column is hidden from the list.
            .DisplayMember = "OGL_INSR_CODE"
            .ValueMember = "OGL_INSR_SI_CODE"
            .Columns("OGL_INSR_SI_CODE").Visible = False
            .TextEditStyle = TextEditStyles.HideTextEditor
        End With

        Dim licomp As LayoutControlItem = lo.AddItem("Report Data", lk)
        Dim teCompanyL As New TextEdit With {
                       .Name = String.Format("te{0}1", colname.Replace("lk", ""))}
        Dim licompL As LayoutControlItem = lo.AddItem("Derived Report", teCompanyL)

    End Sub
End Class
