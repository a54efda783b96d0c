' Event handlers for a general-information user control. Two lookup editors fill themselves from
' the database the first time their window handles are created. Other handlers check a
' 15-character GST entry, copy the middle name, and switch nominee tabs on a sibling details
' control reached through the client master form. Those handlers do nothing while the form's
' TrackingNumber is empty. Option Compare Text makes string tests such as TrackingNumber = "" and
' GlobalValues(16) = "01" ignore case.
Option Compare Text
Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' HandleCreated can fire again if the handle is recreated, so the Nothing check on DataSource
    ''' makes the query and the column setup run only once.
    ''' </summary>
    Private Sub leservicebranch_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leservicebranch.HandleCreated
        Dim lssql As String = String.Empty
        Dim lsparam As String = String.Empty
        Try

            If IsNothing(leservicebranch.Properties.DataSource) Then
                ' Each row pairs a branch with its lowest-AddrId active address of the type-code
                ' filter. The inner join drops any branch that has no such active address row, and
                ' Nvl turns a null concatenation into an empty string.
                lssql += "SELECT Nvl(Concat(Concat(Concat(Concat(Concat(Concat(Concat(Concat(Concat(addr.AddrParam1, ' '), addr.AddrParam2), ' '), addr.AddrParam3), ' + '), addr.AddrQueryString), ' + '), addr.AddrParam4), ' '), '') AS BranchAddress,ent.UnitCode,ent.UnitName as UnitName
                    FROM dbo.CoBranchMaster ent 
                    INNER JOIN dbo.AddressMaster addr on (addr.RefMasterKey=ent.CoBranchKey And addr.AddrId=isnull((
                                    Select top 1 AddrId from dbo.AddressMaster 
                                    where ADRMSTTYPECODE='" & EnumCommonGI.TYPECODE_BO & "' 
                                        AND RefMasterKey=ent.CoBranchKey   
                                        and Status='" & EnumCommonGI.Status_Active & "' 
                                    order by AddrId 
                                ),0)
                        And addr.status='" & EnumCommonGI.Status_Active & "')"

                ' When logging is on, a Rnd value in [0,1) is appended to the SQL text, the text
                ' is logged, and it is then encrypted with EncryptSql before ExecuteQuery receives
                ' it together with the same EnableLogs flag.
                If EnumCommonGI.EnableLogs = 1 Then
                    Randomkey = Rnd()
                    lssql += "" & Randomkey & ""
                    CCMService.Common.Logger.WriteLog(LogCategory.DAL, "Randomkey: " & lssql)
                    lssql = CCMService.Common.CommonCryptoEngine.EncryptSql(lssql, EnumCommonGI.QueryString)
                End If
                ' Display and value members are both BranchAddress, so the editor's EditValue is
                ' the address text, not UnitCode.
                Dim RowIndex2 = leservicebranch.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BranchAddress", 40, "Branch Address"))
                leservicebranch.Properties.DataSource = DCService.ExecuteQuery(lssql, QueryParamNames, QueryParamValues, QueryParamTypes(0), lsparam, EnumCommonGI.EnableLogs).DefaultView
                leservicebranch.Properties.DisplayMember = "BranchAddress"
                leservicebranch.Properties.ValueMember = "BranchAddress"
                leservicebranch.Properties.ShowPopupShadow = False
                Dim BestFitWidth = leservicebranch.Properties.BestFit()
                leservicebranch.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            End If
        Catch ex As Exception
            ' If the query throws, DataSource stays Nothing, so the next HandleCreated tries the
            ' load again.
            LogError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Validated fires after focus has left, so this only warns and moves focus back. Blank input
    ''' is skipped, and only lengths under 15 are flagged. For example, "22ABC" (5 characters) shows
    ''' the message, while a 16-character entry passes.
    ''' </summary>
    Private Sub ctxtgstnumber_Validated(sender As Object, e As EventArgs) Handles ctxtgstnumber.Validated
        If sender.Text.Trim <> "" Then
            If sender.Text.Length < 15 Then
                Dim lRes As DialogResult = XtraMessageBox.Show("Please enter a valid 15 character GST number.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                sender.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' DrawRectangle covers Width+1 by Height+1 pixels. Shrinking by one on each side keeps the
    ''' right and bottom edges inside the control.
    ''' </summary>
    Private Sub DrawBorder_Paint(sender As Object, e As PaintEventArgs)
        Dim rect As RectangleF = DirectCast(sender, Control).ClientRectangle
        ' A 100x30 client area becomes (1,1,98,28), and the outline then covers x 1..99 and y
        ' 1..29, inside the 0..99 by 0..29 pixel range.
        rect.Inflate(-1.0F, -1.0F)
        e.Graphics.DrawRectangle(Pens.OrangeRed, rect.Left, rect.Top, rect.Width, rect.Height)
    End Sub
    ''' <summary>
    ''' The copy goes through FrmClientMaster_New and happens only when GlobalValues(16) is "01" and
    ''' OperationMode is 1, 3 or 5. Clearing this box leaves the copied value in place.
    ''' </summary>
    Private Sub ctxtGenmiddlename_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenmiddlename.Validating
        If sender.Text.Trim <> "" Then
            If GlobalValues(16) = "01" Then
                If OperationMode = 1 Or OperationMode = 3 Or OperationMode = 5 Then
                    FrmClientMaster_New.loUsrLDDetails.ctxtldindividualmiddlename.Text = ctxtGenmiddlename.Text
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Only checking the box acts: it clears the KRA entity text, calls Resetmandatory with "1" and
    ''' the date-of-birth editor, then calls clearkradetails. Unchecking restores nothing.
    ''' </summary>
    Private Sub chkInstitutionClient_CheckedChanged(sender As Object, e As EventArgs) Handles chkInstitutionClient.CheckedChanged
        If ClientMasterForm.TrackingNumber = "" Then
            Exit Sub
        End If
        If Me.chkInstitutionClient.Checked Then
            ClientMasterForm.loUsrKRADetails.ctxtfhkraentity.Text = ""
            ClientMasterForm.Resetmandatory("1", ddpgendob)


            ClientMasterForm.clearkradetails()
        End If
    End Sub
    Private Sub chkNomineeObtain_CheckedChanged(sender As Object, e As EventArgs) Handles chkNomineeObtain.CheckedChanged
        If ClientMasterForm.TrackingNumber = "" Then
            Exit Sub
        End If
        ' If both boxes are checked, this box is cleared, which raises CheckedChanged again. In
        ' that nested call Checked is False, so the tabs are disabled, and the outer call then
        ' disables them again.
        If chkNomineeObtain.Checked = True And chkNomineeOptout.Checked = True Then
            Dim lRes As DialogResult = XtraMessageBox.Show("Cannot select both options", Me.Text, MessageBoxButtons.OK)
            ' With late binding, False converts to CheckState.Unchecked.
            chkNomineeObtain.CheckState = False
        End If

        If Me.chkNomineeObtain.Checked = True Then
            ClientMasterForm.loUsrLDDetails.tbpgldNomineedetails.Enabled = True
            ClientMasterForm.loUsrLDDetails.tbpgld2ndNomineedetails.Enabled = True
            ClientMasterForm.loUsrLDDetails.tbpgld3rdnomineedetails.Enabled = True
        Else
            ClientMasterForm.loUsrLDDetails.tbpgldNomineedetails.Enabled = False
            ClientMasterForm.loUsrLDDetails.tbpgld2ndNomineedetails.Enabled = False
            ClientMasterForm.loUsrLDDetails.tbpgld3rdnomineedetails.Enabled = False
        End If

    End Sub
    Private Sub chkNomineeOptout_CheckedChanged(sender As Object, e As EventArgs) Handles chkNomineeOptout.CheckedChanged
        If ClientMasterForm.TrackingNumber = "" Then
            Exit Sub
        End If
        If chkNomineeObtain.Checked = True And chkNomineeOptout.Checked = True Then
            Dim lRes As DialogResult = XtraMessageBox.Show("Cannot select both options", Me.Text, MessageBoxButtons.OK)
            chkNomineeOptout.CheckState = False

        End If
        If Me.chkNomineeOptout.Checked = False Then

            ClientMasterForm.loUsrLDDetails.tbpgldNomineedetails.Enabled = True
            ClientMasterForm.loUsrLDDetails.tbpgld2ndNomineedetails.Enabled = True
            ClientMasterForm.loUsrLDDetails.tbpgld3rdnomineedetails.Enabled = True

        Else
            ClientMasterForm.loUsrLDDetails.tbpgldNomineedetails.Enabled = False
            ClientMasterForm.loUsrLDDetails.tbpgld2ndNomineedetails.Enabled = False
            ClientMasterForm.loUsrLDDetails.tbpgld3rdnomineedetails.Enabled = False
        End If
        If Me.chkNomineeObtain.Checked = False And Me.chkNomineeOptout.Checked = False Then
            ClientMasterForm.loUsrLDDetails.tbpgldNomineedetails.Enabled = False
            ClientMasterForm.loUsrLDDetails.tbpgld2ndNomineedetails.Enabled = False
            ClientMasterForm.loUsrLDDetails.tbpgld3rdnomineedetails.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The query keeps only rows whose product code matches, whose Valid_Upto is still in the
    ''' future, and whose mandate type is one of the two listed values. Here the column is added
    ''' after DataSource is set, and the mandate type serves as both the display value and the
    ''' EditValue.
    ''' </summary>
    Private Sub leNomAuthMode_HandleCreated(sender As Object, e As EventArgs) Handles leNomAuthMode.HandleCreated
        Dim lssql As String = String.Empty
        Dim lsparam As String = String.Empty
        Try

            If IsNothing(leNomAuthMode.Properties.DataSource) Then
                lssql += "Select Iso_Code,Product_Code,digio_mandate_type,capital_market_enabled_type,Rp_Status from AuthModeMaster "
                lssql += "where product_code='OFINA' and Valid_Upto>sysdate and digio_mandate_type in ('PHYSICAL','PHYSICAL+OFFLINE') "
                If EnumCommonGI.EnableLogs = 1 Then
                    Randomkey = Rnd()
                    lssql += "" & Randomkey & ""
                    Logger.WriteLog(LogCategory.DAL, "Randomkey: " & lssql)
                    lssql = CommonCryptoEngine.EncryptSql(lssql, EnumCommonGI.QueryString)
                End If
                leNomAuthMode.Properties.DataSource = DCService.ExecuteQuery(lssql, QueryParamNames, QueryParamValues, QueryParamTypes(0), lsparam, EnumCommonGI.EnableLogs).DefaultView
                leNomAuthMode.Properties.ShowPopupShadow = False
                leNomAuthMode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                Dim RowIndex2 = leNomAuthMode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("digio_mandate_type", 40, "Nominee Auth Mode"))
                leNomAuthMode.Properties.DisplayMember = "digio_mandate_type"
                leNomAuthMode.Properties.ValueMember = "digio_mandate_type"

            End If
        Catch ex As Exception
            ' A failed load leaves DataSource as Nothing, so a later HandleCreated retries it.
            LogError(ex, Nothing)
        End Try
    End Sub

End Class
