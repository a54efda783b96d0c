' Builds an "Address" group at runtime and docks it at the top of the given layout control. Inside
' the group, a nested layout control holds address inputs: four lookup drop-downs (address proof,
' state, country, add type), two text boxes, a date box and two check boxes. Each lookup takes a
' string from a cls method and passes it to GetDataView together with the form's data-source
' fields. It then binds the result's DefaultView, hides the ID column and shows the description
' column. The cls field must be assigned before AddressProofCombo runs.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports System.Data.SqlClient
Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Never assigned in this file; if it is still Nothing when AddressProofCombo runs, the first
    ''' cls call throws a NullReferenceException.
    ''' </summary>
    Dim cls As TORVEDOR.clsMasterLookup
    ''' <summary>
    ''' The group goes into the LayoutControl2 parameter, but the check boxes further down take
    ''' their StyleController from the form's own Me.LayoutControl2 member.
    ''' </summary>
    Private Sub AddressProofCombo(ByVal LayoutControl2 As LayoutControl, ByVal LookupName As String)
        ' op is reused for all four lookups. selectedValue stays empty and is passed to every
        ' GetDataView call.
        Dim op As String = ""
        Dim selectedValue As String = ""
        Dim addlgrp1 As New GroupControl
        addlgrp1.Text = "Address "
        addlgrp1.Dock = DockStyle.Top
        ' String.Concat over a one-element array just yields "Tahoma", so the caption font is
        ' Tahoma 7.8 pt bold.
        addlgrp1.Font = New System.Drawing.Font(String.Concat(New String() {"Tahoma"}), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        addlgrp1.Location = New System.Drawing.Point(0, 0)
        addlgrp1.Height = 300
        addlgrp1.Width = 300
        ' Added straight to Controls rather than as a layout item, so Dock Top decides its
        ' placement, not the layout.
        LayoutControl2.Controls.Add(addlgrp1)
        ' Items added to this inner layout appear in call order: Address Proof, Address1, Date,
        ' State, Address2, Country, Add Type, Indicator, Y/N.
        Dim lccAddress As New LayoutControl
        lccAddress.Dock = DockStyle.Fill
        addlgrp1.Controls.Add(lccAddress)


        ' Every editor in this method gets this same name. For example, LookupName "lkpAddress"
        ' gives "edtAddress" for all nine controls, so a search by name will find several matches.
        ' Replace removes every case-sensitive "lkp".
        Dim edtAddressProof As New LookUpEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        With edtAddressProof
            .Properties.NullText = ""
            .Location = New System.Drawing.Point(89, 33)
            .Size = New System.Drawing.Size(63, 18)
            .Properties.CharacterCasing = CharacterCasing.Upper
        End With
        op = cls.getAddressproof(SqlConnection1, 1, "", ValStr)
        With edtAddressProof.Properties
            ' Always uses the first entry of DataSourceIds, so that array must not be empty.
            .DataSource = GetDataView(op, DataConnection, DataSourceName, DataSourceIds(0), selectedValue, ValStr).DefaultView
            .ShowPopupShadow = False
            ' Overridden later in this method by the Standard style, which is the one that stays
            ' in effect.
            edtAddressProof.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            edtAddressProof.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
            ' Pressing Space closes the open drop-down.
            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

            ' The field names LkCode and Lkdesc must exist in the bound view. The
            ' Columns("LkCode") lookup below depends on this column having been added here.
            Dim indexcolum As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LkCode", 20, "AddressCode"))

            Dim indexdesc As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Lkdesc", 20, "Address"))
            .DisplayMember = "Lkdesc"
            .ValueMember = "LkCode"
            edtAddressProof.Properties.Columns("LkCode").Visible = False
        End With
        ' Set after the With block, so it replaces the DisableTextEditor set earlier and leaves
        ' the text box editable.
        edtAddressProof.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard

        Dim lciAddressProof As LayoutControlItem = lccAddress.AddItem("Address Proof ", edtAddressProof)

        Dim edtAddress1 As New TextEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        Dim lciAddress1 As LayoutControlItem = lccAddress.AddItem("Address1", edtAddress1)
        With edtAddress1
            .Location = New System.Drawing.Point(144, 0)
            .Size = New System.Drawing.Size(63, 18)
        End With


        ' With DateTimeAdvancingCaret, the caret moves to the next day, month or year part once
        ' the current part is filled in.
        Dim edtDateProof As New DateEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        With edtDateProof.Properties
            .Mask.EditMask = "dd/MM/yyyy"
            .Mask.UseMaskAsDisplayFormat = True
            .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            .UseMaskAsDisplayFormat = True
        End With
        ' Starts the date box blank.
        edtDateProof.Text = ""
        Dim lciDateProof As LayoutControlItem = lccAddress.AddItem("Date", edtDateProof)


        Dim edtAddressState As New LookUpEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        With edtAddressState
            .Properties.NullText = ""
            .Location = New System.Drawing.Point(89, 33)
            .Size = New System.Drawing.Size(63, 18)
            .Properties.CharacterCasing = CharacterCasing.Upper
        End With

        ' Displays StateCode and stores stateID as the value. Both field names must match the
        ' bound view exactly as written.
        op = cls.getStateLookup(SqlConnection1, 7, "", ValStr)
        With edtAddressState.Properties
            .DataSource = GetDataView(op, DataConnection, DataSourceName, DataSourceIds(0), selectedValue, ValStr).DefaultView
            .DisplayMember = "StateCode"
            .ValueMember = "stateID"
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("stateID", 20, "StateID"))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateCode", 20, "StateCode"))

            ' Hides the ID column, so the drop-down shows only the state code.
            edtAddressState.Properties.Columns("stateID").Visible = False

            edtAddressState.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            edtAddressState.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        End With


        Dim lciAddressState As LayoutControlItem = lccAddress.AddItem("State", edtAddressState)

        Dim edtAddress2 As New TextEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        Dim lciAddress2 As LayoutControlItem = lccAddress.AddItem("Address2", edtAddress2)

        Dim edtAddressCountry As New LookUpEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        With edtAddressCountry
            .Properties.NullText = ""
            .Location = New System.Drawing.Point(89, 33)
            .Size = New System.Drawing.Size(63, 18)
            .Properties.CharacterCasing = CharacterCasing.Upper
        End With


        ' Unlike the other lookups, the text editor is disabled here, and no later line re-enables
        ' it.
        op = cls.getCountryLookup(SqlConnection1, 8, ValStr)
        With edtAddressCountry.Properties
            .DataSource = GetDataView(op, DataConnection, DataSourceName, DataSourceIds(0), selectedValue, ValStr).DefaultView
            .ShowPopupShadow = False
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            Dim indexcolum As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CountryID", 20, "CountryID"))

            Dim indexdesc As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Country", 20, "Country"))

            .DisplayMember = "Country"
            .ValueMember = "CountryID"
            ' Shows only the country name in the popup while CountryID is kept as the value.
            edtAddressCountry.Properties.Columns("CountryID").Visible = False
            edtAddressCountry.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        End With

        lccAddress.AddItem("Country", edtAddressCountry)

        Dim edtAddressType As New LookUpEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        With edtAddressType
            .Properties.NullText = ""
            .Location = New System.Drawing.Point(89, 33)
            .Size = New System.Drawing.Size(63, 18)
            .Properties.CharacterCasing = CharacterCasing.Upper
        End With


        ' This lookup is bound to the BankID and BankName fields, so the view returned for it must
        ' carry those names.
        op = cls.getAddnlUpdateType(SqlConnection1, 1, ValStr)
        With edtAddressType.Properties
            .DataSource = GetDataView(op, DataConnection, DataSourceName, DataSourceIds(0), selectedValue, ValStr).DefaultView
            ' A newly created LookUpEdit starts with no columns, so both columns are added here.
            ' The Columns("BankID") lookup below needs that column to exist.
            If .Columns.Count = 0 Then
                Dim indexcolum As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BankID", 20, "BankID"))

                Dim indexdesc As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BankName", 20, "BankName"))

            End If

            .DisplayMember = "BankName"
            .ValueMember = "BankID"
            edtAddressType.Properties.Columns("BankID").Visible = False
            .ShowPopupShadow = False
            edtAddressType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            edtAddressType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        End With

        Dim lciAddressType As LayoutControlItem = lccAddress.AddItem("Add Type", edtAddressType)
        Dim edtindicator As New CheckEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        With edtindicator
            .Properties.Caption = "Indicator"
            ' False converts to zero, which is CheckState.Unchecked.
            .CheckState = False
            .Properties.GlyphAlignment = HorzAlignment.Far
            .StyleController = Me.LayoutControl2
            ' Called inside the With block, so the check box is styled and captioned before it is
            ' placed in the inner layout.
            lccAddress.AddItem("Indicator", edtindicator)
        End With

        ' Its CheckState is never set, so it keeps the control's default unchecked state.
        Dim edtHODYN As New CheckEdit With {.Name = String.Format("edt{0}", LookupName.Replace("lkp", ""))}
        With edtHODYN
            .Properties.Caption = "Y/N"
            .StyleController = Me.LayoutControl2
            .Properties.GlyphAlignment = HorzAlignment.Far
        End With
        Dim lciHODYN As LayoutControlItem = lccAddress.AddItem("Y/N", edtHODYN)

    End Sub
End Class
