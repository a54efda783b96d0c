' Keeps controls on other client-detail panels in step with this panel's editors while a record is
' being modified, and fills lookup editors with reference data the first time they are needed. The
' mirroring handlers act only when pCurrentMode(16) equals CCommon.MODE_MODIFY, and they copy
' values into the spec grids and FATCA editors held by pClientDetails. Each lookup loader runs
' only while the editor's DataSource is Nothing, so an editor is queried at most once until its
' source is cleared. The loaders build a query, optionally log and encrypt it when RND_DISPLAY is
' 1, fetch rows through CCMOraFetch and bind the DefaultView. Option Compare Text makes string
' comparisons in this file, such as the empty-text test, case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Commands
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtfhkraentity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraentity.Validating
        ' Each grid is written only if its panel has loaded. The target is the last row, RowCount
        ' - 1, which is -1 when a grid has no rows.
        If pCurrentMode(16) = CCommon.MODE_MODIFY Then
            If pClientDetails.blnSpecDetailsLoaded Then pClientDetails.loUsrSpecDetails.grvwcdd.SetRowCellValue(pClientDetails.loUsrSpecDetails.grvwcdd.RowCount - 1, LEGAL_ENTITY, ctxtfhkraentity.Text.Trim())
            If pClientDetails.blnSpecOtherLoaded Then pClientDetails.loUsrSpecDetails.grvwcddother.SetRowCellValue(pClientDetails.loUsrSpecDetails.grvwcddother.RowCount - 1, LEGAL_ENTITY, ctxtfhkraentity.Text.Trim())
        End If

        Dim lcQuery As String = ""
        Dim lcWhere As String = ""

        Try
            ' The NSDL income lookup is filled from here only while it has no data source, so
            ' later validations neither query again nor add duplicate columns.
            With pClientDetails.loUsrNSDLDetails.lensdlannualincome
                If .Properties.DataSource Is Nothing Then
                    lcQuery += ""

                    If pClientDetails.loUsrKRADetails.ctxtfhkraentity.Text = "" Then
                        lcQuery += ""
                    Else
                        lcQuery += ""
                    End If

                    ' With RND_DISPLAY at 1, a random value is appended after an SQL comment
                    ' opener. The query is logged in plain text before it is encrypted, and the
                    ' same flag is then passed on to CCMOraFetch.
                    If RND_DISPLAY = 1 Then
                        pRandom = Rnd()
                        lcQuery += " /*" & pRandom
                        Logger.WriteLog(LogCategory.Debug, " ----> " & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                    End If

                    .Properties.Columns.Add(New LookUpColumnInfo("", 40, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo("", 2, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo("", 40, ""))
                    ' The returned table's DefaultView becomes the list source. The columns are
                    ' added first and the member names are set right after binding.
                    .Properties.DataSource = CCMOraFetch(lcQuery, CCommon.g_ccmdb, CCommon.g_ccmuser, CCommon.g_ccmschemas(0), lcWhere, RND_DISPLAY).DefaultView
                    .Properties.DisplayMember = ""
                    .Properties.ValueMember = ""
                    .Properties.ShowPopupShadow = False
                    ' BestFit runs after the data is bound, so the column widths are sized to the
                    ' loaded rows.
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub leCorrAddressType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leCorrAddressType.Validating
        ' Both the text and EditValue are copied, so the FATCA editor shows and holds the same
        ' selection.
        If pCurrentMode(16) = CCommon.MODE_MODIFY Then
            pClientDetails.loUsrFATCADet.leFatcaAddressType.Text = leCorrAddressType.Text
            pClientDetails.loUsrFATCADet.leFatcaAddressType.EditValue = leCorrAddressType.EditValue
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next both write to leFatcaSHAddressType. Whichever editor validates
    ''' last decides its value.
    ''' </summary>
    Private Sub lethCorrAddressType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lethCorrAddressType.Validating
        If pCurrentMode(16) = CCommon.MODE_MODIFY Then
            pClientDetails.loUsrFATCADet.leFatcaSHAddressType.Text = lethCorrAddressType.Text
            pClientDetails.loUsrFATCADet.leFatcaSHAddressType.EditValue = lethCorrAddressType.EditValue
        End If
    End Sub

    Private Sub leshCorrAddressType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leshCorrAddressType.Validating
        If pCurrentMode(16) = CCommon.MODE_MODIFY Then
            pClientDetails.loUsrFATCADet.leFatcaSHAddressType.Text = leshCorrAddressType.Text
            pClientDetails.loUsrFATCADet.leFatcaSHAddressType.EditValue = leshCorrAddressType.EditValue
        End If
    End Sub

    ''' <summary>
    ''' One body serves both prefix editors through the Handles list. It reaches Properties on the
    ''' untyped sender by late binding, and each editor loads its own list once.
    ''' </summary>
    Private Sub leckpoaprefix_HandleCreated(sender As Object, e As EventArgs) Handles leckpoaprefix.HandleCreated, leckgurprefix.HandleCreated
        Dim lcQuery As String = ""
        Dim lcWhere As String = ""

        Try
            If sender.Properties.DataSource Is Nothing Then
                lcQuery += Globals.RefTableQuery

                If 1 = 1 Then
                    ' Only AUSP group rows are kept, minus any whose Validiy_Period is 'L', sorted
                    ' by group and then ref code.
                    lcQuery += " WHERE a.Group_Code = 'AUSP' AND a.Validiy_Period <> 'L' ORDER BY a.Group_Code, a.Ref_Code "
                End If

                If RND_DISPLAY = 1 Then
                    pRandom = Rnd()
                    lcQuery += " /*" & pRandom
                    Logger.WriteLog(LogCategory.Debug, " ----> " & lcQuery)
                    lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                End If

                sender.Properties.DataSource = CCMOraFetch(lcQuery, CCommon.g_ccmdb, CCommon.g_ccmuser, CCommon.g_ccmschemas(0), lcWhere, RND_DISPLAY).DefaultView
                sender.Properties.Columns.Add(New LookUpColumnInfo("REF_DESC", 10, "Address Type"))
                sender.Properties.DisplayMember = "REF_DESC"
                ' Display and value members are both REF_DESC, so the editor's EditValue is the
                ' description text rather than a code.
                sender.Properties.ValueMember = "REF_DESC"
                ' The text box is hidden, so users can only pick from the list and cannot type.
                sender.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                sender.Properties.ShowPopupShadow = False
                sender.Properties.SearchMode = SearchMode.AutoComplete
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    'gender codes
    Private Sub lefhkragender_HandleCreated(sender As Object, e As EventArgs) Handles lefhkragender.HandleCreated
        Dim lcQuery As String = ""
        Dim lcWhere As String = ""

        Try
            ' Gender rows use the same loading pattern but are sorted by Ref_Srno, so the list
            ' follows the table's own sequence.
            If lefhkragender.Properties.DataSource Is Nothing Then

                lcQuery += Globals.RefTableQuery

                If 1 = 1 Then
                    lcQuery += " WHERE a.Group_Code = 'GNDR' AND a.Validiy_Period <> 'L' ORDER BY a.Ref_Srno "
                End If

                If RND_DISPLAY = 1 Then
                    pRandom = Rnd()
                    lcQuery += " /*" & pRandom
                    Logger.WriteLog(LogCategory.Debug, " ----> " & lcQuery)
                    lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPTION_KEY>")
                End If

                With lefhkragender
                    .Properties.DataSource = CCMOraFetch(lcQuery, CCommon.g_ccmdb, CCommon.g_ccmuser, CCommon.g_ccmschemas(0), lcWhere, RND_DISPLAY).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("REF_DESC", 10, "Gender Description"))
                    .Properties.DisplayMember = "REF_DESC"
                    .Properties.ValueMember = "REF_DESC"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    ' Pressing Space closes the open popup and accepts the highlighted entry.
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                End With

            End If

        Catch ex As Exception
            ' Any failure in building, fetching or binding is passed to HandleException with no
            ' extra context, leaving the editor unbound so a later handle creation tries again.
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
