' A user control that fills the choice lists of its lookup editors. Four editors (occupation,
' residential status, nationality, nomination auth mode) load rows from the server when their
' window handle is created. Each asks m_clsRekycdetails for query text by a lookup number, passes
' it to Data.GridSource.getlookupdata, and binds the returned table's DefaultView. The Load
' handler binds fixed in-code dictionaries to five other editors, then calls LD_ReadOnly_ekyc on
' the whole control.
Imports DevExpress.XtraEditors.Controls

Public Class usrEkycbasickyc
    ''' <summary>
    ''' One instance serves all four HandleCreated handlers, which differ only in the number they
    ''' pass to getlookupvalues (3, 4, 5 and 13).
    ''' </summary>
    Public m_clsRekycdetails As New TORVEDOR.clsRekycdetails
    Private Sub leOccupation_HandleCreated(sender As Object, e As EventArgs) Handles leOccupation.HandleCreated
        Dim sqls, vr1 As String
        Try
            sqls = ""
            vr1 = ""
            ' HandleCreated can fire again if the handle is recreated. This guard keeps the rows
            ' and columns from being loaded twice, since Columns.Add appends. If getlookupdata
            ' throws, DataSource stays Nothing, so the next handle creation tries again.
            If leOccupation.Properties.DataSource Is Nothing Then
                sqls = sqls + m_clsRekycdetails.getlookupvalues(3, ConnType)
                With leOccupation
                    .Properties.DataSource = Data.GridSource.getlookupdata(sqls, pbu001_usrname, sUsername, ServicesProjectName(0), vr1, ConnType).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup does not open on its own. Space closes it, and with the text box
                    ' hidden the user can only pick an existing row.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Adding columns by hand means the popup shows only these two fields, whatever
                    ' else the query returns.
                    Dim colId As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ldcid", 20, "ID"))
                    Dim colDesc As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_value", 40, "Description"))
                    .Properties.DisplayMember = "lookup_value"
                    ' Unlike the residential status and nationality editors, both members here are
                    ' lookup_value, so EditValue holds the description text itself rather than the
                    ' ldcid.
                    .Properties.ValueMember = "lookup_value"
                    ' ldcid is listed but hidden, so the popup shows only the description.
                    .Properties.Columns("ldcid").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' The exception is logged and swallowed, so the editor just stays empty and the
            ' control keeps loading.
            logErrors(ex, Nothing)
        End Try
    End Sub

    Private Sub leResidentialStatus_HandleCreated(sender As Object, e As EventArgs) Handles leResidentialStatus.HandleCreated
        Dim sqls, vr1 As String
        Try
            sqls = ""
            vr1 = ""
            If leResidentialStatus.Properties.DataSource Is Nothing Then
                sqls = sqls + m_clsRekycdetails.getlookupvalues(4, ConnType)
                With leResidentialStatus
                    .Properties.DataSource = Data.GridSource.getlookupdata(sqls, pbu001_usrname, sUsername, ServicesProjectName(0), vr1, ConnType).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim colId As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ldcid", 20, "ID"))
                    Dim colDesc As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_value", 20, "Description"))
                    .Properties.DisplayMember = "lookup_value"
                    ' EditValue is the hidden ldcid of the chosen row, while the editor shows its
                    ' lookup_value.
                    .Properties.ValueMember = "ldcid"
                    .Properties.Columns("ldcid").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            logErrors(ex, Nothing)
        End Try
    End Sub

    Private Sub usrEkycbasickyc_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A Dictionary binds as a list of KeyValuePair items, so "Key" and "Value" are the
        ' property names the editors map to. For example, picking "Spouse" here sets EditValue to
        ' "02".
        Dim options As New Dictionary(Of String, String)()
        options.Add("01", "Father")
        options.Add("02", "Spouse")
        leFatherSpouseFlag.Properties.DisplayMember = "Value"
        leFatherSpouseFlag.Properties.ValueMember = "Key"
        leFatherSpouseFlag.Properties.DataSource = options

        Dim Gender As New Dictionary(Of String, String)()
        Gender.Add("M", "Male")
        Gender.Add("F", "Female")
        Gender.Add("O", "Other")
        leGender.Properties.DisplayMember = "Value"
        leGender.Properties.ValueMember = "Key"
        leGender.Properties.DataSource = Gender

        Dim kycPrefixOptions As New Dictionary(Of String, String)()
        kycPrefixOptions.Add("Mr", "Mr")
        kycPrefixOptions.Add("Ms", "Ms")
        ' This list shows "Mrs." with a period, while the mother prefix list shows "Mrs". Both
        ' store the key "Mrs".
        kycPrefixOptions.Add("Mrs", "Mrs.")
        kycPrefixOptions.Add("Shri", "Shri")
        kycPrefixOptions.Add("Smt", "Smt")
        lefatherspouseprefix.Properties.DisplayMember = "Value"
        lefatherspouseprefix.Properties.ValueMember = "Key"
        lefatherspouseprefix.Properties.DataSource = kycPrefixOptions

        Dim motherPrefixOptions As New Dictionary(Of String, String)()
        motherPrefixOptions.Add("Mr", "Mr")
        motherPrefixOptions.Add("Ms", "Ms")
        motherPrefixOptions.Add("Mrs", "Mrs")
        motherPrefixOptions.Add("Shri", "Shri")
        motherPrefixOptions.Add("Smt", "Smt")
        leMotherPrefix.Properties.DisplayMember = "Value"
        leMotherPrefix.Properties.ValueMember = "Key"
        leMotherPrefix.Properties.DataSource = motherPrefixOptions


        Dim leMaritalStatusOptions As New Dictionary(Of String, String)()
        leMaritalStatusOptions.Add("01", "Single")
        leMaritalStatusOptions.Add("02", "Married")
        leMaritalStatus.Properties.DisplayMember = "Value"
        ' Here ValueMember is "Value", so choosing Married stores "Married", not the key "02".
        leMaritalStatus.Properties.ValueMember = "Value"
        leMaritalStatus.Properties.DataSource = leMaritalStatusOptions

        ' This runs last, after every fixed list has been bound.
        LD_ReadOnly_ekyc(Me, True)
    End Sub

    Private Sub leNationality_HandleCreated(sender As Object, e As EventArgs) Handles leKycNationality.HandleCreated
        Dim sqls, vr1 As String
        Try
            sqls = ""
            vr1 = ""
            If leKycNationality.Properties.DataSource Is Nothing Then
                sqls = sqls + m_clsRekycdetails.getlookupvalues(5, ConnType)
                With leKycNationality
                    .Properties.DataSource = Data.GridSource.getlookupdata(sqls, pbu001_usrname, sUsername, ServicesProjectName(0), vr1, ConnType).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim colId As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ldcid", 20, "ID"))
                    Dim colDesc As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_value", 20, "Description"))
                    .Properties.DisplayMember = "lookup_value"
                    ' As with residential status, the stored value is the row's ldcid.
                    .Properties.ValueMember = "ldcid"
                    .Properties.Columns("ldcid").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            logErrors(ex, Nothing)
        End Try
    End Sub

    Private Sub lenomauthmode_HandleCreated(sender As Object, e As EventArgs) Handles lenomauthmode.HandleCreated
        Dim sqls, vr1 As String
        Try
            sqls = ""
            vr1 = ""
            If lenomauthmode.Properties.DataSource Is Nothing Then
                ' This lookup keys its rows on lookup_Code, not ldcid, so the column setup below
                ' differs from the other three handlers.
                sqls = sqls + m_clsRekycdetails.getlookupvalues(13, ConnType)
                With lenomauthmode
                    .Properties.DataSource = Data.GridSource.getlookupdata(sqls, pbu001_usrname, sUsername, ServicesProjectName(0), vr1, ConnType).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The index that Columns.Add returns is not kept here. The column is reached
                    ' by name to hide it.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_Code", 20, "ID"))
                    Dim colDesc As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_value", 20, "Description"))
                    .Properties.DisplayMember = "lookup_value"
                    ' EditValue becomes the row's lookup_Code.
                    .Properties.ValueMember = "lookup_Code"
                    .Properties.Columns("lookup_Code").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            logErrors(ex, Nothing)
        End Try
    End Sub

    Private Sub GroupControl1_Paint(sender As Object, e As PaintEventArgs) Handles GroupControl1.Paint

    End Sub
End Class
