' Fills six lookup editors from branch-master queries, checks the branch email field, reacts when
' focus leaves the status column of the firm-name grid, and filters keystrokes on the form's text
' boxes. Each lookup builds its SQL with bal.getLDBranchMaster, passing a mode number (1 with a
' group-name field for the four bank lookups, 2 for branch type, 3 for region). It then runs that
' SQL through genclass.FillDataSet against the first connection and binds the result's
' DefaultView. The email and grid handlers share formName and do nothing while it is empty. Every
' handler sends exceptions to HandleException instead of letting them escape the event. With
' Option Compare Text, string comparisons such as formName = "" ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Decalaration Part"
    ''' <summary>
    ''' Builds the SQL text for every lookup below, so it must be usable before any lookup's handle
    ''' is created.
    ''' </summary>
    Dim bal As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Acts as a gate: while it is empty, both the email check and the grid status check return at
    ''' once.
    ''' </summary>
    Dim formName As String

#End Region

#Region "Edit Handler"

#Region "Look Up Item Creation"
    ''' <summary>
    ''' The lookup is filled when the control's window handle is created, not on form load. If the
    ''' handle is recreated, the filled lookup is left as it is.
    ''' </summary>
    Private Sub lebranchcmsicici_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcmsicici.HandleCreated
        Try
            ' Without this guard a recreated handle would run Columns.Add again and append a
            ' second copy of each lookup column.
            If Not lebranchcmsicici.Properties.DataSource Is Nothing Then Exit Sub

            Dim ssql As String = ""
            Dim dtset As String = ""
            ' Mode 1 with a group-name field selects a bank's group list. The three other bank
            ' lookups call the same mode and change only this field constant.
            ssql = bal.getLDBranchMaster(gCompId, 1, "", MstrLDGroupMasterTableField.LDCMSGroupNameICICIBank, "", "", gUsername)
            With Me.lebranchcmsicici.Properties
                ' The lookup binds to the view, so its rows follow the filled table.
                .DataSource = (genclass.FillDataSet(ssql, gstrTableLDBranchMaster, gstrDataProvider, gstrConnections(0), dtset, gUsername)).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' The popup does not open by itself while the user types. AutoComplete still
                ' completes the text from the bound rows.
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                ' In this constructor the second string is the column caption. The list therefore
                ' shows the group-code field under a header taken from the group-name constant.
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MstrLDGroupMasterTableField.LDCMSGroupCodeICICIBank, 20, MstrLDGroupMasterTableField.LDCMSGroupNameICICIBank))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Display and value are the same code field, so the editor both shows and stores
                ' the group code, never the name.
                .DisplayMember = MstrLDGroupMasterTableField.LDCMSGroupCodeICICIBank
                .ValueMember = MstrLDGroupMasterTableField.LDCMSGroupCodeICICIBank
            End With

        Catch ex As Exception
            ' If the failure comes before DataSource is assigned, DataSource stays Nothing and the
            ' next handle creation tries again. A failure after assignment is not retried.
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub lebranchcmsidbi_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcmsidbi.HandleCreated
        Try
            If Not lebranchcmsidbi.Properties.DataSource Is Nothing Then Exit Sub

            Dim ssql As String = ""
            Dim dtset As String = ""
            ' Same pattern as the first bank lookup, using MstrLDBranchMaster field names for
            ' NORBENO.
            ssql = bal.getLDBranchMaster(gCompId, 1, "", MstrLDBranchMaster.LDCMSGroupNameNORBENO, "", "", gUsername)
            With Me.lebranchcmsidbi.Properties
                .DataSource = (genclass.FillDataSet(ssql, gstrTableLDBranchMaster, gstrDataProvider, gstrConnections(0), dtset, gUsername)).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MstrLDBranchMaster.LDCMSGroupcodeNORBENO, 20, MstrLDBranchMaster.LDCMSGroupNameNORBENO))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = MstrLDBranchMaster.LDCMSGroupcodeNORBENO
                .ValueMember = MstrLDBranchMaster.LDCMSGroupcodeNORBENO
            End With

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the SCB lookup the same way, using mode 1 with the SCB group-name field.
    ''' </summary>
    Private Sub lebranchcmsscb_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcmsscb.HandleCreated
        Try
            If Not lebranchcmsscb.Properties.DataSource Is Nothing Then Exit Sub

            Dim ssql As String = ""
            Dim dtset As String = ""
            ssql = bal.getLDBranchMaster(gCompId, 1, "", MstrLDBranchMaster.LDCMSGroupnameSCB, "", "", gUsername)
            With Me.lebranchcmsscb.Properties
                .DataSource = (genclass.FillDataSet(ssql, gstrTableLDBranchMaster, gstrDataProvider, gstrConnections(0), dtset, gUsername)).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MstrLDBranchMaster.LDCMSGroupCodeSCB, 20, MstrLDBranchMaster.LDCMSGroupnameSCB))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = MstrLDBranchMaster.LDCMSGroupCodeSCB
                .ValueMember = MstrLDBranchMaster.LDCMSGroupCodeSCB
            End With

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the UTI lookup with mode 1, but gives it two list columns instead of one.
    ''' </summary>
    Private Sub lebranchcmsuti_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcmsuti.HandleCreated
        Try
            If Not lebranchcmsuti.Properties.DataSource Is Nothing Then Exit Sub

            Dim ssql As String = ""
            Dim dtset As String = ""
            ssql = bal.getLDBranchMaster(gCompId, 1, "", MstrLDBranchMaster.LDCMSGroupNameUTI, "", "", gUsername)
            With Me.lebranchcmsuti.Properties
                .DataSource = (genclass.FillDataSet(ssql, gstrTableLDBranchMaster, gstrDataProvider, gstrConnections(0), dtset, gUsername)).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                ' Both columns bind to the same UTI code field and differ only in caption
                ' (description and integrated code). Each row therefore shows the code twice.
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MstrLDBranchMaster.LDCMSGroupCodeUTI, 20, MstrLDBranchMaster.LDCMSGroupDescriptionUTI))
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MstrLDBranchMaster.LDCMSGroupCodeUTI, 20, MstrLDBranchMaster.LDCMSGroupIntegratedcode))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = MstrLDBranchMaster.LDCMSGroupCodeUTI
                .ValueMember = MstrLDBranchMaster.LDCMSGroupCodeUTI
            End With

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mode 2 needs no field argument and returns branch types. The code is both shown and stored,
    ''' and the description is the caption.
    ''' </summary>
    Private Sub lebranchtype_HandleCreated(sender As Object, e As EventArgs) Handles lebranchtype.HandleCreated
        Try
            If Not lebranchtype.Properties.DataSource Is Nothing Then Exit Sub

            Dim ssql As String = ""
            Dim dtset As String = ""
            ssql = bal.getLDBranchMaster(gCompId, 2, "", "", "", "", gUsername)
            With Me.lebranchtype.Properties
                .DataSource = (genclass.FillDataSet(ssql, gstrTableLDBranchMaster, gstrDataProvider, gstrConnections(0), dtset, gUsername)).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MstrLDBranchMaster.LDMasterBrachType, 20, MstrLDBranchMaster.LDMasterBrachTypeDesc))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = MstrLDBranchMaster.LDMasterBrachType
                .ValueMember = MstrLDBranchMaster.LDMasterBrachType
            End With
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mode 3 returns regions.
    ''' </summary>
    Private Sub leregionalcode_HandleCreated(sender As Object, e As EventArgs) Handles leregionalcode.HandleCreated
        Try
            If Not leregionalcode.Properties.DataSource Is Nothing Then Exit Sub

            Dim ssql As String = ""
            Dim dtset As String = ""
            ssql = bal.getLDBranchMaster(gCompId, 3, "", "", "", "", gUsername)
            With Me.leregionalcode.Properties
                .DataSource = (genclass.FillDataSet(ssql, gstrTableLDBranchMaster, gstrDataProvider, gstrConnections(0), dtset, gUsername)).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                ' The field name is a literal here, so the mode 3 result must contain a column
                ' named exactly RegionCode or the list and the binding find nothing.
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RegionCode", 20, MstrLDRegional.Regiondescrition))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = "RegionCode"
                .ValueMember = "RegionCode"
            End With
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Validating"

#End Region

    ''' <summary>
    ''' An empty address passes, so the field is optional. Only non-empty text goes through
    ''' LD_EmailCheck, called with False as its second argument.
    ''' </summary>
    Private Sub ctxtbranchemailaddress_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtbranchemailaddress.Validating
        Try
            Dim CommonFunctionsObject As LDcommonFunctions

            If (formName = "") Then
                Exit Sub
            End If

            ' sender is typed Object, so Text and Focus are resolved late at run time. This works
            ' only because the handler is attached to a text editor.
            If (sender.Text = "") Then
                Exit Sub
            End If
            CommonFunctionsObject = New LDcommonFunctions()
            If (CommonFunctionsObject.LD_EmailCheck(sender.Text.ToString(), False) = False) Then

                XtraMessageBox.Show(EmailChk, ApplicationMsgCaption2 & Me.Text, MessageBoxButtons.OK)
                sender.Focus()
                ' Cancelling the event keeps focus in the box until the address passes the check
                ' or is cleared.
                e.Cancel = True
                CommonFunctionsObject = Nothing
                Exit Sub

            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

#End Region
#Region "Key Press Handles For General Validations"

#End Region

#Region "Grid Events"
    ''' <summary>
    ''' Acts only when focus moves off the StatusCode column, the focused row has StatusCode 1, and
    ''' a branch code has been entered. The cell change itself does not trigger it.
    ''' </summary>
    Private Sub grvwldfirmname_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldfirmname.FocusedColumnChanged
        Dim tempstring As String
        ' This check sits outside the Try, so it runs before any grid access.
        If (formName = "") Then
            Exit Sub
        End If
        Try
            If (Me.ctxtbranchcode.Text.Trim() = "") Then
                Exit Sub
            End If

            ' PrevFocusedColumn is the column just left, which ties the check to finishing an edit
            ' of the status cell.
            If (e.PrevFocusedColumn.FieldName = MstrLDBranchMaster.StatusCode) Then
                ' The cell value is compared with 1 by late binding, so a numeric 1 or a string
                ' that converts to 1 both match.
                If (Me.grvwldfirmname.GetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrLDBranchMaster.StatusCode) = 1) Then
                    Dim branchname As String
                    ' Convert.ToString turns Nothing or DBNull into an empty string. A row with no
                    ' branch name therefore gives "" here, which the IfEmpty test below acts on.
                    branchname = Convert.ToString(Me.grvwldfirmname.GetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrLDBranchMaster.BranchName))

                    ' One of the two mstatus captions is written depending on IfNull of the name
                    ' cell. The Else path also shows a message that includes the branch name.
                    If (Not IfNull(Me.grvwldfirmname.GetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrLDBranchMaster.BranchName))) Then
                        Me.grvwldfirmname.SetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrColumnName.mstatus, ApplicationMsgCaption)
                    Else
                        tempstring = Convert.ToString(Me.grvwldfirmname.GetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrLDBranchMaster.BranchName))
                        Dim diaresult As DialogResult
                        diaresult = XtraMessageBox.Show(CompanyNameValidCaption & tempstring, ApplicationMsgCaption2 & Me.Text)
                        Me.grvwldfirmname.SetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrColumnName.mstatus, ApplicationMsgCaption1)
                    End If
                    ' This test runs after the If/Else above, not instead of it. For a blank name
                    ' the user can see two messages, and the mstatus just written is overwritten.
                    If (IfEmpty(branchname)) Then
                        Dim diaresult As DialogResult
                        diaresult = XtraMessageBox.Show(EnterActivityName & branchname, ApplicationMsgCaption2 & Me.Text)
                        ' Resetting StatusCode to 0 unmarks the row, so the status cannot stay at
                        ' 1 with no branch name.
                        Me.grvwldfirmname.SetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrLDBranchMaster.StatusCode, 0)
                        Me.grvwldfirmname.SetRowCellValue(Me.grvwldfirmname.FocusedRowHandle, MstrColumnName.mstatus, ApplicationMsgCaption1)
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Key Press Functions to restrict the Invalid Characters"
    ''' <summary>
    ''' Shared by 17 text boxes. Each box's Tag names the validation rule applied to the typed
    ''' character, and "SC" is passed for every box.
    ''' </summary>
    Private Sub ctxttelephoneno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtbranchcode.KeyPress, ctxtbranchname.KeyPress, ctxtbranchemailaddress.KeyPress, ctxtctcldealercode.KeyPress, ctxtctclbranch.KeyPress, ctxttelephoneno.KeyPress, ctxtPincode.KeyPress, ctxtmobileno.KeyPress, ctxtipaddress.KeyPress, ctxtftpdiretory.KeyPress, ctxtbranchcontactperson.KeyPress, ctxtauthorisedsign1.KeyPress, ctxtauthorisedsign2.KeyPress, ctxtbranchaddress1.KeyPress, ctxtbranchaddress2.KeyPress, ctxtbranchaddress3.KeyPress, ntxtLOCCode.KeyPress
        Try
            Dim clsObject1 As clsValidate.CustomValidationRule
            Dim validate1 As Boolean
            clsObject1 = New clsValidate.CustomValidationRule()
            ' A control whose Tag is Nothing throws here. The exception is reported, and the key
            ' goes through unchanged because KeyChar is never altered.
            validate1 = clsObject1.Validate(sender, e.KeyChar, sender.Tag.ToString(), "SC", False)
            If (validate1 = False) Then
                ' Replacing the character with the null character makes the editor insert nothing
                ' for that keystroke.
                e.KeyChar = vbNullChar
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

#Region "NULL Checking Before Print And Click"

#End Region


#Region "Header Toolbar Click events"

#End Region




#Region "IMenuDetails Implementation"

#End Region
End Class
