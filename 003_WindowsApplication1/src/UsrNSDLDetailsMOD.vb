' Loads and checks two lookup editors on this user control: a client category list and a bank
' account type list. Each list is filled from an active-rows query when its control handle is
' created, and the query is encrypted first when the connection mode is WEB. Category edits are
' passed on to displayclientcatagorychange. On validation, the chosen category is checked against
' one character held on the general-info control's ctxtGenpan, and a mismatch clears fields there.
' With Option Compare Text, every string comparison here, such as "WEB" or the category texts,
' ignores case.
Option Compare Text
Imports CCMService.Common

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Passes the sender control here, whereas the Validated handler passes the editor's EditValue
    ''' as the first argument to the same routine.
    ''' </summary>
    Private Sub lensdlcategorytype_EditValueChanged(sender As Object, e As EventArgs) Handles lensdlcategorytype.EditValueChanged
        Try
            Call displayclientcatagorychange(sender, e)
        Catch ex As Exception
            Call ClsMain.temploaderror(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlcategorytype_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcategorytype.HandleCreated
        Dim strsql As String = ""
        Dim strerrormsg As String = ""
        Try
            With Me.lensdlcategorytype
                ' The query runs only while no data source is set, so a later handle re-creation
                ' keeps the loaded list and does not add the columns a second time.
                If .Properties.DataSource Is Nothing Then
                    strsql = "Select clildesc ""User Defined Data 5"", clilcode ""List_value"""
                    ' SQL Substr is 1-based, so this takes the fourth character of
                    ' clil_useralpha_clil_2. The column is fetched but not shown as a lookup
                    ' column.
                    strsql = strsql & vbCrLf & ",Substr(clil_useralpha_clil_2, 4, 1) ""ClientCategory"""
                    strsql = strsql & vbCrLf & "From clientlevel_inputlevel2 Where isactive = 1 Order By clil_useralpha_clil_2, clildesc"
                    ' In WEB mode a random number is appended after a tab, and the plain query is
                    ' logged before EncryptSql replaces it with the encrypted text.
                    If ClsMain.strDbMode = "WEB" Then
                        ClsMain.cryptKey = Rnd()
                        strsql = strsql & vbTab & ClsMain.cryptKey
                        Logger.WriteLog(LogCategory.SQL, "Query : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "SqlQuery")
                        Logger.WriteLog(LogCategory.SQL, "Encrypted Query : " & strsql)
                    End If
                    .Properties.DataSource = DBConnect(strsql, ClsMain.ConType, ClsMain.strConString, ClsMain.strDataSource(0), strerrormsg, ClsMain.strDbMode).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("User Defined Data 5", 20, "Client Category"))
                    Dim i As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("List_value", 20, "Level Code 2"))
                    ' The editor displays the description, while EditValue holds the List_value
                    ' code of the selected row.
                    .Properties.DisplayMember = "User Defined Data 5"
                    .Properties.ValueMember = "List_value"
                    .Properties.Columns("List_value").Visible = False
                End If
            End With
        Catch ex As Exception
            Call ClsMain.temploaderror(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlcategorytype_Validated(sender As Object, e As EventArgs) Handles lensdlcategorytype.Validated
        Dim strsql As String = ""
        Dim clientcategory As String = ""
        Try
            ' When strGenpan is empty, validation stops before the category-change call and every
            ' check below.
            If ClsMain.glbobjUserGroup.strGenpan = "" Then Exit Sub
            Call displayclientcatagorychange(Me.lensdlcategorytype.EditValue, e)
            ' Reads the fourth character (zero-based index 3) only when the trimmed
            ' AccessibleDescription is exactly 10 characters long; any other length leaves
            ' clientcategory empty, which fails both category checks below.
            If ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim.Length = 10 Then
                clientcategory = ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
            Else
                clientcategory = ""
            End If
            ' "DEMAT Indi Investor" requires character "2" and "DEMAT Hult Investor" requires "1".
            ' On a mismatch the CDSL user-defined data 5 field is cleared and the general-info tab
            ' is selected. The ctxtGenpan text and description are then cleared and focus moves
            ' there.
            If Me.lensdlcategorytype.Text = "DEMAT Indi Investor" Then
                If clientcategory <> "2" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Kindly Select Valid DEMAT Type for the Account", "Information...")
                    ClsMain.glbobjUserGroup.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                    ClsMain.glbobjUserGroup.tbcontrol.SelectedTabPage = ClsMain.glbobjUserGroup.tbpagegeneralinfo
                    ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Text = ""
                    ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                    ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Focus()
                    ' Exiting here also skips the minor-flag step, so the flag keeps its state
                    ' until the category passes validation.
                    Exit Sub
                End If
            ElseIf Me.lensdlcategorytype.Text = "DEMAT Hult Investor" Then
                If clientcategory <> "1" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Kindly Select Valid DEMAT Type for the Account", "Information...")
                    ClsMain.glbobjUserGroup.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                    ClsMain.glbobjUserGroup.tbcontrol.SelectedTabPage = ClsMain.glbobjUserGroup.tbpagegeneralinfo
                    ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Text = ""
                    ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ""
                    ClsMain.glbobjUserGroup.loUsrGenInfo.ctxtGenpan.Focus()
                    Exit Sub
                End If
            End If
            ' For these three DEMAT categories a checked minor flag on the general-info control is
            ' unchecked. Any other category leaves the flag as it is.
            If Me.lensdlcategorytype.Text = "DEMAT Hult Investor" Or Me.lensdlcategorytype.Text = "DEMAT Indi Investor" Or Me.lensdlcategorytype.Text = "DEMAT Corporate Investor" Then
                If ClsMain.glbobjUserGroup.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                    ClsMain.glbobjUserGroup.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
                End If
            End If
        Catch ex As Exception
            Call ClsMain.temploaderror(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlbankactype_HandleCreated(sender As Object, e As EventArgs) Handles lensdlbankactype.HandleCreated
        Dim strsql As String = ""
        Dim strerrormsg As String = ""
        Try
            With Me.lensdlbankactype
                ' Same load-once pattern as the category lookup; rows come back ordered by sno
                ' rather than by name.
                If .Properties.DataSource Is Nothing Then
                    strsql = strsql & "Select accttypename,accttypecode "
                    strsql = strsql & vbCrLf & "From ClientLevel_BankAcctType Where isactive = 1 Order By sno"
                    If ClsMain.strDbMode = "WEB" Then
                        ClsMain.cryptKey = Rnd()
                        strsql = strsql & vbTab & ClsMain.cryptKey
                        Logger.WriteLog(LogCategory.SQL, "Query : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "SqlQuery")
                        Logger.WriteLog(LogCategory.SQL, "Encrypted Query : " & strsql)
                    End If
                    .Properties.DataSource = DBConnect(strsql, ClsMain.ConType, ClsMain.strConString, ClsMain.strDataSource(0), strerrormsg, ClsMain.strDbMode).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("accttypename", 10, "Account Type Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("accttypecode", 10, "Account Type Code"))
                    ' The code column is hidden, so only names are listed while EditValue carries
                    ' the accttypecode.
                    .Properties.Columns("accttypecode").Visible = False
                    .Properties.DisplayMember = "accttypename"
                    .Properties.ValueMember = "accttypecode"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Call ClsMain.temploaderror(ex, Nothing)
        End Try
    End Sub

End Class
