' Runs the load setup and keyboard shortcuts for a DevExpress entry form with inward and outward
' tabs. Load builds the outward grid at runtime inside a popup panel, fills the lookups and the
' inward status grid, hides or disables controls depending on a login detail, and shows the first
' inward and outward records. KeyDown clears grids on Escape depending on the tab, steps through
' records with Ctrl+P and Ctrl+N for the tab held in intIsOpentab, and opens a quick search dialog
' on F10. Option Compare Text makes every string "=" test here case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO.File
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils
Imports DevExpress.Data
Imports System.Drawing.Color
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Security.Cryptography
Imports WindowsApplication1.SendMail
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports System.Web
Imports DevExpress.XtraSpreadsheet.Layout
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.Devices
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraPdfViewer
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Renci.SshNet
Imports System.Text.Json
Imports DevExpress.XtraCharts
Imports System.Web.Script.Serialization


Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fires before child controls see the key because Load sets KeyPreview to True. The
    ''' tab-specific Escape block, the cserviceName block and the F10 check are separate If
    ''' statements, so one key press can pass through more than one of them.
    ''' </summary>
    Private Sub frmInward_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            ' On tab index 3, Escape resets the outward filters, the grid and the reference
            ' lookup, but only after the user confirms. On tab index 0 it clears the status grid
            ' without asking.
            If TabMain.SelectedTabPageIndex = 3 Then
                Select Case e.KeyCode
                    Case Keys.Escape
                        If XtraMessageBox.Show(DirectCast(My.Resources.infoclrdata, String), DirectCast(My.Resources.infotitleclrdata, String), MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            GrConOutwardEntry.DataSource = Nothing
                            DtOutFromDate.Text = ""
                            dtOutToDate.Text = ""
                            LeCourierName1.EditValue = ""
                            LeCourierName1.Text = ""
                            ChkPrint.CheckState = CheckState.Unchecked
                            ' Dropping the data source empties the reference lookup;
                            ' fillReferenceCodePrint binds it again.
                            LeReferenceNo.Properties.DataSource = Nothing
                            nchkSelectAllClient.CheckState = CheckState.Unchecked
                            ctxtPODno.Text = ""
                        End If
                End Select
            ElseIf TabMain.SelectedTabPageIndex = 0 Then
                Select Case e.KeyCode
                    Case Keys.Escape
                        GrConUpdateStatus.DataSource = Nothing
                End Select
            End If

            ' When this condition holds, Escape can clear the form a second time after the tab
            ' block above. The Ctrl+P and Ctrl+N branches are reached only when it does not hold.
            If cserviceName = "" Or cserviceName = "" Then
                Select Case e.KeyCode
                    Case Keys.Escape
                        If XtraMessageBox.Show(DirectCast(My.Resources.infoclrdata, String), DirectCast(My.Resources.infotitleclrdataof, String) + Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            ClearOemsForm()
                        End If
                End Select

            ElseIf e.KeyCode = Keys.P AndAlso e.Control Then
                ' Marking the key handled stops the focused control from also acting on Ctrl+P.
                e.Handled = True

                ' intIsOpentab chooses which navigator moves: 1 uses the In navigator and 2 the
                ' Out navigator. Any other value ignores the shortcut.
                If intIsOpentab = 1 Then
                    ' DoClick raises the navigator's own Prev button action, so moving to another
                    ' record goes through the same path as a mouse click.
                    DnFillDisplayIn.Buttons.DoClick(DnFillDisplayIn.Buttons.Prev)
                ElseIf intIsOpentab = 2 Then
                    DnFillDisplayOut.Buttons.DoClick(DnFillDisplayOut.Buttons.Prev)
                End If
            ElseIf e.KeyCode = Keys.N AndAlso e.Control Then
                e.Handled = True
                If intIsOpentab = 1 Then
                    DnFillDisplayIn.Buttons.DoClick(DnFillDisplayIn.Buttons.Next)
                ElseIf intIsOpentab = 2 Then
                    DnFillDisplayOut.Buttons.DoClick(DnFillDisplayOut.Buttons.Next)
                End If
            End If

            ' F10 is checked on every key press, whatever the tab or service name.
            If e.KeyCode = Keys.F10 Then
                ' The quick search form reads the current service name from the global
                ' gstrServiceName.
                gstrServiceName = cserviceName
                Dim frmQuickSearchobj As New WindowsApplication1.frmQuickSearch
                frmQuickSearchobj.ctxtterminalid.Visible = False
                frmQuickSearchobj.SendToBack()
                frmQuickSearchobj.mcloption = My.Resources.TickNet
                ' ShowDialog blocks until the search closes. Its result is not read, and the form
                ' is disposed right after, since a modal form is not disposed when it closes.
                Dim clsresult As System.Windows.Forms.DialogResult = frmQuickSearchobj.ShowDialog()
                frmQuickSearchobj.Dispose()
            End If


        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only the steps from the Try onward are guarded. An exception in the grid setup or in
    ''' BindCombo/FillInwardStatus leaves this handler uncaught.
    ''' </summary>
    Private Sub frmInward_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tab index is turned into a string and converted implicitly back into intIsOpentab.
        ' For example, opening on the first tab stores 0, so Ctrl+P and Ctrl+N do nothing until it
        ' changes.
        intIsOpentab = TabMain.SelectedTabPageIndex.ToString()
        GC.Collect()
        GC.Collect()
        GC.SuppressFinalize(Me)
        If garrLoginDetails(16) = "" Then
            lblclientcode.Text = ""
            lbloutclientcode.Text = ""
        End If
        Outgrd.OptionsCustomization.AllowSort = False

        ' Builds the outward grid in code: Outgrd becomes its main view, and the grid gets its own
        ' BindingContext so its current row is kept apart from the form's other bindings.
        grCglobal.ForceInitialize()
        grCglobal.Name = My.Resources.GrilliterUID
        grCglobal.MainView = Outgrd
        Outgrd.Name = My.Resources.GrilliterViewUIdouterr1
        Outgrd.GridControl = grCglobal
        grCglobal.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Outgrd})
        grCglobal.BindingContext = New System.Windows.Forms.BindingContext()

        grCglobal.ForceInitialize()
        ' Docked inside GrCoutpanel, which is then used as the drop-down content of
        ' PopupAttemptRemark.
        GrCoutpanel.Controls.Add(grCglobal)
        grCglobal.Dock = DockStyle.Fill

        PopupAttemptRemark.Properties.PopupControl = GrCoutpanel
        PopupAttemptRemark.Properties.ShowPopupCloseButton = True

        ' The handlers are attached by hand because Outgrd is joined to its grid here rather than
        ' by the designer.
        AddHandler Outgrd.ShowingEditor, AddressOf grvwMain_ShowingEditor
        AddHandler Outgrd.KeyDown, AddressOf grvwOutQueue_KeyDown

        BindCombo()
        ' Fills StatusIn and the status grid. The returned flag shows whether the status query
        ' came back empty.
        Dim blnStatusEmpty As Boolean = FillInwardStatus()
        clsFormControl.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        My.Forms.frmMain.PicApexLogo.SendToBack()
        My.Forms.frmMain.PnlCntrApexlogo.SendToBack()
        My.Forms.frmMain.lblapexMoto.SendToBack()
        My.Forms.frmMain.PnlApexMoto.SendToBack()

        Try
            Me.KeyPreview = True
            lblInBranchName.Text = String.Empty
            Dim arrToolBarItems As ArrayList
            Dim strTemp As String
            arrToolBarItems = New ArrayList()
            strTemp = ""
            ' LD_ToolBar receives nine entries, one for each toolbar slot.
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            arrToolBarItems.Add("")
            clsToolBar.LD_ToolBar(Me, brMainMenu, Bar1, arrToolBarItems)
            SetDefaultControlState()
            clsFormControl.LD_EnableChange(Me, False)

            ' Items are handled late-bound as Object. Each item with an empty caption is disabled,
            ' and every item's hint copies its caption.
            For Each objItem As Object In brMainMenu.Items
                If objItem.Caption = "" Then
                    objItem.Enabled = False
                Else
                    objItem.Enabled = True
                End If
                objItem.Hint = objItem.Caption
            Next

            ' The grid check editors store decimal 1 when checked and decimal 0 when unchecked,
            ' grayed or null, so the bound column always holds a numeric flag.
            Repchkedit1.ValueChecked = 1D
            Repchkedit1.ValueUnchecked = 0D
            Repchkedit1.ValueGrayed = 0D
            Repchkedit1.NullStyle = StyleIndeterminate.Unchecked
            Repchkedit1.NullText = 0D
            Repchkedit1.ValueGrayed = 0D


            chkmaincheck.ValueChecked = 1D
            chkmaincheck.ValueUnchecked = 0D
            chkmaincheck.ValueGrayed = 0D
            chkmaincheck.NullStyle = StyleIndeterminate.Unchecked
            chkmaincheck.NullText = 0D
            chkmaincheck.ValueGrayed = 0D


            ' The regex mask accepts exactly eight letters or digits. The other password box has
            ' no mask and a 25-character limit.
            ctxtINCDSLPw.Mask.MaskType = MaskType.RegEx
            ctxtINCDSLPw.MaxLength = 10
            ctxtINCDSLPw.Mask.EditMask = "[a-zA-Z0-9]{8}"
            ctxtINCDSLPw.Mask.UseMaskAsDisplayFormat = False

            ctxtINNSDLPw.Mask.MaskType = MaskType.None
            ctxtINNSDLPw.MaxLength = 25
            ctxtINNSDLPw.Mask.UseMaskAsDisplayFormat = False

            Repctxtinrejectremark.Mask.MaskType = MaskType.Regular

            cmdInback.Visible = False
            cmdOutBack.Visible = False

            fillpendingactionlistvalues()

            ' Shows the first record, taking its id from the first column of the first row.
            ' Nothing is shown when the table is empty.
            If CombopaRecID.Rows.Count > 0 Then
                DisplayInwardRecords(CombopaRecID.Rows(0)(0).ToString)
            End If

            If cboutrecid.Rows.Count > 0 Then
                displayoutwardrecord(cboutrecid.Rows(0)(0).ToString)
            End If
            grvwDocDetail.OptionsBehavior.Editable = False
            grvwInRejection.OptionsBehavior.Editable = False
            grvwOutwardDetails.OptionsBehavior.Editable = False

            BindBillingState()

            OutWardGridColumnVisibility()
            sblblInAcOpendt.Text = ""
            sblblOutAcOpendt.Text = ""
            sblblInledger.Text = ""
            sblblOutledger.Text = ""


            If garrLoginDetails(16) = "" Then
                GroupControl26.Visible = False
                LblRemarks.Visible = False
                ctxtINRemark.Visible = False

                grvwDocDetail.Columns(My.Resources.Tradeval).Visible = False
                grvwDocDetail.Columns(My.Resources.StampDutyval).Visible = False

            End If
            CmbteleRemarks.Enabled = False
            CmbAuditorRemarks.Enabled = False
            GrCoutpanel.Enabled = True
            PopupAttemptRemark.Enabled = True

            Outgrd.OptionsBehavior.Editable = False
            btnInPANVerify.Enabled = False

            ' Sets both dates, binds the outward details and refills the reference lookup. The
            ' next two lines set the same dates again through DateTime.
            InitializeOutwardDates()
            DtOutFromDate.DateTime = Now.Date
            dtOutToDate.DateTime = Now.Date
            ctxtmodifystatus.Enabled = False
            nchkSelectAllClient.Enabled = True
            ctxtPODno.Enabled = True

            ' Outreqno is 2 for the primary entity and 3 for any other entity.
            If gnentityID = enmEntity.PrimaryEntity Then

                Outreqno = 2
            Else
                Outreqno = 3
            End If

            If garrLoginDetails(16) = "" Or garrLoginDetails(16) = "" Then
                GroupControl1.Enabled = False
                cmbTokenbypass.Enabled = False
                LeDpScheme.Enabled = False
                cmbkraflag.Enabled = False

                chkhold.Enabled = False
                ctxteqcommformcode.Enabled = False
                ctxtdematcode.Enabled = False
                ctxtRequestNo.Enabled = False

                lesslmodreqtype.Visible = True
                ccboModificationType.Visible = False
            End If

            ' Column visibility is applied again after the login-dependent changes above.
            OutWardGridColumnVisibility()

        Catch ex As Exception
            LogError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the outward filter to today's range and loads the matching outward details. Update,
    ''' print and reference selection start disabled, while the print checkbox stays enabled.
    ''' </summary>
    Private Sub InitializeOutwardDates()

        DtOutFromDate.Enabled = True


        dtOutToDate.Enabled = True

        DtOutFromDate.Text = Today.ToShortDateString
        dtOutToDate.Text = Today.ToShortDateString

        BindOutwardDetails()


        BtnOutUpdate.Enabled = False
        BtnPrint.Enabled = False
        LeReferenceNo.Enabled = False
        ChkPrint.Enabled = True

        fillReferenceCodePrint()
    End Sub

    ''' <summary>
    ''' Asks getInward for query mode 6, runs the query and binds the result. REFNO serves as both
    ''' display and value, so the lookup's EditValue is the reference number itself.
    ''' </summary>
    Private Sub fillReferenceCodePrint()
        Dim dtdata As New DataTable
        Dim etr As String
        etr = clscombinwardmarketing.getInward(gProductId, 6, "", "", "", "", gDbConnection)
        dtdata = ExecuteQuery(etr, gDbConnection)
        With LeReferenceNo
            .Properties.DataSource = dtdata
            .Properties.DisplayMember = "REFNO"
            .Properties.ValueMember = "REFNO"
        End With
    End Sub
    ''' <summary>
    ''' Builds the mode-7 status query for the current product and entity and keeps the rows in the
    ''' StatusIn field. Returns True when no rows come back, after unbinding the grid; otherwise
    ''' binds the rows and returns False.
    ''' </summary>
    Private Function FillInwardStatus() As Boolean

        Dim strInwardStatus As String
        Dim Result As String = False
        strInwardStatus = clscombinwardmarketing.getInwardfill(gProductId, 7, "", CStr(gnentityID), 1, GetQueryValue("", ""), "", gDbConnection)
        StatusIn = ExecuteQuery(strInwardStatus, gDbConnection)

        ' With zero rows, the count string "0" equals the number 0 after implicit conversion, so
        ' the grid is unbound.
        If StatusIn.Rows.Count.ToString() = 0 Then
            GrConUpdateStatus.DataSource = Nothing
            Result = True
        Else
            GrConUpdateStatus.DataSource = StatusIn.DefaultView
            ' The product id column stays in the data but is hidden from the user.
            GrVwUpdateStatus.Columns(My.Resources.ProdId).Visible = False
            If garrLoginDetails(16) = "" Then
                GrVwUpdateStatus.Columns(My.Resources.ClientCodeInward).Caption = My.Resources.Issuer
            End If

            Result = False
        End If

        ' Result holds the text "True" or "False", which is converted back to Boolean when
        ' returned.
        Return Result
    End Function

End Class
