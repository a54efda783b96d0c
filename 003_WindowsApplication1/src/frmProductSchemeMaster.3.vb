' Shows one product scheme record in read-only form. On load, the form builds its toolbar and
' calls Fillstates. If objdsselect has rows, the first cell of its first row is passed to
' getSchemes, which fills the header controls, and then fillgrvwdetails flattens the five grids
' into delimited strings kept in private fields. The two lookup editors load their own item lists
' when their window handles are created. Load ends by disabling every input and making the grids
' non-editable. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These five strings are written only by fillgrvwdetails. Each one holds a grid's rows: cells
    ''' are separated by constVbSaperator and rows end with constVbNewLine.
    ''' </summary>
    Private newstrProductTradeplatformDetail As String
    Private newstrProductDpcharge As String
    Private newstrProductDpCreditAcc As String
    Private newstrProductEmail As String
    Private newstrProductSms As String
    Dim ldXferDataToolbar As LDToolBar
    ''' <summary>
    ''' Only the first column of the first row is read here, in Load, where it becomes the scheme
    ''' key passed to getSchemes.
    ''' </summary>
    Dim objdsselect As DataTable
    Dim tempcls As LDcommonFunctions

    ''' <summary>
    ''' getLDProductSchemeMaster is called here with mode 3 and a scheme key to fetch the record,
    ''' with mode 4 to feed the firm type list, and with mode 5 to feed the account type list.
    ''' </summary>
    Dim objclsLdmasterdetails As TORVEDOR.clsLdmasterdetails

    Private Sub getSchemes(ByVal Schemes As String)
        Try
            Dim stritems As String = ""
            Dim stritems1 As String = ""
            ' In Visual Basic, a String compared with Nothing also matches an empty string, so an
            ' empty key also exits before any service call.
            If Schemes = Nothing Then Exit Sub
            stritems = objclsLdmasterdetails.getLDProductSchemeMaster(constUserID, 3, "", Schemes, constWebServiceTimeOut)
            Dim objdstcode = fillLookUp(stritems, constring, constClientCode, servicename(0), stritems1, constWebServiceTimeOut)
            ' A missing or empty result exits quietly and leaves every control as it was.
            If objdstcode Is Nothing Then Exit Sub
            If objdstcode.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Only row 0 is used; any extra rows returned are ignored.
            ctxtProductCode.Text = Trim(objdstcode(0)(partycode).ToString())
            ctxtProductName.Text = Trim(CStr(objdstcode(0)(partyname).ToString()))

            ' EditValue is set to the plain text value, which matches the lookups because their
            ' ValueMember is the same text column.
            leAccountType.EditValue = objdstcode(0)(ProductAccountType).ToString().Trim()
            lefirmType.EditValue = objdstcode(0)(ProductFirmType).ToString().Trim()
            ' The text is assigned before the null test. A DBNull converts to an empty string, so
            ' the box shows blank and the checkbox is cleared.
            ntxtSubscription.Text = objdstcode(0)(Subscription).ToString()
            If objdstcode(0)(Subscription) Is Nothing OrElse IsDBNull(objdstcode(0)(Subscription)) Then
                chkSubscription.Checked = False
            Else
                chkSubscription.Checked = True
            End If
            ' An exception from any assignment here goes to the Catch, so fields later in this
            ' block keep their earlier values.
            ctxtValidityPeriod.Text = objdstcode(0)(ValidityPeriod)
            ddpFromdate.EditValue = objdstcode(0)(FromDate)
            ddpTodate.EditValue = objdstcode(0)(ToDate)
            ' Only a value equal to 1 checks the box. For example, 1 gives Checked and 0 gives
            ' unchecked.
            If objdstcode(0)(ReversalChargesYN) = 1 Then
                chkReversal.Checked = True
            Else
                chkReversal.Checked = False
            End If
            If objdstcode(0)(SendToMarginYN) = 1 Then
                chkSendToMargin.Checked = True
            Else
                chkSendToMargin.Checked = False
            End If
        Catch ex As Exception
            LD_ErrorSave(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Each string is reset to empty before its loop, so calling this method again rebuilds the
    ''' strings instead of appending to them. For example, two trade-platform rows give code, name,
    ''' reversal charges and firm type joined by separators, then a newline, twice.
    ''' </summary>
    Public Sub fillgrvwdetails()
        Dim grview2 As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grview As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grv As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grves As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grvesms As DevExpress.XtraGrid.Views.Grid.GridView

        grview2 = grvwTradePlatform
        newstrProductTradeplatformDetail = ""
        For i = 0 To grview2.RowCount - 1
            ' ToString is called on every cell read, so each cell must hold a value. An empty cell
            ' raises an exception, which this method does not catch; Load's Try handles it.
            newstrProductTradeplatformDetail += grview2.GetRowCellValue(i, DPSchemeCode).ToString().Trim() + constVbSaperator
            newstrProductTradeplatformDetail += grview2.GetRowCellValue(i, DPSchemeName).ToString().Trim() + constVbSaperator

            ' Only the trade-platform string carries reversal charges in its third field. The DP
            ' scheme string puts DpTrxType there, and the charge string puts DpType.
            newstrProductTradeplatformDetail += grview2.GetRowCellValue(i, reversalcharges).ToString().Trim() + constVbSaperator
            newstrProductTradeplatformDetail += grview2.GetRowCellValue(i, CSFirmType).ToString().Trim() & constVbNewLine
        Next
        grview2 = Nothing

        grview = grvwDpscheme
        newstrProductDpcharge = ""
        For i = 0 To grview.RowCount - 1
            newstrProductDpcharge += grview.GetRowCellValue(i, DPSchemeCode).ToString().Trim() + constVbSaperator
            newstrProductDpcharge += grview.GetRowCellValue(i, DPSchemeName).ToString().Trim() + constVbSaperator
            newstrProductDpcharge += grview.GetRowCellValue(i, DpTrxType).ToString().Trim() + constVbSaperator
            newstrProductDpcharge += grview.GetRowCellValue(i, CSFirmType).ToString().Trim() & constVbNewLine
        Next
        grview = Nothing

        grv = grvwCharge
        newstrProductDpCreditAcc = ""
        For i = 0 To grv.RowCount - 1
            newstrProductDpCreditAcc += grv.GetRowCellValue(i, DPSchemeCode).ToString().Trim() + constVbSaperator
            newstrProductDpCreditAcc += grv.GetRowCellValue(i, DPSchemeName).ToString().Trim() + constVbSaperator
            newstrProductDpCreditAcc += grv.GetRowCellValue(i, DpType).ToString().Trim() + constVbSaperator
            newstrProductDpCreditAcc += grv.GetRowCellValue(i, CreditGL).ToString().Trim() + constVbSaperator
            newstrProductDpCreditAcc += grv.GetRowCellValue(i, CSFirmType).ToString().Trim() + constVbSaperator
            ' SendYN is appended as the grid returns it, without ToString or Trim, unlike the
            ' matching field in the email and SMS strings.
            newstrProductDpCreditAcc &= grv.GetRowCellValue(i, SendYN) + constVbNewLine

        Next
        grv = Nothing

        ' The email and SMS strings use the same five fields in the same order: code, transaction
        ' code, code value, firm type and SendYN.
        grves = grvwEmail
        newstrProductEmail = ""
        For i = 0 To grves.RowCount - 1
            newstrProductEmail += grves.GetRowCellValue(i, DPSchemeCode).ToString().Trim() + constVbSaperator
            newstrProductEmail += grves.GetRowCellValue(i, DpTrxCode).ToString().Trim() + constVbSaperator
            newstrProductEmail += grves.GetRowCellValue(i, CODEVALUE).ToString().Trim() + constVbSaperator
            newstrProductEmail += grves.GetRowCellValue(i, CSFirmType).ToString().Trim() + constVbSaperator
            newstrProductEmail += grves.GetRowCellValue(i, SendYN).ToString().Trim() & constVbNewLine
        Next
        grves = Nothing

        grvesms = grvwSms
        newstrProductSms = ""
        For i = 0 To grvesms.RowCount - 1
            newstrProductSms += grvesms.GetRowCellValue(i, DPSchemeCode).ToString().Trim() + constVbSaperator
            newstrProductSms += grvesms.GetRowCellValue(i, DpTrxCode).ToString().Trim() + constVbSaperator
            newstrProductSms += grvesms.GetRowCellValue(i, CODEVALUE).ToString().Trim() + constVbSaperator
            newstrProductSms += grvesms.GetRowCellValue(i, CSFirmType).ToString().Trim() + constVbSaperator
            newstrProductSms += grvesms.GetRowCellValue(i, SendYN).ToString().Trim() & constVbNewLine
        Next
        grvesms = Nothing

    End Sub

    ''' <summary>
    ''' The DataSource test makes the list and its column load only once, even if the handle is
    ''' created again.
    ''' </summary>
    Private Sub lefirmType_HandleCreated(sender As Object, e As EventArgs) Handles lefirmType.HandleCreated
        Dim stritem As String = ""
        Dim stritem1 As String = ""
        Try
            With lefirmType
                If .Properties.DataSource Is Nothing Then
                    stritem = objclsLdmasterdetails.getLDProductSchemeMaster(constUserID, 4, "", "", constWebServiceTimeOut)
                    ' If fillLookUp returns Nothing, DefaultView throws, and the error is logged
                    ' without a form reference.
                    .Properties.DataSource = fillLookUp(stritem, constring, constClientCode, servicename(0), stritem1, constWebServiceTimeOut).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(FirmType, 15))
                    ' DisplayMember and ValueMember are both FirmType, so EditValue is the firm
                    ' type text itself.
                    .Properties.DisplayMember = FirmType
                    .Properties.ValueMember = FirmType
                    .Properties.ShowPopupShadow = False
                End If
            End With
        Catch ex As Exception
            LD_ErrorSave(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This follows the same once-only pattern as the firm type lookup, but uses mode 5 and the
    ''' userlevetype column.
    ''' </summary>
    Private Sub leAccountType_HandleCreated(sender As Object, e As EventArgs) Handles leAccountType.HandleCreated
        Dim stritem As String = ""
        Dim stritem1 As String = ""
        Try
            With leAccountType
                If .Properties.DataSource Is Nothing Then
                    stritem = objclsLdmasterdetails.getLDProductSchemeMaster(constUserID, 5, "", "", constWebServiceTimeOut)
                    .Properties.DataSource = fillLookUp(stritem, constring, constClientCode, servicename(0), stritem1, constWebServiceTimeOut).DefaultView
                    Dim col2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(userlevetype, 10))
                    .Properties.DisplayMember = userlevetype
                    .Properties.ValueMember = userlevetype
                    .Properties.ShowPopupShadow = False
                End If
            End With
        Catch ex As Exception
            LD_ErrorSave(ex, Nothing)
        End Try
    End Sub

    Private Sub frmProductSchemeMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' The close button is disabled before the Try, so a failure there is not caught by this
    ''' handler.
    ''' </summary>
    Private Sub frmProductSchemeMaster_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        tempcls.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim ButtonList As New ArrayList
            Dim checksecurity As String = ""
            With ButtonList
                ' These six buttons are the only ones handed to LD_ToolBar for this form.
                .Add(enumNewButton) : .Add(enumSaveButton) : .Add(enumDeleteButton) : .Add(enumRefreshButton) : .Add(enumCloseButton) : .Add(enumQueryBrowser)
            End With
            ldXferDataToolbar.LD_ToolBar(Me, brMainMenu, Bar1, ButtonList)
            Fillstates()
            ' The header is filled before the grids are flattened. With no rows, both steps are
            ' skipped, but styling and disabling still run.
            If objdsselect.Rows.Count <> 0 Then
                getSchemes(objdsselect.Rows(0).Item(0))
                fillgrvwdetails()
            End If
            LD_setStyliesForGrid(grvwTradePlatform)
            LD_setStyliesForGrid(grvwDpscheme)
            LD_setStyliesForGrid(grvwCharge)
            LD_setStyliesForGrid(grvwEmail)
            LD_setStyliesForGrid(grvwSms)
            ' After filling, every input is disabled and every grid is made non-editable, so the
            ' loaded values are for display only.
            ctxtProductCode.Enabled = False
            ctxtProductName.Enabled = False
            ctxtValidityPeriod.Enabled = False
            ntxtSubscription.Enabled = False
            leAccountType.Enabled = False
            lefirmType.Enabled = False
            chkReversal.Enabled = False
            chkSendToMargin.Enabled = False
            chkSubscription.Enabled = False
            ddpFromdate.Enabled = False
            ddpTodate.Enabled = False
            grvwTradePlatform.OptionsBehavior.Editable = False
            grvwDpscheme.OptionsBehavior.Editable = False
            grvwCharge.OptionsBehavior.Editable = False
            grvwEmail.OptionsBehavior.Editable = False
            grvwSms.OptionsBehavior.Editable = False

        Catch ex As Exception
            LD_ErrorSave(ex, Me)
        End Try
    End Sub

End Class
