' Lets Marketing and IT supervisor users set the email flag on every report row at once from a
' right-click popup over the email column, and commits cell edits to the bound data as soon as an
' editor changes. Pressing F2 while the client code box has focus opens a search dialog whose SQL
' comes from getLDAutomateEmail and is decrypted for Oracle connections. The dialog's delimited
' result fills the client code, name and type boxes. StartForm links the menu bar to its parent
' menu, then runs FomLoad before FillDNFillDisplay. Closing the form disposes it and closes the
' shared gcConn connection.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmLdAutomateEmail
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    Private fileTransfer As CCMFileTransfer

    Private Sub mnuAllYes_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuAllYes.ItemClick
        grdViewPopC("True")
    End Sub


    Private Sub mnuAllNo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuAllNo.ItemClick
        grdViewPopC("False")
    End Sub


    Private Sub grvwKeyDate_MouseDown(sender As Object, e As MouseEventArgs) Handles grvwReportDetail.MouseDown

        ' Only Marketing and IT supervisor users get past this line, which is the reverse of the
        ' rule in grvwFirmDetails_RowClick.
        If Not mCucat = UserTypeConst.Marketing And Not mCucat = UserTypeConst.ITSupervisor Then Return

        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If view.FocusedColumn.Equals(colEmail) Then
                PopUpmnuGrid.ShowPopup(Cursor.Position)
            End If

        End If

    End Sub


    Private Sub RepImgCboEmail_EditValueChanged(sender As Object, e As EventArgs) Handles RepImgCboEmail.EditValueChanged, RepSpinDays.EditValueChanged, RepDateStartDt.EditValueChanged
        ' PostEditor writes the editor's value into the cell, and UpdateCurrentRow commits it to
        ' the data source, so a change is kept without leaving the row; the email, days and start
        ' date editors all share this handler.
        Dim valid As Boolean = grvwReportDetail.PostEditor()

        grvwReportDetail.UpdateCurrentRow()

    End Sub

    Private Sub SetColumnReadOnly(sender As Object, e As CancelEventArgs) Handles grvwReportDetail.ShowingEditor
        ' Setting Cancel blocks the editor only for the report code and report name columns, so
        ' those two stay read-only while other columns can be edited.
        e.Cancel = grvwReportDetail.FocusedColumn.Equals(colReportCode) Or grvwReportDetail.FocusedColumn.Equals(colReportName)

    End Sub


    Private Sub FrmLdAutomateEmail_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)
        gobjNawadb.gcConn.Close()
    End Sub


    Private Sub FrmLdAutomateEmail_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Windows.Forms.Keys.F2 Then
            txtClientCode_MLSearch()
        End If
    End Sub

    Private Sub FrmLdAutoUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        grVwFirmDetails.OptionsBehavior.Editable = False
        grvwReportDetail.OptionsBehavior.Editable = False
        mnuBar_VisibleCCM()
    End Sub

    Private Sub grvwFirmDetails_RowClick(sender As Object, e As RowClickEventArgs) Handles grVwFirmDetails.RowClick

        If e.RowHandle < 0 Then Return
        ' Rows whose operation type is AddNew are skipped.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, _pcOprType).Equals(FeeProcessingType.AddNew) Then
            Return
        End If

        ' Marketing and IT supervisor users get no lookup from a row click.
        If mCucat = UserTypeConst.Marketing Or mCucat = UserTypeConst.ITSupervisor Then Return
        Dim pcRowClick As Object
        Dim code As String

        pcRowClick = grVwFirmDetails.GetRowCellValue(e.RowHandle, _pcClientCode)
        code = ctxtClientCode.Text
        ' The filter uses the text typed in the client code box, not the clicked row's value,
        ' which is passed separately; with "C01" typed the filter is "ClientCode = 'C01'".
        FindIndex(String.Format("ClientCode = '{0}'", code), pcRowClick, False, True)

    End Sub

