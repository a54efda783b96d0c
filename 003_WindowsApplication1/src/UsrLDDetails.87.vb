' Event handlers for a user control. They fill lookup editors from database tables the first time
' each editor's handle is created, filter and check keystrokes and PAN entries in relative-detail
' text boxes, and copy lookup selections into a bank-details grid row and a code text box. Two
' lookup handlers build SQL the same way: when glServer is 1, a random-valued suffix is appended,
' the query is logged, and then it is encrypted before ExecSqlQry runs it. Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text
Imports CCMService.Entity.ClientEntity
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.ComponentModel

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

   ''' <summary>
   ''' One handler serves four relation lookups. Because sender is Object, every member inside the
   ''' With block is resolved by late binding at run time, and any failure is caught and logged.
   ''' </summary>
   Private Sub leSHEmailfamilyrel_HandleCreated(sender As Object, e As EventArgs) Handles leSHMobilefamilyrel.HandleCreated, leSHEmailfamilyrel.HandleCreated, leTHMobilefamilyrel.HandleCreated, leTHEmailfamilyrel.HandleCreated
        Dim strquery As String = String.Empty
        Dim strErrMsg As String = String.Empty
        Try
            With sender
                ' The query runs only while the editor has no data source, so a recreated handle
                ' does not reload or re-add columns.
                If .Properties.DataSource Is Nothing Then
                    strquery += " select  CCM_FAMILYRELATIVES.FAMILYRELATIVECODE,CCM_FAMILYRELATIVES.FAMILYRELATIVENAME FAMILYRELATIVENAME,FAMILYRELATIVEID " +
                                " FROM CCM_FAMILYRELATIVES  WHERE 1=1 and nvl(ISACTIVE, 0) <> 0"
                    If GlobalDeclaration.glServer = 1 Then
                        ' Rnd returns a new value on each call, so each query gets a fresh suffix
                        ' before it is logged and encrypted.
                        glb_ValitTransName = Rnd()
                        strquery = strquery + GlobalConstants.ValitTblName + glb_ValitTransName
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "strGlbSqlQuery: " & strquery)

                        strquery = CCMService.Common.CommonCryptoEngine.EncryptSql(strquery, GlobalConstants.EncKeys)
                    End If
                    .Properties.DataSource = ITUtility.ExecSqlQry(strquery, GlobalDeclaration.gltxtuser, GlobalDeclaration.gltxtpwd, GlobalDeclaration.glConnStrings(0), strErrMsg, GlobalDeclaration.glServer).DefaultView
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FAMILYRELATIVENAME", 50, "Relation"))
                    .Properties.DisplayMember = "FAMILYRELATIVENAME"
                    ' Both DisplayMember and ValueMember are the relation name, so EditValue holds
                    ' the name text rather than FAMILYRELATIVECODE or FAMILYRELATIVEID.
                    .Properties.ValueMember = "FAMILYRELATIVENAME"
                End If
            End With
        Catch ex As Exception
            GlobalDeclaration.LogError(ex, Nothing)
        End Try
    End Sub
    Private Sub leOptofUPI_HandleCreated(sender As Object, e As EventArgs) Handles leOptofUPI.HandleCreated
        Dim strquery As String = String.Empty
        Dim strErrMsg As String = String.Empty
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strquery = String.Empty
                    ' The ID is selected with to_char and aliased as SLNO, so the editor's value
                    ' is a string, for example "3" rather than 3.
                    strquery += " select to_char(ENABLEOPTFORUPIID) SLNO,"
                    strquery += " ENABLEOPTFORUPICODE,"
                    strquery += " ENABLEOPTFORUPINAME OPTFORUPIID"
                    strquery += " from CCM_ENABLEOPTFORUPI"
                    strquery += " WHERE 1=1 and nvl(ISACTIVE, 0) <> 0"
                    If GlobalDeclaration.glServer = 1 Then
                        glb_ValitTransName = Rnd()
                        strquery = strquery + GlobalConstants.ValitTblName + glb_ValitTransName
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "strGlbSqlQuery: " & strquery)
                        strquery = CCMService.Common.CommonCryptoEngine.EncryptSql(strquery, GlobalConstants.EncKeys)
                    End If
                    ' Both columns are added before the data source is assigned, and
                    ' PopulateColumns is called afterwards.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("OPTFORUPIID", 10, "Opt for UPI"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SLNO", 10, "Sl No"))
                    .Properties.DataSource = ITUtility.ExecSqlQry(strquery, GlobalDeclaration.gltxtuser, GlobalDeclaration.gltxtpwd, GlobalDeclaration.glConnStrings(0), strErrMsg, GlobalDeclaration.glServer).DefaultView
                    .Properties.DisplayMember = "OPTFORUPIID"
                    ' The value is the SLNO text while the user sees the OPTFORUPIID name. The
                    ' validating handler below copies this value into the grid.
                    .Properties.ValueMember = "SLNO"
                    .Properties.ShowClearButton = False
                    .Properties.PopulateColumns()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            GlobalDeclaration.LogError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtNameofEmailRelative_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtnameofMobilerelative.KeyPress, ctxtPANofMobilerelative.KeyPress, ctxtNameofEmailRelative.KeyPress, ctxtPANofEmailrelative.KeyPress
        Try
            Dim cusrul As New clsValidate.CustomValidationRule()
            ' The validation rule is read from the control's Properties.Tag, with a backtick
            ' appended, and checked against the typed character.
            Dim bln As Boolean = cusrul.Validate(sender, e.KeyChar, sender.Properties.Tag & "`", "", False)

            If bln = False Then
                ' Setting KeyChar to ChrW(0) stops a rejected character from being entered.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            GlobalDeclaration.LogError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtPANofEmailrelative_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPANofEmailrelative.Validating
        ' An empty box is not checked.
        If ctxtPANofEmailrelative.Text = "" Then
            Exit Sub
        End If
        Dim lds As New LDcommonFunctions
        ' The PAN check runs only when the text has no underscore.
        If ctxtPANofEmailrelative.Text.IndexOf("_") < 0 Then
            If LDcommonFunctions.LD_PANCheck(ctxtPANofEmailrelative.Text.Trim) = False Then
                Dim myreault As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("invalid PAN", "PAN")
                ' After the message, focus is returned to the box, but e.Cancel is left unchanged.
                sender.Focus()
                Exit Sub
            Else
                ' A PAN that passes the check is kept in AccessibleDescription.
                ctxtPANofEmailrelative.Properties.AccessibleDescription = ctxtPANofEmailrelative.Text
            End If
        End If
    End Sub

    Private Sub ctxtPANofMobilerelative_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPANofMobilerelative.Validating
        ' Same flow as the email-relative PAN handler, applied to the mobile-relative box.
        If ctxtPANofMobilerelative.Text = "" Then
            Exit Sub
        End If
        Dim lds As New LDcommonFunctions
        If ctxtPANofMobilerelative.Text.IndexOf("_") < 0 Then
            If LDcommonFunctions.LD_PANCheck(ctxtPANofMobilerelative.Text.Trim) = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show("invalid PAN", "PAN")
                sender.Focus()
                Exit Sub
            Else
                ctxtPANofMobilerelative.Properties.AccessibleDescription = ctxtPANofMobilerelative.Text
            End If
        End If
    End Sub
    Private Sub leOptofUPI_Validating(sender As Object, e As CancelEventArgs) Handles leOptofUPI.Validating
        Try
            ' Nothing is copied when no form mode is set or no bank name has been chosen.
            If GlobalDeclaration.glbFormInfo.FormMode = "" Then
                Exit Sub
            End If
            If leldbankname.Text = "" Then
                Exit Sub
            End If
            If leOptofUPI.Text <> "" Then
                ' Only grid row 0 is updated. The value written is the lookup's SLNO string.
                grVwldbankdetails.SetRowCellValue(0, "OPTFORUPIID", leOptofUPI.EditValue)
            End If
        Catch ex As Exception
            GlobalDeclaration.LogError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtNSDLDDPIID_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtNSDLDDPIID.EditValueChanged
        ' The code box is filled only in Edit or Add mode, so browsing a record does not overwrite
        ' it.
        If GlobalDeclaration.glbFormInfo.FormMode = CCMService.Common.ObjectStates.Edit Or GlobalDeclaration.glbFormInfo.FormMode = CCMService.Common.ObjectStates.Add Then
            If ctxtNSDLDDPIID.Text.Trim <> "" Then
                ' GetColumnValue reads NSDLDDPIID from the row the lookup has selected and trims
                ' it before placing it in the code box.
                ctxtNSDLDDPICode.Text = ctxtNSDLDDPIID.GetColumnValue("NSDLDDPIID").ToString.Trim
            End If
        End If
    End Sub
End Class
