' Members that the client brokerage screens use and no file holds: the index of the data source that their
' queries name (gcDataString(LocationType.mIntranet)) and the F10 quick search of the client brokerage updation
' and the client fees modification.

''' <summary>Which of gcDataString's entries a query runs on: the program's own database is the first.</summary>
Public Enum LocationType
    mIntranet = 0
End Enum

''' <summary>
''' F10 quick search: lists the clients whose code or name holds the typed text; a double click or Enter picks
''' one (mcclientcode, mccomclno). Opened for the client fees modification (mcloption "ClientFees") it hands the
''' pick to that screen's DisplayRecords.
''' </summary>
Public Class frmQuickSearch
    Inherits DevExpress.XtraEditors.XtraForm

    Public mcloption As String = ""
    Public mcclientcode As String = ""
    Public mccomclno As String = ""
    Public moFormName As String = ""
    Private WithEvents ctxtSearch As New DevExpress.XtraEditors.TextEdit
    Private WithEvents grdClients As New DataGridView

    Public Sub New()
        Text = "Quick Search"
        Size = New System.Drawing.Size(500, 300)
        ctxtSearch.Dock = DockStyle.Top
        grdClients.Dock = DockStyle.Fill
        grdClients.ReadOnly = True
        grdClients.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Controls.Add(grdClients)
        Controls.Add(ctxtSearch)
        ' The search box takes the typing as the form opens, the list below it.
        ctxtSearch.TabIndex = 0
        grdClients.TabIndex = 1
    End Sub

    ''' <summary>Opens on every client, which the text typed then filters.</summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ctxtSearch_TextChanged(ctxtSearch, e)
    End Sub

    Private moClients As DataTable

    Private Sub ctxtSearch_TextChanged(sender As Object, e As EventArgs) Handles ctxtSearch.TextChanged
        Dim lcError As String = ""
        Dim lcText As String = ctxtSearch.Text.Trim.ToUpper
        ' A Branch login lists the clients of the user's branches, as the screens it hands a client to read them.
        If moClients Is Nothing Then moClients = LD_DataTable("Select cclientcode, cclientname, ncommonclientnumber From tblclmast Where 1 = 1" & If(gLoginType = LoginType.Branch, Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE"), "") & " Order by cclientcode", gcUserId, gcUserPass, gcDataString(0), lcError)
        Dim loFound As DataTable = moClients.Clone
        For Each loRow As DataRow In moClients.Rows
            If loRow("cclientcode").ToString.ToUpper.Contains(lcText) OrElse loRow("cclientname").ToString.ToUpper.Contains(lcText) Then loFound.ImportRow(loRow)
        Next
        grdClients.DataSource = loFound
    End Sub

    Private Sub grdClients_KeyDown(sender As Object, e As KeyEventArgs) Handles grdClients.KeyDown
        If e.KeyCode = Keys.Enter Then PickClient()
    End Sub

    Private Sub grdClients_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdClients.CellDoubleClick
        PickClient()
    End Sub

    Private Sub PickClient()
        If grdClients.CurrentRow Is Nothing Then Exit Sub
        mcclientcode = CStr(grdClients.CurrentRow.Cells("cclientcode").Value)
        mccomclno = CStr(grdClients.CurrentRow.Cells("ncommonclientnumber").Value)
        If mcloption = "ClientFees" Then
            For Each loForm As Form In Application.OpenForms
                If TypeOf loForm Is FrmClientFeesModification Then CType(loForm, FrmClientFeesModification).DisplayRecords(mccomclno)
            Next
        End If
        Close()
    End Sub
End Class
