' Saves sub-product records, runs the sub-product search and checks each entry field as the user
' leaves it. SaveSubProduct asks Yes/No/Cancel. On Yes it checks the code, name and product code,
' builds an ordered list of column fragments for LD_Database.LD_InsertData, and on success reloads
' the saved record in view mode. The field lastState ("NEW", "EDIT" or "CANCEL") decides which
' Leave checks run, and a True blnCodeValue skips every Leave check. Option Compare Text makes
' string tests ignore case, so a caption of "View" matches "VIEW".
Option Compare Text

Imports DevExpress.Utils.Frames
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraEditors
Imports System.Web
Imports Oracle.ManagedDataAccess.Client
Imports LdSchil
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Web.UI

Partial Public Class FrmSubProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim LD_ToolBar As WindowsApplication1.LDToolBar
    ''' <summary>
    ''' Rows of the sub-product grid. The Cancel branch reads column 0 of a row as the code to show
    ''' again.
    ''' </summary>
    Private dtSubProductGrid As DataTable
    Dim lD_CommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Form mode. The name, product and date checks run in "NEW" or "EDIT", the code check only in
    ''' "NEW", and both No and Cancel set it to "CANCEL".
    ''' </summary>
    Dim lastState As String

    ''' <summary>
    ''' While True, each Leave handler returns at once without checking. leProductCode_LostFocus
    ''' does not test it.
    ''' </summary>
    Dim blnCodeValue As Boolean
    ''' <summary>
    ''' Builds the SQL for sub-products: argument 4 gives the search listing and argument 5 the
    ''' lookup of one code.
    ''' </summary>
    Dim objMasters_other As TORVEDOR.clsMasterother
