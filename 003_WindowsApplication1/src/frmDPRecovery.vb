' Lets the user look up a DP account through a browse or search dialog, show its client details,
' list the account's mapping rows in a grid, tick rows and send them to the ReturnDPReType call.
' Toolbar clicks raise private events, and each event is handled by one handler in this class.
' setctrlValue is the shared loader: it fills the text boxes, sets pcdematcode and pcClientcode,
' then calls TrCodeValue to rebind the grid. Saving and reloading depend on those two fields, so
' an account must be loaded before Save can send a useful client code. The window closes only
' through the confirmation handler, which sets the flag that FormClosing checks.
Option Compare Text
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Public Class frmDPRecovery

#Region "Common Variable Decleration"
    Dim LDToolBar As New LDToolBar
    Dim dt As New DataTable
    Dim ImageDatatable As DataTable
    Dim oValidate As clsValidate
    Dim LDcommonFunctions As New LDcommonFunctions
    Dim CcmToolTip As New CCMToolTipCtrl

    Dim sSql As String
    Private pcFocusRow As Integer
    ''' <summary>
    ''' FormClosing cancels every close attempt while this is False; only the confirmed close path
    ''' sets it to True.
    ''' </summary>
    Private DPRecovery_frmClosing As Boolean
    Dim clsclose As Boolean
    Dim WhereCond As String = ""
    Dim pcWrkString As String = ""
    Dim HoldingTypId As String = ""
    Dim HideValidation As Char = Nothing

    ''' <summary>
    ''' brMainMenu_ItemClick raises these events by toolbar item name, and the matching handlers
    ''' below run in response.
    ''' </summary>
    Private Event ModifyButtonEvent()
    Private Event SaveButtonEvent()
    Private Event FindButtonEvent()
    Private Event FormOpenCloseforButtonEvent()
    Private Event SearchButtonEvent()

    Dim UccTypId As String
    Private contextmenuset As Boolean = False
    Dim OpenFormTyp As String
    ''' <summary>
    ''' Set from the ClientCode column in setctrlValue. It filters the TrCodeValue query and is the
    ''' first argument built for ReturnDPReType.
    ''' </summary>
    Dim pcClientcode As Integer
    Dim pcmodify As Integer
    Dim pcdpid, pcdefaultdpcode As String
    Dim pCWidhold As Integer
    Dim compCapital, compreservesSurRes As String
    ''' <summary>
    ''' The code last passed to setctrlValue. Modify and Save reload with this value, not with the
    ''' text shown in ctxtUCCcode.
    ''' </summary>
    Dim pcdematcode As String
    Dim FormNm As String = ""
    Public mcdpfirmcode As String = ""
    Dim pCAssigndummyfor As String = "Y"
    Dim Savechk As Boolean = False
    Public gCAssigndummyfordpdetails As String = ""
    Dim pcdetitemcode As Integer = 0
    Dim pcclienttypcode As Integer = 0
    Dim ladpitemdetModId As Integer = 0
    Dim pcUCCcategory As String
    Dim changecontrolValue As String = ""

    Dim ImgItemCb As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' Editor for the grid's Selected column. Checked stores decimal 1 and unchecked or grayed
    ''' stores 0, which matches the 1D test in the save handler.
    ''' </summary>
    Dim ChkItemCb = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend RepDateEdit As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Dim cnt As Integer = 0
