' Option Compare Text makes string comparisons in this part case-insensitive, so a user type of
' "r" also matches "R". The class is a user control that fills two lookup editors from database
' queries the first time each editor's window handle is created, scoping rows by the logged-in
' user's type and region. It also checks the length of the GST number. Its checkbox handlers work
' through the holder-move form held in LoggedInusersdetails, and they do nothing until that form
' has a client id.
Option Compare Text
Imports CCMService.Common
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Authentication
Imports System.Security.Cryptography
Imports System.Net.Security
Imports System.DirectoryServices


Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Because of the DataSource check, the query runs only on the first handle creation, and a
    ''' recreated handle keeps the rows already loaded.
    ''' </summary>
    Private Sub leservicebranch_HandleCreated(sender As Object, e As System.EventArgs) Handles leservicebranch.HandleCreated
        Dim lcqueryemptytxt As String = ""
        Dim page As String = ""
        Try
            With leservicebranch
                If .Properties.DataSource Is Nothing Then
                    lcqueryemptytxt += "Select BRANCH_ID as branchid,branch_name as Branchname from CCM_BRANCH_MASTER "

                    ' Region users get only their region's branches. Only in this branch is the
                    ' logged query replaced by its EncryptSql form before it reaches getDataTable.
                    If LoggedInusersdetails.LoggedInusertype = "R" Then
                        lcqueryemptytxt += " WHERE REGION_ID='" & LoggedInusersdetails.LoggedInuserregionid & "'"

                        Logger.WriteLog(LogCategory.Queries, "Queries " + lcqueryemptytxt)
                        lcqueryemptytxt = CommonCryptoEngine.EncryptSql(lcqueryemptytxt, "UsrGenInfoMOD -> leservicebranch_HandleCreated")
                        Logger.WriteLog(LogCategory.Queries, "Queries " + lcqueryemptytxt)
                    End If
                    ' The column header reads "branchname", but DisplayMember and ValueMember are
                    ' both branchid, so the editor shows and stores the branch id.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("branchid", 40, "branchname"))
                    ' The page argument is always the empty string here, and the editor binds to
                    ' the returned table's DefaultView.
                    .Properties.DataSource = CCMHelper.getDataTable(lcqueryemptytxt, LoggedInusersdetails.LoggedInuserslno, LoggedInusersdetails.LoggedInuserbranchid, LoggedInusersdetails.Excutioncodes(0), page, LoggedInusersdetails.LoggedInusertype).DefaultView
                    .Properties.DisplayMember = "branchid"
                    .Properties.ValueMember = "branchid"

                    .Properties.ShowPopupShadow = False
                    ' BestFit runs after the data source is set, so column widths fit the loaded
                    ' rows.
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' If getDataTable throws, DataSource stays Nothing and the next handle creation runs
            ' the load again.
            Call LoggedInusersdetails.SaveException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Blank input is accepted. Any other text shorter than 15 characters shows an error and takes
    ''' focus back. The length is measured before trimming, so 14 characters plus a trailing space
    ''' passes.
    ''' </summary>
    Private Sub ctxtgstnumber_Validated(sender As System.Object, e As System.EventArgs) Handles ctxtgstnumber.Validated
        If sender.Text.Trim <> "" Then
            If sender.Text.Length < 15 Then
                XtraMessageBox.Show("GST number should be of 15 characters.", "ZENSATRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                sender.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no Handles clause, this runs only for panels whose Paint event is attached to it
    ''' elsewhere.
    ''' </summary>
    Private Sub BorderPanel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        Dim rect As System.Drawing.RectangleF = CType(sender, Control).ClientRectangle
        ' Shrinking by one pixel keeps the right and bottom edges of the outline inside the panel
        ' area, where they would otherwise be cut off.
        rect.Inflate(-1.0F, -1.0F)
        e.Graphics.DrawRectangle(System.Drawing.Pens.OrangeRed, rect.Left, rect.Top, rect.Width, rect.Height)
    End Sub

    Private Sub ctxtGenresidence_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles ctxtGenresidence.EditValueChanged

    End Sub

    ''' <summary>
    ''' Checking the box marks the KRA entity as Non Individual, resets the mandatory date-of-birth
    ''' field and clears the KRA details. Unchecking the box changes nothing.
    ''' </summary>
    Private Sub chkInstitutionClient_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkInstitutionClient.CheckedChanged
        If LoggedInusersdetails.lofrmcdslholdermove.Find_CDSLClientid = "" Then Return
        If chkInstitutionClient.Checked Then
            LoggedInusersdetails.lofrmcdslholdermove.loUsrKRADetails.ctxtfhkraentity.Text = "Non Individual"
            LoggedInusersdetails.lofrmcdslholdermove.Resetmandatory("Date of birth / Date of incorporation / Registration", ddpgendob)
            LoggedInusersdetails.lofrmcdslholdermove.clearkradetails()
        End If
    End Sub

    ''' <summary>
    ''' The two nominee tags are mutually exclusive, so the box just checked is cleared again. That
    ''' uncheck raises this event once more, but the both-checked test then fails, so the handler
    ''' does not loop.
    ''' </summary>
    Private Sub chkNomineeObtain_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNomineeObtain.CheckedChanged
        If LoggedInusersdetails.lofrmcdslholdermove.Find_CDSLClientid = "" Then Return
        If chkNomineeObtain.Checked = True And chkNomineeOptout.Checked = True Then
            Dim dd = XtraMessageBox.Show("Both the tags cannot be updated for same Client, only one option is allowed at a time" & vbCrLf & "Will not migrate the tag", Me.Text, MessageBoxButtons.OK)
            chkNomineeObtain.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the obtain handler: here the opt-out box is the one reverted when both are
    ''' checked.
    ''' </summary>
    Private Sub chkNomineeOptout_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNomineeOptout.CheckedChanged
        If LoggedInusersdetails.lofrmcdslholdermove.Find_CDSLClientid = "" Then Return
        If chkNomineeObtain.Checked = True And chkNomineeOptout.Checked = True Then
            Dim dd = XtraMessageBox.Show("Both the tags cannot be updated for same Client, only one option is allowed at a time" & vbCrLf & "Will not migrate the tag", Me.Text, MessageBoxButtons.OK)
            chkNomineeOptout.CheckState = CheckState.Unchecked

        End If
    End Sub

    ''' <summary>
    ''' This uses the same lazy load as the branch lookup and fills the editor with mapped
    ''' designations that have a CDSL designation.
    ''' </summary>
    Private Sub leNomAuthMode_HandleCreated(sender As Object, e As System.EventArgs) Handles leNomAuthMode.HandleCreated
        Dim lcqueryemptytxt As String = String.Empty
        Dim page As String = String.Empty
        Try
            With leNomAuthMode
                If .Properties.DataSource Is Nothing Then
                    lcqueryemptytxt += "Select CDSL_NEW_DESIGNATION as NEWDES from CCM_DESIGNATION_MAP "
                    lcqueryemptytxt += " WHERE CDSL_DESIGNATION IS NOT NULL"
                    ' A non-numeric user type counts as 0, so no region filter is added for it.
                    If Val(LoggedInusersdetails.LoggedInusertype) = 1 Then
                        lcqueryemptytxt += " AND REGION_ID='" & LoggedInusersdetails.LoggedInuserregionid & "'"
                        Logger.WriteLog(LogCategory.Queries, "Queries " + lcqueryemptytxt)
                        lcqueryemptytxt = CommonCryptoEngine.EncryptSql(lcqueryemptytxt, "UsrGenInfoMOD -> leservicebranch_HandleCreated")
                    End If
                    .Properties.DataSource = CCMHelper.getDataTable(lcqueryemptytxt, LoggedInusersdetails.LoggedInuserslno, LoggedInusersdetails.LoggedInuserbranchid, LoggedInusersdetails.Excutioncodes(0), page, LoggedInusersdetails.LoggedInusertype).DefaultView
                    .Properties.ShowPopupShadow = False

                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The header caption is "newdefinition", while display and stored value both
                    ' come from the NEWDES column.
                    Dim collumnnewdesignation As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NEWDES", 40, "newdefinition"))
                    .Properties.DisplayMember = "NEWDES"
                    .Properties.ValueMember = "NEWDES"
                End If
            End With
        Catch ex As Exception
            ' A failure is recorded through SaveException and leaves the editor without data, so
            ' the load is tried again on the next handle creation.
            Call LoggedInusersdetails.SaveException(ex, Nothing)
        End Try

    End Sub
End Class
