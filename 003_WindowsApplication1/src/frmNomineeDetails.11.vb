' Sets up the nominee and guardian entry controls on this form and validates their reason codes.
' When a lookup editor's handle is created, the handler builds a SQL string from the omasterLookup
' or oClientMaster helper and runs it through getDataTable. It then binds the result and
' configures the editor's columns. Minor-nominee checkboxes switch the matching guardian groups on
' and off. Reason-code boxes are checked against a lookup when focus leaves, and F2 opens a search
' dialog. The global pcSearchName is set only while that dialog is open.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR.clsCommon
Imports TORVEDOR

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When this is empty, the F2 reason-code search does nothing.
    ''' </summary>
    Dim pcOfficeCode As String
    ''' <summary>
    ''' Both helpers must be assigned before the lookup handles are created; otherwise the call
    ''' fails and the catch only logs it.
    ''' </summary>
    Dim oClientMaster As clsClientMaster
    Dim omasterLookup As clsMasterLookup

#Region "Initialization of Form"
    ''' <summary>
    ''' Shared by six residual-flag editors; the DataSource check binds each editor once, even if
    ''' its handle is created again.
    ''' </summary>
    Private Sub lecdslResidualFlag_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lecdslnomresidualflag.HandleCreated, lecdslshnomresidualflag.HandleCreated, lecdslthnomresidualflag.HandleCreated, lecdslgurresidualflag.HandleCreated, lecdslshgurresidualflag.HandleCreated, lecdslthgurresidualflag.HandleCreated
        Dim strsql As String = ""
        Dim strsqlresidualinitial As String = ""
        'try
        Try

            ' Late binding through Object lets one handler configure any editor that exposes these
            ' Properties members.
            Dim oledit As Object = sender
            If oledit.Properties.DataSource Is Nothing Then


                strsql = strsql & omasterLookup.getCDSLResiduallookup(p_office, 1, p_gnFYEnd)
                Dim dtBank As DataTable = getDataTable(strsql, p_gnFYEnd)
                oledit.Properties.DataSource = dtBank.DefaultView
                ' Both columns bind the same "Name" field; the first is hidden further down, so
                ' the popup shows Name under the "Description" caption.
                oledit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 10, "Code"))
                oledit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 10, "Description"))
                oledit.Properties.DisplayMember = "Name"
                ' Display and value members are the same field, so the stored value is the shown
                ' text.
                oledit.Properties.ValueMember = "Name"
                oledit.Properties.ImmediatePopup = False
                oledit.Properties.SearchMode = SearchMode.AutoComplete
                oledit.Properties.Columns(0).Visible = False

            End If
            oledit = Nothing
        Catch ex As Exception
            errorlog(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Check Editing of Panel Def."

    ''' <summary>
    ''' The guardian fields can be edited only while the nominee is marked as a minor.
    ''' </summary>
    Private Sub chkcdsl2ndnomminor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkcdsl2ndnomminor.CheckedChanged
        If chkcdsl2ndnomminor.Checked = True Then
            grpcdsl2ndNmguardiandet.Enabled = True
        Else
            grpcdsl2ndNmguardiandet.Enabled = False
        End If
    End Sub

    Private Sub chkcdsl3rdnomminor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkcdsl3rdnomminor.CheckedChanged
        If chkcdsl3rdnomminor.Checked = True Then
            grpcdsl3rdNmguardiandet.Enabled = True
        Else
            grpcdsl3rdNmguardiandet.Enabled = False
        End If
    End Sub
#End Region

#Region "Initialization of Form"
    ''' <summary>
    ''' Unlike the residual handler, this one rebinds fresh data every time a handle is created.
    ''' </summary>
    Private Sub lecdslStatus_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lecdslnmguarstatus.HandleCreated, lecdslnomstatus.HandleCreated, lecdsl3rdnmguarstatus.HandleCreated, lecdsl3rdnmstatus.HandleCreated, lecdsl2nmstatus.HandleCreated, lecdsl2ndnmguarstatus.HandleCreated
        Dim strsql As String = ""
        Dim strsqlresidualinitial As String = ""
        'try
        Try
            strsql = oClientMaster.getnomineedetail(p_office, 4, "", "", p_gnFYEnd)
            Dim oledit As Object = sender
            oledit.Properties.DataSource = getDataTable(strsql, p_gnFYEnd)
            oledit.Properties.ImmediatePopup = False
            oledit.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            oledit.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            oledit.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Tab)

            ' The count check stops a second handle creation from adding duplicate columns.
            If oledit.Properties.Columns.Count = 0 Then
                oledit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 20, "Code"))
                oledit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", 100, "Description"))
            End If
            ' The value member is Description and the display member is Name, so the stored value
            ' differs from the visible text.
            oledit.Properties.ValueMember = "Description"
            oledit.Properties.DisplayMember = "Name"
            oledit.Properties.Columns("Name").Visible = False

            oledit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            oledit = Nothing

        Catch ex As Exception
            errorlog(ex, Nothing)
        End Try
    End Sub
#End Region


#Region "Reason Code of Nom related details"
    Private Sub ctxtReasoncode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnmguarReasoncode.Validating, ctxtcdslnomReasoncode.Validating, ctxtcdsl3rdnmguarReasoncode.Validating, ctxtcdsl3rdnomReasoncode.Validating, ctxtcdsl2ndnomReasoncode.Validating, ctxtcdsl2ndnmguarReasoncode.Validating
        Try
            ' A blank box skips validation, so the reason code may be left empty.
            If CType(sender, System.Object).Text.ToString.Trim = "" Then
                Exit Sub
            End If
            ' Cancel is never set on e here, so focus always leaves the box, whatever the lookup
            ' finds.
            validatefromlookup("ReasonCode", CStr(CType(sender, System.Object).Text))
        Catch ex As Exception
            errorlog(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Lookup for Reason Code of Nom related details"

    Private Sub ctxtReasoncode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtcdslnmguarReasoncode.KeyDown, ctxtcdslnomReasoncode.KeyDown, ctxtcdsl3rdnmguarReasoncode.KeyDown, ctxtcdsl3rdnomReasoncode.KeyDown, ctxtcdsl2ndnomReasoncode.KeyDown, ctxtcdsl2ndnmguarReasoncode.KeyDown
        Dim frm As frmCommonSearch = Nothing

        Try
            If pcOfficeCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                frm = New frmCommonSearch
                ' The search key is set only for the lifetime of the modal dialog and is cleared
                ' afterwards, so later searches don't inherit it.
                pcSearchName = "ReasonCode"
                frm.ShowDialog(Me)
                pcSearchName = ""
                If frm.pcSearchRetString <> "" Then
                    ' The result is tab-separated; for "A1<tab>Reason text" only "A1" is written
                    ' back.
                    Dim oary() As String = Split(frm.pcSearchRetString, Chr(9), -1, CompareMethod.Text)
                    ' SelectedText replaces any selected text, or inserts at the caret if nothing
                    ' is selected.
                    CType(sender, System.Object).SelectedText = oary(0).ToString
                End If
            End If
        Catch ex As Exception
            errorlog(ex, Nothing)
        Finally
            ' ShowDialog does not dispose the form, so it is released here on every path.
            If frm IsNot Nothing Then frm.Dispose()
        End Try
    End Sub
#End Region

End Class