#Region "Form Events"


    Private Sub SaveSubProduct() Handles Me.SaveRequested
        ' Yes checks the fields and inserts. No re-enables editing and keeps the typed values.
        ' Cancel clears the form and shows the focused grid row again.
        Select Case XtraMessageBox.Show(Common.cs_mag_save, Cnst + Text, MessageBoxButtons.YesNoCancel)
            Case MsgBoxResult.Yes
                ' The code is checked first, and each failed check exits before the wait form
                ' opens.
                If ClsCmmn.chkIsNullOrEmptyString(ctxtSubProductcode.Text.Trim()) = True Then
                    XtraMessageBox.Show(eTrail.MessageManager.msginvalidcode, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSubProductcode.Focus()
                    Exit Sub
                Else
                    If ctxtSubProductName.Text.Trim() <> Nothing Then
                        ' A string compared with Nothing in VB is compared with "", so
                        ' Substring(0, 1) here always has at least one character. For example, the
                        ' name "7up" is rejected because "7" is numeric.
                        If IsNumeric((ctxtSubProductName.Text.Trim()).Substring(0, 1)) Then
                            XtraMessageBox.Show(eTrail.MessageManager.msginvalidnumericname, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtSubProductName.Focus()
                            Exit Sub
                        End If
                    End If
                    If ClsCmmn.chkIsNullOrEmptyString(ctxtSubProductName.Text.Trim()) = True Then
                        XtraMessageBox.Show(eTrail.MessageManager.msginvalidname, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtSubProductName.Focus()
                        Exit Sub
                    Else
                        If leProductCode.Text.Trim() <> Nothing Then
                            ' Only the first character of the trimmed product code is passed to
                            ' the empty-string check, and a failure shows the numeric-name
                            ' message.
                            If ClsCmmn.chkIsNullOrEmptyString((leProductCode.Text.Trim).Substring(0, 1)) = True Then
                                XtraMessageBox.Show(eTrail.MessageManager.msginvalidnumericname, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                leProductCode.Focus()
                                Exit Sub
                            End If
                        End If
                        ' The wait form stays up only during the insert and is closed before any
                        ' result message.
                        WaitForm.Instance("Please wait...", Me) = True
                        Dim arrItemDetails As ArrayList = New ArrayList
                        ' Entries go in a fixed order: "true", then flag, code, name, product
                        ' code, start date, end date, approver and remarks. Each text entry is a
                        ' column marker plus =' and the trimmed value, so the code ABC becomes
                        ' pcProductSubCode='ABC.
                        With arrItemDetails
                            .Add("true")
                            .Add("pcFlag='" & lastState)
                            .Add("pcProductSubCode='" & ctxtSubProductcode.Text.Trim())
                            .Add("pcSubProdName='" & ctxtSubProductName.Text.Trim())
                            .Add("pcProductCode='" & leProductCode.Text.Trim())
                            ' A blank date sends the literal Null in place of a To_Date fragment
                            ' built with the cnOraDate format.
                            If dtxtStartDate.Text = "" Or IsDBNull(dtxtStartDate.Text) = True Then
                                .Add("Null")
                            Else
                                .Add("To_Date('" & dtxtStartDate.DateTime.ToString(cnOraDate))
                            End If
                            If dtxtEndDate.Text = "" Or IsDBNull(dtxtEndDate.Text) = True Then
                                .Add("Null")
                            Else
                                .Add("To_Date('" & dtxtEndDate.DateTime.ToString(cnOraDate))
                            End If
                            .Add("pcUpdateAppBy='" & ctxtApprovedBy.Text.Trim())
                            .Add("pcremarks='" & ctxtRemarks.Text.Trim())
                        End With
                        ' The first two characters of the result are a status code compared with
                        ' eTrail.ERROR_RETURN, and the message text follows them.
                        Dim MsgString As String = LD_Database.LD_InsertData(eTrail.TableName.subproductmaster, arrItemDetails, enCnst, enUserCode, enFnYr(0), 1)
                        WaitForm.Instance("", Nothing) = False
                        Dim msgSplit() As String = Split(MsgString, enMsgDelimiter)
                        If MsgString.Substring(0, 2) = eTrail.ERROR_RETURN Then
                            ' On error, only the part before enMsgDelimiter is shown, minus the
                            ' two-character status.
                            XtraMessageBox.Show(msgSplit(0).Substring(2), Cnst + Text, MessageBoxButtons.OK)
                        Else
                            XtraMessageBox.Show(MsgString.Substring(2), Cnst + Text, MessageBoxButtons.OK)
                            arrItemDetails.Clear()
                            ' The code is saved before LD_ClearData empties the controls, so
                            ' FillDisplayMode can reload that record.
                            Dim pcSavedCode As String = ctxtSubProductcode.Text.Trim()
                            LD_ClearData()
                            FillDisplayMode(pcSavedCode)
                            ctrlProperty()
                            LD_ToolBar.LD_EnableDisableToolBar(brMainMenu, "VIEW")
                            lD_CommonFunctions.LD_EnableChange(Me, False)
                            DNFillDisplay.Enabled = True
                        End If
                    End If
                End If
            Case MsgBoxResult.No
                lD_CommonFunctions.LD_EnableChange(Me, True)
                ' The code box becomes editable again only for a new record, so an existing
                ' record's key stays locked.
                ctxtSubProductcode.Enabled = IIf(lastState = "NEW", True, False)
                lastState = "CANCEL"
            Case MsgBoxResult.Cancel
                lastState = "CANCEL"
                lD_CommonFunctions.LD_ClearControls(Me)
                lD_CommonFunctions.LD_EnableChange(Me, False)
                ' Enables every toolbar item except VIEW.
                For Each li As Object In brMainMenu.Items
                    If li.Caption = "VIEW" Then
                        li.Enabled = False
                    Else
                        li.Enabled = True
                    End If
                Next
                LD_ClearData()
                ' With rows present, the focused data row is shown again, or row 0 if no row is
                ' focused (negative index). With an empty grid nothing is shown.
                If dtSubProductGrid.Rows.Count > 0 Then
                    Dim nrowindex As Integer = grVwSubProduct.GetFocusedDataSourceRowIndex()
                    If nrowindex >= 0 Then
                        DNFillDisplay.Position = grVwSubProduct.GetFocusedDataSourceRowIndex
                        FillDisplayMode(dtSubProductGrid.Rows(nrowindex).Item(0).ToString())
                    Else
                        DNFillDisplay.Position = 0
                        FillDisplayMode(dtSubProductGrid.Rows(0).Item(0).ToString())
                    End If
                    ctrlProperty()
                End If
                DNFillDisplay.Enabled = True
        End Select
    End Sub

    Private Sub SearchSubProduct() Handles Me.SearchRequested
        Dim rCommonSearch As New frmCommonSearch
        rCommonSearch.pcSearchFormCap = "SUBPRODUCT SEARCH"
        Dim pcSearchSQL As String = ""
        ' For group code "61" the SQL is decrypted with the company code, and only the text before
        ' enMsgDelimiter is kept.
        pcSearchSQL = objMasters_other.getSubProductMaster(enCmpCode, 4, "", enGpCode)
        If enGpCode = "61" Then
            pcSearchSQL = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSearchSQL, enCmpCode)
            Dim msgSplit() As String = Split(pcSearchSQL, enMsgDelimiter)
            pcSearchSQL = msgSplit(0)
        End If
        enSearchString = ""
        With rCommonSearch
            .pcColWidth = "200,200"
            .Height = 348
            .SearchSQL = pcSearchSQL
            .OrderBy = "SubProduct_Code"
            .SearchFiledsList = "SubProduct Code,SubProduct Name"
            .ShowDialog(Me)
        End With
        ' The dialog's return string is split on Cnst, and its first part is used as the chosen
        ' sub-product code.
        Dim pcValue() As String = Split(rCommonSearch.pcSearchRetString, Cnst)
        FillDisplayMode(pcValue(0))
        ' A position of 0 means the row is found by searching the Subproduct_Code column, and
        ' Integer.MinValue (not found) leaves focus unchanged. Any other position drives both the
        ' navigator and the grid focus directly.
        If rCommonSearch.pnNetPosition = 0 Then
            Dim dtIndex As Integer = ClsCmmn.LD_SearchGrid(grVwSubProduct, "Subproduct_Code", pcValue(0))
            If dtIndex <> Integer.MinValue Then grVwSubProduct.FocusedRowHandle = dtIndex
        Else
            DNFillDisplay.Position = rCommonSearch.pnNetPosition
            grVwSubProduct.FocusedRowHandle = rCommonSearch.pnNetPosition
        End If
    End Sub

#End Region

#Region "ctrl focus"

    Private Sub dtxtStartDate_Leave(sender As Object, e As EventArgs) Handles dtxtStartDate.Leave
        If blnCodeValue Then Exit Sub
        ' In NEW or EDIT mode a blank start date shows a message and takes focus back.
        If lastState = "NEW" Or lastState = "EDIT" Then
            If dtxtStartDate.Text.Trim() = "" Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidStartDate, Cnst + Text, MessageBoxButtons.OK)
                dtxtStartDate.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub dtxtEndDate_Leave(sender As Object, e As EventArgs) Handles dtxtEndDate.Leave
        If blnCodeValue Then Exit Sub
        ' A blank end date is rejected first, so CDate below always gets text.
        If lastState = "NEW" Or lastState = "EDIT" Then
            If dtxtEndDate.Text.Trim() = "" Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidEndDate, Cnst + Text, MessageBoxButtons.OK)
                dtxtEndDate.Focus()
                Exit Sub
            End If
            ' Only checked when a start date exists. An end date earlier than the start is
            ' rejected and equal dates pass: start 10 Mar with end 5 Mar fails, while start and
            ' end 10 Mar pass.
            If dtxtStartDate.Text.Trim() <> "" AndAlso CDate(dtxtEndDate.Text) < CDate(dtxtStartDate.Text) Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidenddatestartdate, Cnst + Text, MessageBoxButtons.OK)
                dtxtEndDate.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ctxtSubProductcode_Leave(sender As Object, e As EventArgs) Handles ctxtSubProductcode.Leave
        If blnCodeValue Then Exit Sub
        ' The code is checked only in NEW mode, since the code box is locked when an existing
        ' record is edited.
        If lastState = "NEW" Then
            If ctxtSubProductcode.Text.ToString().Trim() = "" Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidcode, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductcode.Focus()
            ElseIf ClsCmmn.chkIsNullOrEmptyString(ctxtSubProductcode.Text.Trim()) = True Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidcode, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductcode.Focus()
            Else
                ' SubProductCodeExist returns False when the code is already taken, and focus then
                ' goes back to the code box.
                If Not SubProductCodeExist(ctxtSubProductcode.Text) Then
                    ctxtSubProductcode.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub ctxtSubProductName_Leave(sender As Object, e As EventArgs) Handles ctxtSubProductName.Leave
        If blnCodeValue Then Exit Sub
        If lastState = "NEW" Or lastState = "EDIT" Then
            If ctxtSubProductName.Text.Trim() = "" Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidname, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductName.Focus()
            ElseIf IsNumeric((ctxtSubProductName.Text.Trim()).Substring(0, 1)) Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidnumericname, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductName.Focus()
            ElseIf ClsCmmn.chkIsNullOrEmptyString(ctxtSubProductName.Text.Trim()) = True Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidname, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the ProductName column of the chosen lookup row into the product name box and keeps
    ''' that box disabled. It runs in every mode.
    ''' </summary>
    Private Sub leProductCode_LostFocus(sender As Object, e As EventArgs) Handles leProductCode.LostFocus
        ctxtProductName.Text = leProductCode.GetColumnValue("ProductName")
        ctxtProductName.Enabled = False
    End Sub

    Private Sub leProductCode_Leave(sender As Object, e As EventArgs) Handles leProductCode.Leave
        If blnCodeValue Then Exit Sub
        If lastState = "NEW" Or lastState = "EDIT" Then
            If leProductCode.Text.Trim() = "" Then
                XtraMessageBox.Show(eTrail.MessageManager.msginvalidProductcode, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leProductCode.Focus()
            Else
                If ClsCmmn.chkIsNullOrEmptyString((leProductCode.Text.Trim).Substring(0, 1)) = True Then
                    XtraMessageBox.Show(eTrail.MessageManager.msginvalidnumericname, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    leProductCode.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no row exists for the trimmed code. When a row is found, it shows the
    ''' duplicate-code message, focuses the code box and returns False.
    ''' </summary>
    Public Function SubProductCodeExist(cSubProductCode As String) As Boolean
        Dim rcSql As String = ""
        Dim pSQL = objMasters_other.getSubProductMaster(enCmpCode, 5, cSubProductCode.Trim(), enGpCode)
        ' rcSql is passed into LD_SelectData but is not read afterwards; only the returned row
        ' count decides the result.
        Dim rtSubProductCode As DataTable = LD_Database.LD_SelectData(pSQL, enCnst, enUserCode, enFnYr(0), rcSql, enGpCode)
        If rtSubProductCode.Rows.Count > 0 Then
            XtraMessageBox.Show(eTrail.MessageManager.msginvalidduplicatecode, Cnst + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtSubProductcode.Focus()
            Return (False)
        Else
            Return (True)
        End If
    End Function

#End Region

End Class
