' A form that lets the user pick a form type and a request type from two lookups, save that
' pairing, and see the saved pairings in a grid. Every fetch first asks
' m_clsClientPCR.getpcrgroupingmaster for a command string, chosen by an integer mode: 1 for form
' types, 2 for request types, 3 for the grid and 4 for the save. That string is then run through
' LD_Connection. Toolbar clicks go to SaveForm or LDCloseForm, and a save reloads the grid with
' the same routine the load uses. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Svg

Public Class frmPcrGroupingMaster
    Dim commonfunc As New LDcommonFunctions
    Dim LD_ToolBar As LDToolBar
    Dim CloseForm As Boolean = False
    ''' <summary>
    ''' Builds the command string for each load and save on this form.
    ''' </summary>
    Public m_clsClientPCR As New TORVEDOR.clsClientPCR()

    Private Sub frmPcrGroupingMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AutoSize = False
        commonfunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        WaitForm.Instance.Visible = False
        Dim Toolbarar As New ArrayList
        Dim strProcedurename As String = ""
        Dim dataSet As String = ""
        Try
            Me.Top = 0
            Me.Left = 0
            Me.BringToFront()

            ' These two items are the only ones the ItemClick handler acts on.
            Toolbarar.Add(MenuFormEnum.CloseForm) : Toolbarar.Add(MenuFormEnum.Save)

            ' The grid is filled before the toolbar and lookups are set up. If this throws, the
            ' Catch reports it and both lookups stay unbound.
            Call LDToolBarMenus()

            LD_ToolBar = New LDToolBar
            LD_ToolBar.LD_ToolBar(Me, BarManagerFormRequest, Bar1, Toolbarar)

            dataSet = m_clsClientPCR.getpcrgroupingmaster(CInt(1), "", "", LD_Schema) 'form type
            With leformtype
                ' The popup does not open on its own. Typed text filters rows only inside the
                ' popup.
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.SearchMode = SearchMode.OnlyInPopup
                .Properties.DataSource = LD_Connection.DataSetRet(dataSet, LD_UserID, LD_FC, LD_ConnectionStrings(0), strProcedurename, LD_Schema).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("C_ID", 20, "Form Type"))
                .Properties.Columns.Add(New LookUpColumnInfo("V_Name", 20, "Name"))
                .Properties.DisplayMember = "C_ID"
                ' EditValue returns C_ID, the value column, the same C_ID shown in the box.
                .Properties.ValueMember = "C_ID"
                ' The name column stays bound but is hidden in the popup.
                .Properties.Columns(1).Visible = False
            End With

            ' Mode 2 returns rows with V_CODE and V_DESC columns, bound the same way as the
            ' form-type lookup.
            dataSet = m_clsClientPCR.getpcrgroupingmaster(CInt(2), "", "", LD_Schema) 'request type
            With lerequesttype
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.SearchMode = SearchMode.OnlyInPopup
                .Properties.DataSource = LD_Connection.DataSetRet(dataSet, LD_UserID, LD_FC, LD_ConnectionStrings(0), strProcedurename, LD_Schema).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("V_CODE", 20, "Request Type"))
                .Properties.Columns.Add(New LookUpColumnInfo("V_DESC", 20, "Name"))
                .Properties.DisplayMember = "V_CODE"
                .Properties.ValueMember = "V_CODE"
                .Properties.Columns(1).Visible = False
            End With


        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub BarManagerFormRequest_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerFormRequest.ItemClick
        Dim strChoice As String = e.Item.Name
        ' Because of Option Compare Text, this match ignores case. Any other item name does
        ' nothing.
        If strChoice = CommonConstants.M_tsBtnSave Then
            Call SaveForm()
        ElseIf strChoice = CommonConstants.M_tsBtnClose Then
            Call LDCloseForm()
        End If
    End Sub
    Private Sub LDCloseForm()
        Try
            ' Only a Yes answer closes the form. The MDI menu entry is re-enabled after Close.
            If XtraMessageBox.Show(CommonConstants.M_MsgClose, CommonConstants.M_MsgCaptionPopUp & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                CloseForm = True 'For specifing that Its fully closed
                Me.Close()

                'Set the CheckMenu in MDI Window
                FrmMDIMatrix.mnuPCRGroupMaster.Enabled = True 'MDI BAR
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub SaveForm()
        Dim formtype As Integer = 0
        Dim type As Integer = 0
        Dim rowid As Integer = 0
        Dim SpName As String = String.Empty
        Try
            ' Commits any pending grid cell edit before the save prompt.
            grvwformrequesttype.CloseEditor()

            If XtraMessageBox.Show(CommonConstants.M_MsgSave, CommonConstants.M_MsgCaptionPopUp & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' An empty selection gives 0. A value such as "12" becomes 12 and is sent as "12"
                ' through CStr below. A non-numeric code throws and is reported by the Catch.
                formtype = CInt(leformtype.EditValue)
                type = CInt(lerequesttype.EditValue)

                SpName = m_clsClientPCR.getpcrgroupingmaster(CInt(4), CStr(formtype), CStr(type), LD_Schema)
                ' The command's return value is converted to Integer. A non-numeric result throws
                ' into the Catch.
                rowid = CInt(LD_Connection.ExecuteCommandRet(SpName, LD_Schema))

                ' Reloads the grid so the new pairing appears.
                Call LDToolBarMenus() 'Refresh Button
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This routine has no Try of its own. Its errors reach the Catch blocks of Load and SaveForm,
    ''' which are its two callers.
    ''' </summary>
    Private Sub LDToolBarMenus() 'Refresh Click
        Dim ds As String = String.Empty
        Dim ds1 As String = String.Empty
        ds = m_clsClientPCR.getpcrgroupingmaster(CInt(3), "", "", LD_Schema) 'Grid
        grconformrequesttype.DataSource = LD_Connection.DataSetRet(ds, LD_UserID, LD_FC, LD_ConnectionStrings(0), ds1, LD_Schema).DefaultView
    End Sub

End Class
