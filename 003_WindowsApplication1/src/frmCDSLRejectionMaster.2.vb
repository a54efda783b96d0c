' Maintains rejection reason codes for either the CDSL or the NSDL depository, picking menu
' parent, caption, link name and role names by depository. Construction runs InitializeComponent,
' optionally assigns the depository, then OnInitialize, which creates the helper that fills the
' display and supplies the base query. Save, delete, find and browse are delegated to that helper,
' and saves and deletes reload data through GetAllData. DisplayRecord narrows the helper's query
' to one code and copies the result into the edit fields. Keystrokes in both fields pass through a
' tag-driven validation rule.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Public Class frmCDSLRejectionMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Only assigned in FillDNFillDisplay, so GetDisplayQuery and the operation methods need that
    ''' call to have run first.
    ''' </summary>
    Private moHelper As ClsCDSLRejectionMaster_Helper = Nothing

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        OnInitialize()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        InitializeComponent()
        ' The depository is assigned before OnInitialize, whose caption and menu parent are chosen
        ' through GetProperValue.
        AssignCurrentDp(pCurrentDp)
        OnInitialize()
    End Sub

#End Region

#Region " Base Form Events "

    Public Sub OnInitialize()
        Me.mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, CType(frmMenu.MnuCDSLRejectioMaster, Object), CType(frmMenu.mnuNSDLRejectionMast, Object))
        FillDNFillDisplay()
        Me.Text = GetProperValue(Nothing, "CDSL Rejection Reason Master", "NSDL Rejection Reason Master")
        Me.MeReason.Enabled = False
    End Sub

    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        ' The returned query string is discarded here.
        Me.GetDisplayQuery(2)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' Each call replaces the helper with a fresh one bound to this form.
        moHelper = New ClsCDSLRejectionMaster_Helper(Me)
        moHelper.FillDnFillDisplay_Helper()
    End Sub

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        GetDisplayQuery = moHelper.getDisplayQuery_Helper
    End Function

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim drNew As DataRow
        Dim lcRejectionCode As String
        drNew = grVWAllData.GetFocusedDataRow()
        If drNew Is Nothing Then Exit Sub
        lcRejectionCode = drNew.Item("RejectionCode").ToString
        ' Keeps the edit panel on the row focused in the grid. Nothing is done when no data row
        ' is focused.
        FindIndex(String.Format(" RejectionCode = '{0}' ", lcRejectionCode), Nothing, True, True)
    End Sub

    Private Function GetLink() As String
        Return GetProperValue("", "cmcdsllink", "cmnsdllink")
    End Function

    'Display Record for movenext/move previous/movefirst/movelast and private methods
    Public Sub DisplayRecord(Optional ByVal LnStr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lcSQLStr As String = ""
        Dim loTable As DataTable

        ' With rows in moDataTable the query is limited to the code in row LnStr, which must be a
        ' valid index; with none it runs unfiltered and the first returned row is shown.
        lcSQLStr += Me.GetDisplayQuery(2)

        If moDataTable.Rows.Count > 0 Then
            ' Option Compare Text makes this comparison ignore case.
            If GetLink() = "cmcdsllink" Then
                ' Doubling quotes keeps the code inside the SQL literal, e.g. O'K becomes 'O''K'.
                lcSQLStr += " where tblrejectionmast.nrejectioncode= '" + moDataTable.Rows(LnStr).Item("RejectionCode").ToString.Replace("'", "''") + "' "
            Else
                lcSQLStr += " where tblrejreason.crejectioncode= '" + moDataTable.Rows(LnStr).Item("RejectionCode").ToString.Replace("'", "''") + "' "
            End If
        End If
        loTable = New DataTable
        loTable = generalmodule.GetDataTable(lcSQLStr)

        ' An empty result leaves the fields holding their previous values.
        If loTable.Rows.Count = 0 Then

        Else
            Me.cTxtRejectionCode.Text = loTable.Rows(0).Item("RejectionCode")
            Me.MeReason.Text = loTable.Rows(0).Item("Description")
        End If

    End Sub

    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        Me.cTxtRejectionCode.Focus()

    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' The code is locked while editing, so only the reason can change.
        Me.cTxtRejectionCode.Enabled = False
        Me.MeReason.Focus()

    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        ' Deletion runs through the same save helper, then reloads the data.
        moHelper.GetSave_Helper()
        GetAllData()
        CommonAfterOperation(Nothing)


    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave

        ' Yes saves and reloads, No only finishes the operation, and any other answer leaves the
        ' form untouched.
        If Me.mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            moHelper.GetSave_Helper()
            GetAllData()
            CommonAfterOperation(Nothing)
        ElseIf Me.mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(Nothing)
        End If



    End Sub


    Public Sub frmFind() Implements IZensatroOperation.frmFind
        moHelper.GetFind_Helper()

    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        moHelper.GetBrowse_Helper()

    End Sub


    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub


    Public Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' A depository other than CDSL or NSDL falls to Case Else, so the function returns
        ' Nothing.
        Select Case CurrentDp
            Case CCMDPBase.Depository.CDSL
                Return New CCMRole("CDSLRejectionMasterAdd", "CDSLRejectionMasterEdit", "CDSLRejectionMasterDel", Me)
            Case CCMDPBase.Depository.NSDL
                Return New CCMRole("NSDLRejectionMasterAdd", "NSDLRejectionMasterEdit", "NSDLRejectionMasterDel", Me)
            Case Else
        End Select
    End Function

    Private Sub MeReason_KeyDown(sender As Object, e As KeyEventArgs) Handles MeReason.KeyDown

    End Sub

    Private Sub cTxtRejectionCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtRejectionCode.KeyPress
        Try
            Dim isvalid As Boolean
            Dim objValidation As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
            ' The rule is selected by the control's tag. Replacing a rejected key with ChrW(0)
            ' drops the keystroke, and any error goes to CatchOperations instead of escaping the
            ' handler.
            isvalid = objValidation.Validate(Me, e.KeyChar, CType(sender.properties.tag, String), "Validation", False)
            If isvalid = False Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub MeReason_Properties_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MeReason.Properties.KeyPress
        Try
            Dim isvalid As Boolean
            Dim objValidation As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
            ' Same filtering as the code field, using the tag on the reason editor.
            isvalid = objValidation.Validate(Me, e.KeyChar, CType(sender.properties.tag, String), "Validation", False)
            If isvalid = False Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

End Class
