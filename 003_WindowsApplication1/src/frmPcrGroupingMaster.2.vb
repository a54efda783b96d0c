' Lets a user assign a PCR form type to a client request type and lists the resulting pairings. On
' load the form builds a Save/Exit toolbar, fills the grid through RefreshGrid and binds two
' lookup editors to the form-type and request-description tables. Save writes the chosen form
' number onto the chosen request row and reloads the grid, while Exit closes after confirmation
' and re-enables the menu entry. With Option Compare Text, the toolbar item-name checks ignore
' case.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Public Class frmPcrGroupingMaster
    Dim mclstoolbar As LDToolBar
    Dim moLdcommFunc As New LDcommonFunctions
    Dim IsExiting As Boolean = False
    Private Sub frmFormandRequestType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.AutoSize = False
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        WaitForm.Instance("Loading...") = False
        Dim clsarrtoolbar As New ArrayList
        Dim msErrMsg As String = ""
        Dim msSqlQuery As String = ""
        Try
            Me.Top = 0
            Me.Left = 0
            Me.BringToFront()
            ' ItemClick dispatches on the item names Save and Exit.
            clsarrtoolbar.Add("&Save" & "$0")
            clsarrtoolbar.Add("E&xit" & "$1")
            RefreshGrid()
            mclstoolbar = New LDToolBar
            mclstoolbar.LD_ToolBar(Me, BarManagerFormRequest, Bar1, clsarrtoolbar)


            ' Quoted aliases keep the column names lowercase, and the lookup columns,
            ' DisplayMember and ValueMember below refer to them by exactly these names.
            msSqlQuery = " select nformno as ""nformno"", cformtype as ""cformtype"" from tblpcrformtypelookup "
            With leformtype
                .Properties.ShowDropDown = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                .Properties.DataSource = ModDataCall.LD_DataTable(msSqlQuery, gcUserId, gcUserPass, gcDataString(0), msErrMsg).DefaultView
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cformtype", 20, "Form Type"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nformno", 20, "Form No"))
                .Properties.DisplayMember = "cformtype"
                .Properties.ValueMember = "nformno"
                ' Column 1 is nformno, so the popup shows only the type text while EditValue still
                ' carries the form number.
                .Properties.Columns(1).Visible = False
            End With

            msSqlQuery = " select nrequestno as ""nrequestno"", crequestdesc as ""crequestdesc"" from tblclrequestdesc "
            With lerequesttype
                .Properties.ShowDropDown = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                .Properties.DataSource = ModDataCall.LD_DataTable(msSqlQuery, gcUserId, gcUserPass, gcDataString(0), msErrMsg).DefaultView
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("crequestdesc", 20, "Request Type"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nrequestno", 20, "Request No"))
                .Properties.DisplayMember = "crequestdesc"
                .Properties.ValueMember = "nrequestno"
                .Properties.Columns(1).Visible = False
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Items with any other name are ignored.
    ''' </summary>
    Private Sub BarManagerFormRequest_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarManagerFormRequest.ItemClick
        If e.Item.Name = "Save" Then
            Call FrmSave()
        ElseIf e.Item.Name = "Exit" Then
            Call FrmExit()
        End If
    End Sub

    Private Sub FrmExit()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Close", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                Me.Close()
                ' Runs after Close so the menu entry becomes usable again once this form is gone.
                frmMenu.mnuPCRGroupMaster.Enabled = True
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmSave()
        Dim nEditformtype As Integer = 0
        Dim nEditrequesttype As Integer = 0
        Dim nRetval As Integer = 0
        Dim msSqlQuery As String = String.Empty
        Try
            ' Commits any cell still being edited in the grid before the save prompt.
            grvwformrequesttype.CloseEditor()
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' CInt of an empty EditValue yields 0, so saving with no selection targets form or
                ' request number 0 rather than failing. For example, picking form 3 and request 7
                ' builds an update that sets nformno to '3' where nrequestno is '7'.
                nEditformtype = CInt(leformtype.EditValue)
                nEditrequesttype = CInt(lerequesttype.EditValue)
                msSqlQuery = " update tblclrequestdesc set tblclrequestdesc.nformno = '" & nEditformtype & "' where tblclrequestdesc.nrequestno = '" & nEditrequesttype & "' "
                nRetval = CInt(ModDataCall.LD_Execute(msSqlQuery))
                ' Reloads the grid so the new pairing appears.
                RefreshGrid()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub RefreshGrid()
        Dim msSqlQuery As String = String.Empty
        Dim msErrMsg As String = String.Empty
        ' Both keys are trimmed before comparing, so numbers stored with padding still match.
        ' Requests whose nformno has no form-type row drop out of the inner join, and rows are
        ' listed by form number, highest first.
        msSqlQuery = " select tblpcrformtypelookup.cformtype as ""Form Type"", tblclrequestdesc.crequestdesc as ""Request Type"" from tblclrequestdesc, tblpcrformtypelookup where trim(tblpcrformtypelookup.nformno) = trim(tblclrequestdesc.nformno) order by tblpcrformtypelookup.nformno desc "
        grconformrequesttype.DataSource = ModDataCall.LD_DataTable(msSqlQuery, gcUserId, gcUserPass, gcDataString(0), msErrMsg).DefaultView
    End Sub
End Class