#Region "***************************************************************************"

    ''' <summary>
    ''' Writes the same value into the email column of every row in the bound view, including rows
    ''' hidden by a grid filter. When no data source is bound, nothing is changed.
    ''' </summary>
    Private Sub grdViewPopC(pin1 As String)

        Dim tempds As Object = grConReportDetail.DataSource
        If tempds Is Nothing Then Return

        grvwReportDetail.BeginUpdate()
        grvwReportDetail.UnselectRow(grvwReportDetail.FocusedRowHandle)
        For Each row As Object In tempds
            ' Stores the text "True" or "False" as given by mnuAllYes or mnuAllNo.
            row.Item(_pcEmail) = pin1
        Next
        grvwReportDetail.EndUpdate()
    End Sub


    Private Sub txtClientCode_MLSearch()
        ' F2 does nothing unless the client code box holds focus and ClientCheck passes.
        If Not ctxtClientCode.ContainsFocus Then Return
        If Not ClientCheck() Then Return

        Dim strSql As String = getLDAutomateEmail(gobjNawadb, 7, "", "", gConType)
        Dim frmSearchData As frmCommonSearch
        Dim pcSplitOutputVal() As String
        If gConType = ConnectionType.OraConnect Then
            ' For Oracle the SQL is decrypted, and only the part before the first
            ' mcBlueBottleSplitVal separator is kept.
            strSql = CommonCryptoEngine.DecryptSql(strSql, gpc)
            Dim strTokens() As String = Split(strSql, mcBlueBottleSplitVal)
            strSql = strTokens(0)
        End If

        frmSearchData = New frmCommonSearch()
        frmSearchData.pcSearchFormCap = 5163020
        With frmSearchData
            .pcColWidth = 967022
            .Height = 348
            .SearchSQL = strSql
            .OrderBy = "ClientCode"
            .SearchFiledsList = "ClientCode"
            .ShowDialog(Me)
        End With

        pcSplitOutputVal = Split(frmSearchData.pcSearchRetString, mcBlueBottleSplitVal)
        frmSearchData.Dispose()
        ' At least three parts (code, name, type) are needed; with fewer the boxes stay as they
        ' were, and parts beyond the third are ignored.
        If pcSplitOutputVal.Length > 2 Then
            SetFormValue(pcSplitOutputVal(0), pcSplitOutputVal(1), pcSplitOutputVal(2))
        End If
    End Sub


    Private Sub ClientVal(Optional ByVal pin1 As String = "a*")
        ' The grid is unbound first, so the earlier rows are gone before the new view is bound.
        grConReportDetail.DataSource = Nothing

        Dim dt As DataTable = Bind_LDAutomateEmail(getClientDT(pin1), gConType)
        grConReportDetail.DataSource = dt.AsDataView

    End Sub

    Private Sub SetFormValue(ptxtValue As String, ptxt As String, ptxt2 As String)

        ctxtClientCode.Text = ptxtValue
        ctxtClientName.Text = ptxt

        ctxtClientType.Text = ptxt2

    End Sub

    Private Sub StartForm()
        Try

            ' The parent menu is set before FomLoad runs.
            mnuBarAutomate.mnuParentFrm = mnuRpt.mnuLDAutomateEmail
            FomLoad()
            FillDNFillDisplay()

        Catch ex As Exception
            Call logErrorInDb(ex, Me)
        End Try
    End Sub

    Private Sub mnuBar_VisibleCCM()

        ' Hides the mnuAllData item.
        mnuBarAutomate.SetBarItemVisibility(mnuBarAutomate.mnuAllData, False)

    End Sub


    Private Sub FomLoad()
        InitializeComboBox()
        LayCtrlAutomation.StyleController = StyleController
        setBlankFormCtrl(grVwFirmDetails)
        SetGridFeatures_Base(grvwReportDetail, True, 4, True)
        FillFirmDetails(Nothing, Nothing)

        fileTransfer = New CCMFileTransfer()

        RegisterFormClosing(Of LDAutomateEmail)(Me)

    End Sub

    Private Sub InitializeComboBox()

        ' The handler is attached with AddHandler rather than Handles, so each call adds another
        ' subscription; FomLoad is its only caller here.
        AddHandler RepChkSelect.CheckedChanged, AddressOf RepChkSelect_CheckedChanged

    End Sub


#End Region


End Class