#End Region

    ''' <summary>
    ''' Cancels every close request, including system ones, until the confirmation handler has set
    ''' DPRecovery_frmClosing.
    ''' </summary>
    Private Sub frmDPRecovery_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DPRecovery_frmClosing = False Then e.Cancel = True
    End Sub

    Private Sub frmDPRecovery_FormOpenCloseforButton() Handles Me.FormOpenCloseforButtonEvent
        Try
            ' On Yes, the flag is set before Me.Close so FormClosing lets this close through, and
            ' the menu items on frmMenu are re-enabled. On No, nothing changes.
            If XtraMessageBox.Show("Are you sure you want to close this window?", "MaxVoucher: " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                DPRecovery_frmClosing = True
                clsclose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuDPRecoveryModule.Enabled = True
                End With
                LDcommonFunctions = Nothing
                LDToolBar = Nothing
                dt = Nothing
                Me.Close()

            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    Private Sub frmDPRecovery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Disabling the window's close button leaves the toolbar confirmation as the normal way to
        ' close.
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        Dim pcMdiFormNm As String = ""

        Me.Top = 0
        Me.Left = 0

        Try

            ' With KeyPreview on, the form receives key events before its child controls do.
            Me.KeyPreview = True

            brMainMenu.Images = ImgBankMaster

            ' brMainMenu_ItemClick matches clicks against these exact names, so renaming one here
            ' needs the same change there.
            Dim btnArrayList As New ArrayList
            Dim FormLevelitem As String = ""

            With btnArrayList
                .Add("Find")
                .Add("Modify")
                .Add("Save")
                .Add("Excel")
                .Add("PDF")
            End With

            LDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, btnArrayList)


            LDcommonFunctions.LD_EnableChange(Me, False)

            ImgItemCb.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Active", "N", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("In Active", "Y", 1)})
            ' A single space is shown for null values instead of empty text.
            ImgItemCb.NullText = Chr(32)

            With ChkItemCb
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .ValueGrayed = CDec(0)
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
                .ValueUnchecked = CDec(0)
            End With


        Catch ex As Exception
            HandleError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Compares the clicked item's Name with the names added in Load. A name that matches no branch
    ''' does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Find" Then
                RaiseEvent SaveButtonEvent()
            ElseIf e.Item.Name = "Modify" Then
                RaiseEvent ModifyButtonEvent()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent FindButtonEvent()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent SearchButtonEvent()
            ElseIf e.Item.Name = "PDF" Then
                RaiseEvent FormOpenCloseforButtonEvent()
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common browse over the unprocessed accounts. On a pick it clears the form and
    ''' loads the account, and on cancel it leaves the form untouched.
    ''' </summary>
    Private Sub frmDPRecovery_FindButton() Handles Me.FindButtonEvent
        Dim fclst As New FrmCommonBrowse
        Dim sSql As String = ""
        Dim pcString As String = ""
        Try
            sSql = ""
            ' UCCCode combines DPCompID and DPAccount, and setctrlValue matches the returned code
            ' against the same expression with LIKE.
            sSql = sSql & vbCrLf & "SELECT distinct DPCompID||'-'&& DPAccount as UCCCode,DPShortName,LastSpecialMsg from  "
            ' Each joined table is filtered on FolderModify<>'D' inside its own subquery. Because
            ' the filter is not in the WHERE clause, a CLRECIDYES row with no live match still
            ' survives the left joins.
            sSql = sSql & vbCrLf & " ( SELECT * FROM CLRECIDYES where FolderModify<>'D' )tbl1 left join (SELECT * FROM CLMstDPMMap where FolderModify<>'D' ) "
            ' Joins also require equal postdate, so a mapping from a different posting date does
            ' not attach to the row.
            sSql = sSql & vbCrLf & "tbl2 on tbl1.postdate=tbl2.postdate and tbl1.DPCompId=tbl2.DPCode and tbl1.DPAccount=tbl2.DPAccount  "
            sSql = sSql & vbCrLf & "left join (SELECT * FROM CLMstDPBrokMap where FolderModify<>'D' ) tbl3 on tbl1.postdate=tbl3.postdate and "
            sSql = sSql & vbCrLf & "tbl2.DematCode=tbl3.DematCode and tbl2.DematAccount=tbl3.DematAccount "
            sSql = sSql & vbCrLf & "left join (SELECT * FROM LdClientDpDetail where FolderModify<>'D') tbl4 on tbl1.postdate=tbl4.postdate and tbl3.clientcd= tbl4.deptClientcode "
            sSql = sSql & vbCrLf & "Left JOIN LDItemCard tbl5 ON tbl4.deptClientcode=tbl5.itemClientCode "
            sSql = sSql & vbCrLf & "left JOIN LDClientDPdetail dpClientDets ON dpClientDets.DPClientCode = tbl5.ItemclientCode"
            ' Rows whose LastSpecialMsg is ADD or Transfer are left out of the list.
            sSql = sSql & vbCrLf & "where tbl1.FolderModify <> 'D' and LastSpecialMsg not in ('ADD','Transfer') "

            ' This extra condition is added only when the system company code is cRENRITO.
            If CcmSysCompCode = SysCompCodes.cRENRITO Then
                sSql = sSql & LD_TrimEqualCond("regionsol", "RESOLVED")
            End If
            sSql = sSql & vbCrLf & " order by UCCCode "
            With fclst
                .pcBrowFormCap = "DP "
                .pcColWidth = "UCC Code : 250, Client Name : 250"
                .pcBrowQuery = sSql
                .pcBrowseInputString = cFDPRECOVERYBROWSEID
                .ShowDialog(Me)
            End With
            ' An empty return string means the browse was closed without a choice.
            If fclst.pcBrowRetString = "" Then Exit Sub

            LDcommonFunctions.LD_ClearControls(Me)
            setctrlValue(fclst.pcBrowRetString)
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one account by a prefix LIKE match and fills the text boxes from the first returned
    ''' row. It then calls TrCodeValue. When nothing matches, the controls and the pcdematcode and
    ''' pcClientcode fields keep their previous values.
    ''' </summary>
    Private Sub setctrlValue(ByVal pcUccCode As String)

        Dim pcStr As String = ""
        Dim wherecond As String = ""
        Dim DtbMain As New DataTable

        Try
            pcStr = ""
            pcStr = pcStr & vbCrLf & "SELECT DPClientDets.DPCompId,tbl1.DPShortName as DPUCCCode,ldItemName as clientname,NoofHolders, "
            pcStr = pcStr & vbCrLf & "tbl4.ClientCd as ClientCode,tbl1.PostDate,LdItemGroupCode FROM  "
            pcStr = pcStr & vbCrLf & " ( SELECT * FROM CLRECIDYES where FolderModify<>'D' )tbl1 left join (SELECT * FROM CLMstDPMMap where FolderModify<>'D' ) "
            pcStr = pcStr & vbCrLf & "tbl2 on tbl1.postdate=tbl2.postdate and tbl1.DPCompId=tbl2.DPCode and tbl1.DPAccount=tbl2.DPAccount  "
            pcStr = pcStr & vbCrLf & "left join (SELECT * FROM CLMstDPBrokMap where FolderModify<>'D' ) tbl3 on tbl1.postdate=tbl3.postdate and "
            pcStr = pcStr & vbCrLf & "tbl2.DematCode=tbl3.DematCode and tbl2.DematAccount=tbl3.DematAccount "
            pcStr = pcStr & vbCrLf & "left join (SELECT * FROM LdClientDpDetail where FolderModify<>'D') tbl4 on tbl1.postdate=tbl4.postdate and tbl3.clientcd= tbl4.deptClientcode "
            pcStr = pcStr & vbCrLf & "Left JOIN LDItemCard tbl5 ON tbl4.deptClientcode=tbl5.itemClientCode "
            pcStr = pcStr & vbCrLf & "left JOIN LDClientDPdetail dpClientDets ON dpClientDets.DPClientCode = tbl5.ItemclientCode"
            ' Quotes are doubled and % is appended. For example, AB'1 becomes AB''1%, wrapped in
            ' CcmSysCodeSeparator on both sides, which matches every code that starts with AB'1.
            pcStr = pcStr & vbCrLf & " where tbl1.DPCompId||'-'&& tbl1.DPAccount Like " & CcmSysCodeSeparator & Replace(pcUccCode, "'", "''") & "%" & CcmSysCodeSeparator

            DtbMain = Fill_ReturnValue(pcStr, Nothing)

            ' With several matches only row 0 is used. The query has no ORDER BY, so the database
            ' decides which row comes first.
            If DtbMain.Rows.Count > 0 Then
                pcdematcode = pcUccCode
                ' CInt throws on a null or blank ClientCode. The Catch then reports it, and the
                ' rest of this block, including the grid refresh, is skipped.
                pcmodify = CInt(DtbMain.Rows(0)("ClientCode").ToString())
                ctxtUCCcode.Text = DtbMain.Rows(0)("DPUCCCode").ToString()
                ctxtClientName.Text = DtbMain.Rows(0)("clientname").ToString()
                ctxtPAN.Text = DtbMain.Rows(0)("NoofHolders").ToString()
                ctxtDOB.Text = DtbMain.Rows(0)("intType").ToString()
                ctxtGender.Text = DtbMain.Rows(0)("Gender").ToString()
                ctxtMobile.Text = DtbMain.Rows(0)("Mobile").ToString()
                ctxtEmailID.Text = DtbMain.Rows(0)("ItemEmailID").ToString()
                ctxtUCCCategory.Text = DtbMain.Rows(0)("UCCCategory").ToString()
                pcClientcode = CInt(DtbMain.Rows(0)("ClientCode").ToString())
                ' Must come after pcClientcode is set, because TrCodeValue builds its filter from
                ' that field.
                TrCodeValue()

            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the CLMstDPMMAP rows of pcClientcode, newest postdate first and then by
    ''' Selected ascending. Every column is made read-only except Selected.
    ''' </summary>
    Private Sub TrCodeValue()

        Try
            Dim cstring As String = ""
            Dim CBwhere As String = ""
            Dim dtval As New DataTable
            cstring = ""
            cstring = cstring & vbCrLf & " SELECT  tbl1.PostDate, tbl2.Selected,trancode ,Tbl2.PANNO as srrnumber,DPAccount as DPUCCCode, "
            cstring = cstring & vbCrLf & " DPShortName as tradedefine, tbl2.ModifyDate,tbl2.PostDate,tbl1.ModifiedDate"
            cstring = cstring & vbCrLf & " FROM (select * from CLRECIDYES where FolderModify<>'D')tbl1 right JOIN"
            ' pcClientcode is an Integer, so only digits are concatenated into the SQL text.
            cstring = cstring & vbCrLf & " (select * from CLMstDPMMAP where ClientCode = " & pcClientcode & " "
            cstring = cstring & vbCrLf & " and FolderModify<>'D')tbl2 "
            cstring = cstring & vbCrLf & " ON tbl1.postdate=tbl2.postdate and tbl1.DPAccount=tbl2.DematAccount"
            ' The latest-postdate test sits in the ON clause of a right join. Mapping rows from
            ' other dates therefore still appear, with null CLRECIDYES columns.
            cstring = cstring & vbCrLf & " And tbl1.PostDate=(select max(postdate) from CLRECIDYES where FolderModify<>'D')"
            cstring = cstring & vbCrLf & " ORDER BY tbl1.PostDate DESC,tbl2.Selected ASC"

            dtval = Fill_ReturnValue(cstring, Nothing)
            'For grdview.
            If dtval IsNot Nothing Then
                ' An empty result leaves the previous DataSource bound, so the grid keeps showing
                ' the rows it held before.
                If dtval.Rows.Count > 0 Then
                    GrConDPdetails.DataSource = dtval.DefaultView
                    grvwDPdetails.BestFitColumns()
                    grvwDPdetails.Columns.Item("ClientCode").Caption = "Client Code"
                    grvwDPdetails.Columns.Item("NoofHolders").Caption = "PAN"
                    grvwDPdetails.Columns.Item("trancode").Caption = "Tran Code"
                    grvwDPdetails.Columns.Item("Srrnumber").Caption = "SRR Number"
                    grvwDPdetails.Columns.Item("DPUCCCode").Caption = "DP UCC Code"
                    grvwDPdetails.Columns.Item("tradedefine").Caption = "Head"
                    grvwDPdetails.Columns.Item("ModifiedDate").Caption = "Modified Date"
                    grvwDPdetails.Columns.Item("Selected").Caption = "Selected"
                    grvwDPdetails.Columns.Item("Selected").ColumnEdit = ChkItemCb
                    Dim k = 0
                    ' The loop locks every column first and the line after it reopens Selected, so
                    ' the checkbox is the only editable cell.
                    For k = 0 To grvwDPdetails.Columns.Count - 1
                        grvwDPdetails.Columns(k).OptionsColumn.ReadOnly = True
                    Next
                    grvwDPdetails.Columns.Item("Selected").OptionsColumn.ReadOnly = False
                    grvwDPdetails.Columns.Item("ModifyDate").Caption = "Transfer Date"
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Builds one string from the ticked rows, calls ReturnDPReType with the client code, and shows
    ''' the returned message. After a DN result it reloads the account.
    ''' </summary>
    Private Sub frmDPRecovery_SaveButton() Handles Me.SaveButtonEvent
        Try

            Dim TrCodestr As String = ""
            Dim TrCode As String = ""
            Dim ArySqlQuery As ArrayList
            Dim RecordSet3 As String
            For ctr As Integer = 0 To grvwDPdetails.RowCount - 1
                ' AndAlso skips the comparison when the cell is DBNull, so empty cells count as
                ' unticked.
                If Not IsDBNull(grvwDPdetails.GetRowCellValue(ctr, "Selected")) AndAlso grvwDPdetails.GetRowCellValue(ctr, "Selected") = 1D Then
                    ' Each ticked row adds trancode,NoofHolders|. For example, two rows give
                    ' T1,5|T2,3|, which TrimEnd below turns into T1,5|T2,3.
                    TrCode &= grvwDPdetails.GetRowCellValue(ctr, "trancode").ToString & "," & grvwDPdetails.GetRowCellValue(ctr, "NoofHolders").ToString & "|"
                End If
            Next
            ''''''''''''from clrecidyes table transfer happen'''''''''''''''''''
            If TrCode = "" Then
                XtraMessageBox.Show("Select the row Which you want to transfer", "MaxVoucher: " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            TrCode = TrCode.TrimEnd("|")

            ' The pieces go in order: an empty first entry, the call prefix with the client code,
            ' then ,1,' and the row list. Cls_executeScalar.ReturnDPReType receives them with the
            ' shared connection and the first transaction.
            ArySqlQuery = New ArrayList
            With ArySqlQuery
                .Add("")
                .Add("{ ? = call ReturnDPReType(" & pcClientcode)
                .Add(",1,'" & Trim(TrCode))
            End With

            RecordSet3 = Cls_executeScalar.ReturnDPReType("ReturnDPReType", ArySqlQuery, CcmSysConn, CcmSysConnststus, CcmSysTrans(0), 1)

            ' The first two characters of the result are a status and the rest is the message. For
            ' example, DNTransferred shows Transferred and then reloads, while any other prefix
            ' shows the message and stops. A result shorter than two characters throws and is
            ' reported by the Catch.
            If RecordSet3.Substring(0, 2) <> "DN" Then
                XtraMessageBox.Show(RecordSet3.Substring(2), "MaxVoucher: " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            XtraMessageBox.Show(RecordSet3.Substring(2), "MaxVoucher: " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
            ' Reloads using the code originally used for the lookup, not the DP UCC code shown on
            ' screen.
            setctrlValue(pcdematcode)
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same account list as the browse, ordered by DPShortName. The first "|"-separated
    ''' piece of the chosen row is used as the lookup code.
    ''' </summary>
    Private Sub frmDPRecovery_SearchButton() Handles Me.SearchButtonEvent
        Try
            'Create Instance of frmCommonSearch Form
            Dim fSearchData As New frmCommonSearch
            Dim pcString As String = ""

            'SQL statement to be used to fill the browse table
            pcString = pcString & vbCrLf & "SELECT distinct DPCompID||'-'&& DPAccount as UCCCode,DPShortName,LastSpecialMsg from  "
            pcString = pcString & vbCrLf & " ( SELECT * FROM CLRECIDYES where FolderModify<>'D' )tbl1 left join (SELECT * FROM CLMstDPMMap where FolderModify<>'D' ) "
            pcString = pcString & vbCrLf & "tbl2 on tbl1.postdate=tbl2.postdate and tbl1.DPCompId=tbl2.DPCode and tbl1.DPAccount=tbl2.DPAccount  "
            pcString = pcString & vbCrLf & "left join (SELECT * FROM CLMstDPBrokMap where FolderModify<>'D' ) tbl3 on tbl1.postdate=tbl3.postdate and "
            pcString = pcString & vbCrLf & "tbl2.DematCode=tbl3.DematCode and tbl2.DematAccount=tbl3.DematAccount "
            pcString = pcString & vbCrLf & "left join (SELECT * FROM LdClientDpDetail where FolderModify<>'D') tbl4 on tbl1.postdate=tbl4.postdate and tbl3.clientcd= tbl4.deptClientcode "
            pcString = pcString & vbCrLf & "Left JOIN LDItemCard tbl5 ON tbl4.deptClientcode=tbl5.itemClientCode "
            pcString = pcString & vbCrLf & "left JOIN LDClientDPdetail dpClientDets ON dpClientDets.DPClientCode = tbl5.ItemclientCode"
            pcString = pcString & vbCrLf & "where tbl1.FolderModify <> 'D' and LastSpecialMsg not in ('ADD','Transfer') "

            If CcmSysCompCode = SysCompCodes.cRENRITO Then
                pcString = pcString & LD_TrimEqualCond("regionsol", "RESOLVED")
            End If

            ' The shared pcSearchRetString is cleared before the dialog opens, though the check
            ' below reads the dialog's own property.
            pcSearchRetString = ""
            With fSearchData
                .pcColWidth = "UCC Code : 200, Client Name : 200,LastSpecialMsg:200 "
                .pcSearchFormCap = "DP Recovery "
                .Height = 348
                .SearchSQL = pcString
                .OrderBy = " ORDER BY DPShortName"
                ' The three searchable labels are separated by ¶ in the same order as the columns
                ' in pcColWidth.
                .SearchFiledsList = "UCC Code¶Client Name¶LastSpecialMsg"

                .ShowDialog(Me)
            End With
            If fSearchData.pcSearchRetString <> "" Then
                Dim pcstr() As String

                ' Only index 0 is used. A return string with no | gives the whole string as the
                ' code.
                pcstr = Split(fSearchData.pcSearchRetString, "|")

                pcdematcode = pcstr(0).ToString()

                LDcommonFunctions.LD_ClearControls(Me)

                setctrlValue(pcdematcode.ToString())

            End If


        Catch ex As Exception
            ' Unlike the other handlers, this passes Nothing as the form to HandleError.
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the current account from the database, which rebinds the grid and drops any unsaved
    ''' ticks. When no UCC code is shown, it does nothing.
    ''' </summary>
    Private Sub frmDPRecovery_ModifyButton() Handles Me.ModifyButtonEvent

        If ctxtUCCcode.Text.Trim() <> "" Then
            setctrlValue(pcdematcode)
        End If

    End Sub

    Private Sub grvwDPdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwDPdetails.FocusedColumnChanged
        Dim rowhandle As Integer = Me.grvwDPdetails.FocusedRowHandle
        Try
            ' Moving focus onto the Selected column enables ctxtClientName and moves input focus
            ' to it.
            Select Case e.FocusedColumn.FieldName
                Case "Selected"
                    ctxtClientName.Enabled = True
                    ctxtClientName.Focus()
            End Select

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwDPdetails_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwDPdetails.RowCellClick
        ' A click on a Selected cell gives focus back to the grid view.
        If e.Column.FieldName = "Selected" Then
            grvwDPdetails.Focus()
        End If
    End Sub

    Private Sub grvwDPdetails_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles grvwDPdetails.SelectionChanged
    End Sub

    Private Sub grvwDPdetails_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwDPdetails.ValidateRow
    End Sub
End Class
