' Builds three groups of editors at run time and adds each group, as a GroupControl holding its
' own LayoutControl, to a caller-supplied layout control: a notification contact block, a date
' block and a pair of residential lookups. Every creation method takes a group name and folds it
' into the control names, so the same block can be built more than once on one form. In the
' contact block, edits to name, phone or mail are joined into the designation box through
' SetDeligatedPerson. The lookup block reads its lists through m_clsMst, so that field must be set
' before createTextBoxControlACNO runs.
Imports CCMService.Authentication
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Mask

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Gives createTextBoxControlACNO the list sources for both lookups; it is read there without a
    ''' null check, so it must be assigned first.
    ''' </summary>
    Private m_clsMst As clsMasterLookup
    ''' <summary>
    ''' Set from the name editor right after it is created, so it holds that editor's starting text
    ''' and is not updated by later typing.
    ''' </summary>
    Private hName As String

    ''' <summary>
    ''' Builds the notification contact block: name, phone and mail editors (50 characters each) and
    ''' a designation editor (150 characters), all upper-casing typed input and styled from
    ''' LayoutControl3.
    ''' </summary>
    Private Sub createTextBoxControlPnlReq(ByVal groupPanel As DevExpress.XtraLayout.LayoutControl, ByVal groupName As String)

        Dim groupControl As New GroupControl With {
            .Text = "Requirement for Notification",
            .Dock = DockStyle.Top,
            .Height = 150,
            .Width = 400,
            .Location = New Point(401, 297)
        }
        ' The group is attached before its inner layout control is filled, so every editor added
        ' below appears inside the group.
        groupPanel.Controls.Add(groupControl)

        Dim lcLeft1 As New LayoutControl With {
            .Dock = DockStyle.Fill
        }
        groupControl.Controls.Add(lcLeft1)

        ' txtHName TextEdit
        Dim txtHName As TextEdit = New TextEdit With {
            .Name = String.Format("txtHName{0}", groupName.Replace(" ", "_"))
        }

        txtHName.Properties.CharacterCasing = CharacterCasing.Upper
        txtHName.Properties.MaxLength = 50

        txtHName.StyleController = Me.LayoutControl3

        Dim simpleItem1 As DevExpress.XtraLayout.LayoutControlItem = lcLeft1.AddItem("Title", txtHName)

        hName = txtHName.Text

        ' txtHPhone TextEdit
        Dim txtHPhone As TextEdit = New TextEdit With {
            .Name = String.Format("txtHPhone{0}", groupName.Replace(" ", "_"))
        }

        txtHPhone.Properties.CharacterCasing = CharacterCasing.Upper
        txtHPhone.Properties.MaxLength = 50

        txtHPhone.StyleController = Me.LayoutControl3

        lcLeft1.AddItem("Number", txtHPhone)

        ' txtHMail TextEdit
        Dim txtHMail As TextEdit = New TextEdit With {
            .Name = String.Format("txtHMail{0}", groupName.Replace(" ", "_"))
        }

        txtHMail.Properties.CharacterCasing = CharacterCasing.Upper
        txtHMail.Properties.MaxLength = 50

        txtHMail.StyleController = Me.LayoutControl3

        Dim simpleItem3 As DevExpress.XtraLayout.LayoutControlItem = lcLeft1.AddItem("Mail", txtHMail)

        'txtHDesignation TextEdit
        Dim txtHDesignation As TextEdit = New TextEdit With {
            .Name = String.Format("TxtHDesignation{0}", groupName.Replace(" ", "_"))
        }

        txtHDesignation.Properties.CharacterCasing = CharacterCasing.Upper
        txtHDesignation.Properties.MaxLength = 150

        txtHDesignation.StyleController = Me.LayoutControl3

        Dim simpleItem4 As DevExpress.XtraLayout.LayoutControlItem = lcLeft1.AddItem("Requirement for Notification", txtHDesignation)

        ' The three handlers share one lambda, and each captures the four editors of this group,
        ' so a change in one group rewrites only that group's designation.
        AddHandler txtHName.EditValueChanged, Sub(sender As Object, e As EventArgs) SetDeligatedPerson(txtHName, txtHPhone, txtHMail, txtHDesignation)
        AddHandler txtHPhone.EditValueChanged, Sub(sender As Object, e As EventArgs) SetDeligatedPerson(txtHName, txtHPhone, txtHMail, txtHDesignation)
        AddHandler txtHMail.EditValueChanged, Sub(sender As Object, e As EventArgs) SetDeligatedPerson(txtHName, txtHPhone, txtHMail, txtHDesignation)

        AddHandler txtHPhone.KeyPress, AddressOf OnPhoneEditKeypress
        AddHandler txtHMail.KeyPress, AddressOf OnMailEditKeypress
        AddHandler txtHName.KeyPress, AddressOf OnNameEditKeypress
        ' Designation has a key handler but no change handler, so typing in it does not trigger
        ' the join; the next change to name, phone or mail overwrites what was typed.
        AddHandler txtHDesignation.KeyPress, AddressOf OnDesignationEditKeypress

    End Sub

    ''' <summary>
    ''' Backspace always passes, so the user can still delete. Any other key is checked against the
    ''' sender's edit mask, read through late binding on sender.Properties. A rejected key becomes
    ''' NullChar and is dropped. If the check throws, the error is logged and the key goes through
    ''' unchanged.
    ''' </summary>
    Private Sub OnMaskedEditKeypress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar <> ControlChars.Back Then

            Try
                Dim validate As TORVEDOR.clsValidate.CustomValidationRule
                validate = New TORVEDOR.clsValidate.CustomValidationRule

                Dim isValid As Boolean

                isValid = validate.Validate(Me, e.KeyChar, CStr(sender.Properties.Mask), "EditMask", False)

                If isValid = False Then
                    e.KeyChar = ControlChars.NullChar
                End If
            Catch ex As Exception
                Call EventLogWrite(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the designation text from whichever of name, phone and mail are non-blank after
    ''' trimming, so no extra spaces are added for empty fields. With name "ABC", phone blank and
    ''' mail "X@Y", the result is "ABC X@Y"; with all three blank it is an empty string.
    ''' </summary>
    Private Sub SetDeligatedPerson(txtHName As TextEdit, txtHPhone As TextEdit, txtHMail As TextEdit, txtHDesignation As TextEdit)

        Dim name As String = txtHName.Text.Trim()
        Dim phone As String = txtHPhone.Text.Trim()
        Dim mail As String = txtHMail.Text.Trim()

        Dim nonEmptyValues As New List(Of String)()

        If Not String.IsNullOrEmpty(name) Then nonEmptyValues.Add(name)
        If Not String.IsNullOrEmpty(phone) Then nonEmptyValues.Add(phone)
        If Not String.IsNullOrEmpty(mail) Then nonEmptyValues.Add(mail)

        ' ข้อมูลทั้งหมดที่ไม่ว่าง จะถูกเพ่ิมใน Designation
        ' Join ด้วย " " และใส่ในช่อง Designation
        txtHDesignation.Text = String.Join(" ", nonEmptyValues)

    End Sub

    ''' <summary>
    ''' Builds the date block: a masked text editor for date of birth and a DateEdit for a second
    ''' date, both named with the group suffix and styled from LayoutControl3.
    ''' </summary>
    Private Sub createDateControlPnlReq(ByVal groupPanel As DevExpress.XtraLayout.LayoutControl, ByVal groupName As String)

        Try

            Dim duedate1splstr As String = ""
            Dim duedate1inputtypestr As String = ""

            Dim groupControl As New GroupControl With {
                .Text = "Date Of Birth",
                .Dock = DockStyle.Top,
                .Height = 100,
                .Width = 300,
                .Location = New Point(601, 200)
            }
            groupPanel.Controls.Add(groupControl)

            Dim lcLeft1 As New LayoutControl With {
                .Dock = DockStyle.Fill
            }
            groupControl.Controls.Add(lcLeft1)

            Dim txtHDob1 As DevExpress.XtraEditors.TextEdit
            Dim txtHDueDate1PUB As DevExpress.XtraEditors.DateEdit

            ' txtHDob1 TextEdit
            txtHDob1 = New TextEdit With {
                .Name = String.Format("txtHDob1{0}", groupName.Replace(" ", "_")),
                .Text = ""
            }

            ' The mask is paired with UseMaskAsDisplayFormat, so the text shows in the mask's
            ' layout when the editor is not focused as well as while typing.
            txtHDob1.Properties.Mask.EditMask = "00 ชื่อเดือน พ.ศ.0000"
            txtHDob1.Properties.Tag = "ThaMonMsk"
            txtHDob1.Properties.Mask.UseMaskAsDisplayFormat = True

            txtHDob1.StyleController = Me.LayoutControl3

            Dim SimpleItem1 As DevExpress.XtraLayout.LayoutControlItem = lcLeft1.AddItem("Dob", txtHDob1)

            txtHDueDate1PUB = New DevExpress.XtraEditors.DateEdit With {
                .Name = String.Format("txtHDueDate1PUB{0}", groupName.Replace(" ", "_")),
                .Text = ""
            }

            ' With DateTimeAdvancingCaret, the caret moves to the next part of dd/MM/yyyy once a
            ' part is complete. Typing "05" in the day part, for example, moves the caret to the
            ' month.
            txtHDueDate1PUB.Properties.Mask.EditMask = "dd/MM/yyyy"
            txtHDueDate1PUB.Properties.Mask.UseMaskAsDisplayFormat = True
            txtHDueDate1PUB.Properties.Mask.MaskType = MaskType.DateTimeAdvancingCaret
            txtHDueDate1PUB.Properties.UseMaskAsDisplayFormat = True
            txtHDueDate1PUB.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
            txtHDueDate1PUB.StyleController = Me.LayoutControl3

            Dim lciDueDate1PUB As DevExpress.XtraLayout.LayoutControlItem = lcLeft1.AddItem("Meeting_Date", txtHDueDate1PUB)

            ' Only the birth date editor gets a key handler; the DateEdit relies on its mask
            ' alone.
            AddHandler txtHDob1.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf OnNotEmptyKeyPress)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds two lookups for residential status and type of residential proof. Each lookup stores
    ''' the hidden CODE column as its value and shows the DESC column as its text.
    ''' </summary>
    Private Sub createTextBoxControlACNO(ByVal groupPanel As DevExpress.XtraLayout.LayoutControl, ByVal groupName As String)

        Dim groupControl As New GroupControl With {
            .Text = "Resident Status",
            .Dock = DockStyle.Top,
            .Height = 100,
            .Width = 300,
            .Location = New Point(901, 200)
        }
        groupPanel.Controls.Add(groupControl)

        Dim lcRight1 As New LayoutControl With {
            .Dock = DockStyle.Fill
        }
        groupControl.Controls.Add(lcRight1)

        Dim txtResidentialstatus As LookUpEdit = New LookUpEdit() With {
            .Name = String.Format("txtResidentialstatus{0}", groupName.Replace(" ", "_"))
        }

        txtResidentialstatus.Properties.NullText = ""
        Dim SupnfoData As String
        Dim Wh As String = ""
        ' The string returned here is passed straight to GP.FindBindData, and that call's result
        ' is bound through DefaultView.
        SupnfoData = m_clsMst.getResidentialstatus(DB, 2, constr)

        With txtResidentialstatus
            .Properties.DataSource = GP.FindBindData(SupnfoData, FIELDSKEY, FIELDSKEY_NAME, DEFFIELDKEY(0), Wh, constr).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            ' The popup never opens by itself while the user interacts with the editor; Space is
            ' set as the close-up key.
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

            .Properties.Columns.Add(New LookUpColumnInfo("RESIDENTIALSTATUS_CODE", 20, "Code"))
            Dim litCodeCol As Integer = .Properties.Columns.Add(New LookUpColumnInfo("RESIDENTIALSTATUS_DESC", 20, "Description"))
            .Properties.DisplayMember = "RESIDENTIALSTATUS_DESC"
            .Properties.ValueMember = "RESIDENTIALSTATUS_CODE"
            ' The code column is kept in the column list so ValueMember can refer to it, but is
            ' hidden, so the popup shows only descriptions.
            .Properties.Columns("RESIDENTIALSTATUS_CODE").Visible = False
            ' With the text editor disabled, the box cannot take free text, so the value can only
            ' come from the bound list.
            .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
        End With

        lcRight1.AddItem("search_residentialstatus", txtResidentialstatus)

        'Type of Residential Proof
        Dim txtresproof As LookUpEdit = New LookUpEdit() With {
             .Name = String.Format("txtresproof{0}", groupName.Replace(" ", "_"))
         }

        Dim resproofData As String

        ' Unlike the status lookup, NullText is set after the data is fetched. Either way, an
        ' empty value shows a blank box.
        resproofData = m_clsMst.getresproof(DB, 1, constr)
        txtresproof.Properties.NullText = ""

        With txtresproof
            .Properties.DataSource = GP.FindBindData(resproofData, FIELDSKEY, FIELDSKEY_NAME, DEFFIELDKEY(0), Wh, constr).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

            Dim litKeyCol As Integer = .Properties.Columns.Add(New LookUpColumnInfo("RESPROOF_CODE", 20, "Code"))
            Dim litCodeCol As Integer = .Properties.Columns.Add(New LookUpColumnInfo("RESPROOF_DESC", 20, "Description"))
            .Properties.DisplayMember = "RESPROOF_DESC"
            .Properties.ValueMember = "RESPROOF_CODE"
            .Properties.Columns("RESPROOF_CODE").Visible = False
            .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
        End With

        lcRight1.AddItem("search_resproof", txtresproof)
    End Sub

End Class
