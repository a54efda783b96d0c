Option Compare Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraSpreadsheet


Public Class frmLDPrefixMast
   Dim moLDToolBar As New LDToolBar
   Dim moLdconn As New LDconnection
   ''' <summary>
   ''' Holds firmnumber, exchange, groupcode and vallan in that column order; callers pass columns 0
   ''' to 3 to DisplayRecords as firm, exchange, group code and settlement, so the SELECT order in
   ''' FillDNFillDisplay must not change.
   ''' </summary>
   Dim moDatatable As New DataTable

   Dim moLdcommFunc As New LDcommonFunctions

   'Declare FormLevel Variable
   Dim mbFormClose As Boolean
   ''' <summary>
   ''' Raised only by brMainMenu_ItemClick and handled by this form's own methods, so each toolbar
   ''' action runs through one named handler.
   ''' </summary>
   Private Event frmSave()
   Private Event frmAdd()
   Private Event frmEdit()
   Private Event frmDelete()
   Private Event frmExit()
   Private Event frmBrowse()
   Private Event frmExcel()
   Private Event frmSearch()
   Private Event frmRefresh()
   ''' <summary>
   ''' Set True by a firm-detail grid click so that the next DisplayRecords call keeps the current
   ''' firm list; DisplayRecords puts it back to False on every call.
   ''' </summary>
   Dim mbcalledbyfirm As Boolean = False
   Dim mcUact As String '' I""D (Insert,Update,Delete)
   ''' <summary>
   ''' Key of the last successful save; OnSave clears mcexchange first and refills these fields only
   ''' for insert or update, which is how refreshForm decides which record to redisplay.
   ''' </summary>
   Dim mcexchange As String = "" '' Start Presave Declaration
   Dim mcgroupcode As String = "" '' Start Presave Declaration
   ''' <summary>
   ''' Navigator position kept by refreshForm across the reload of moDatatable.
   ''' </summary>
   Dim mnrecpos As Integer = 0 '' Start Presave Declaration
   Dim mcfirmno As String = "" '' Start Presave Declaration
   Dim mcvallan As String = ""    '' Start Presave Declaration

   ''' <summary>
   ''' The wait form is shown before the designer controls are built; Load hides it again at its
   ''' end.
   ''' </summary>
   Public Sub New()
      ''initialisations
      WaitForm.Instance("Loading...", Me) = True
      '' This call is required by the Windows Form Designer.
      InitializeComponent()

   End Sub
   ''' <summary>
   ''' Every close attempt is cancelled unless Exit set mbFormClose; SetWorkingSet still runs on
   ''' each attempt, including cancelled ones.
   ''' </summary>
   Private Sub frmLDPrefixMast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      Try
         If mbFormClose = False Then
            e.Cancel = True
         End If
         'memory allocation part
         Call SetWorkingSet()
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try

   End Sub

   ''' <summary>
   ''' Starts an insert: after the right check it clears and unlocks the editors, switches the
   ''' toolbar to New mode, unbinds the firm-detail grid, locks the navigator and shows the firm
   ''' combo for input.
   ''' </summary>
   Private Sub frmLDPrefixMast_frmAdd() Handles Me.frmAdd
      Dim lcRetval As String
      Dim lcRight As String
      Try
         lcRight = "LDPrefixNumbermastAdd"
         lcRetval = ""
         ' Without the right the handler returns before anything changes, so the form stays in its
         ' current mode.
         If Checkrole(lcRight, lcRetval) = False Then
            Exit Sub
         End If
         moLdcommFunc.LD_ClearControls(Me)
         moLdcommFunc.LD_EnableChange(Me, True)
         mcUact = "I"
         moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
         '' control for toolbar icon
         Dim obj As Object
         ' Toolbar items are matched by Name through late binding; turning off Refresh and Exit
         ' leaves Save or Escape as the ways out of the insert.
         For Each obj In brMainMenu.Items
            If obj.name = "Refresh" Or obj.name = "Exit" Then
               obj.enabled = False
            End If
         Next
         grConFirmDetail.DataSource = Nothing
         dnFillDisplay.Enabled = False
         ccboFirmnumber.Visible = True
         ccboFirmnumber.Focus()
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   ''' <summary>
   ''' Starts an update of the shown record, but only when the navigator table has rows; otherwise
   ''' only a message is shown and mcUact stays unchanged.
   ''' </summary>
   Private Sub frmLDPrefixMast_frmEdit() Handles Me.frmEdit
      Dim lcRetval As String
      Dim lcRight As String
      Try
         lcRight = "LDPrefixNumbermastEdit"
         lcRetval = ""
         If Checkrole(lcRight, lcRetval) = False Then
            Exit Sub
         End If

         If moDatatable.Rows.Count > 0 Then
            mcUact = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            '' control for toolbar icon
            Dim obj As Object
            For Each obj In brMainMenu.Items
               If obj.name = "Refresh" Or obj.name = "Exit" Then
                  obj.enabled = False
               End If
            Next

            ' Exchange, book type and settlement are disabled after LD_EnableChange has unlocked
            ' the form, so in Edit mode only the remaining fields can be changed.
            dnFillDisplay.Enabled = False
            leexchange.Enabled = False
            leBookType.Enabled = False
            ctxtSettlement.Enabled = False
         Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Prefix Number Details Exist", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   ''' <summary>
   ''' Order matters here: FillDNFillDisplay must fill moDatatable before DisplayRecords reads the
   ''' row at the navigator position.
   ''' </summary>
   Private Sub frmLDPrefixMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.Top = 0
      Me.Left = 0
      ''
      Me.KeyPreview = True
      ''
      Dim lcbuttontoEnable As New ArrayList
      Dim lcclickevents As New ArrayList
      Try
         '' for toolbar 
         With lcbuttontoEnable
            ' Each entry is a caption, with & marking the access key, followed by $ and a number,
            ' in the form LD_ToolBar takes.
            .Add("&Add$0")
            .Add("&Edit$1")
            .Add("&Delete$2")
            .Add("&Save$3")
            .Add("&Refresh$8")
            .Add("Ex&cel$4")
            .Add("&Find$5")
            .Add("&Browse$6")
            .Add("E&xit$7")
         End With
         moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, lcbuttontoEnable)

         FillDNFillDisplay()
         FillFirmnumber()
         fillgriddetails()
         ' An empty table would make the row index fail, so the first display is skipped when no
         ' records exist.
         If moDatatable.Rows.Count > 0 Then
            DisplayRecords(moDatatable.Rows(dnFillDisplay.Position)(0).ToString, moDatatable.Rows(dnFillDisplay.Position)(1).ToString, moDatatable.Rows(dnFillDisplay.Position)(2).ToString, moDatatable.Rows(dnFillDisplay.Position)(3).ToString)
         End If
         ' control for toolbar icon
         moLdcommFunc.LD_EnableChange(Me, False)
         Dim obj As Object
         For Each obj In brMainMenu.Items
            If obj.name = "Save" Then
               obj.enabled = False
            Else
               obj.enabled = True
            End If
         Next
         ' The disabled close box works together with mbFormClose, so Exit is the only way to
         ' close the form.
         moLdcommFunc.LD_DisableCloseButton(Me.Handle)
         WaitForm.Instance("Loading...", Nothing) = False
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   ''' <summary>
   ''' Replaces moDatatable with a new table and rebinds the navigator to it; if the query throws,
   ''' the old table and binding stay in place.
   ''' </summary>
   Private Sub FillDNFillDisplay()
      Try
         Dim lccondition As String = ""
         Dim lcsql As String = ""
         lcsql += " select billprefix.firmnumber,billprefix.exchange,billprefix.groupcode,billprefix.vallan  "
         ' Sorted the same way as fillgriddetails, so navigator position n and grid row n normally
         ' refer to the same record.
         lcsql += " From ldbo.billprefix@cmldlink "
         lcsql += " order by billprefix.exchange,billprefix.groupcode,billprefix.vallan,firmnumber "
         moDatatable = GetDataTable(lcsql)
         dnFillDisplay.DataSource = moDatatable.DefaultView
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try

   End Sub
   ''' <summary>
   ''' Rebuilds the firm combo from the firm-creation table; the list is cleared first, so repeated
   ''' calls do not duplicate items.
   ''' </summary>
   Public Sub FillFirmnumber()
      Try
         Me.ccboFirmnumber.Properties.Items.Clear()
         Dim lccondition As String = ""
         Dim lcsql As String = ""
         lcsql = ""
         lcsql += " Select tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from tblfirmcreation@cmldlink "
         lcsql += " order by tblfirmcreation.CUSERFIRMCODE "
         Dim lords As Oracle.ManagedDataAccess.Client.OracleDataReader
         lords = moLdconn.LD_DataReader(lcsql, gcUserId, gcUserPass, gcDataString(0), lccondition, Nothing)
         ' With no rows the reader is closed and the method returns, leaving an empty list and the
         ' default font.
         If lords.HasRows = False Then lords.Close() : Exit Sub
         With lords
            Do While .Read
               ' A null firm code is added as an empty item, so the list still has one entry per
               ' row read.
               ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(lords!CFIRMNUMBER), "", lords!CFIRMNUMBER))
            Loop
         End With
         lords.Close()
         ccboFirmnumber.Properties.Appearance.Font = New Font("Bookman Old Style", 7.8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   ''' <summary>
   ''' Binds the summary grid; the DataSource is cleared first, so an empty result leaves the grid
   ''' blank and keeps the previous columns and settings from showing.
   ''' </summary>
   Private Sub fillgriddetails()
      Try
         Dim lccondition As String
         Dim lcsql As String = ""
         lccondition = ""
         lcsql = ""
         lcsql += " select billprefix.firmnumber as ""Firm Number"",billprefix.exchange as ""Exchange"",billprefix.groupname as ""Book Type"",billprefix.vallan as ""Settlement"","
         lcsql += " billprefix.contprefix as ""Cont. Prefix"",billprefix.deliprefix as ""Del. Prefix"",billprefix.billprefix as ""Bill Prefix"",billprefix.groupcode as ""Group Code"" from ldbo.billprefix@cmldlink "
         lcsql += " order by billprefix.exchange,billprefix.groupcode,billprefix.vallan,firmnumber "


         Dim lodt As DataTable
         lodt = GetDataTable(lcsql)
         grConPrefixNumber.DataSource = Nothing
         If Not lodt Is Nothing Then
            If lodt.Rows.Count > 0 Then
               grConPrefixNumber.DataSource = lodt
               grvwPrefixNumber.OptionsBehavior.Editable = False
               ' Group Code is hidden but stays in the data source, because the grid's click and
               ' KeyUp handlers read it to pass to DisplayRecords.
               grvwPrefixNumber.Columns("Group Code").Visible = False
               SetGridFeatures(grvwPrefixNumber)
               ShowGridSummary(grvwPrefixNumber)
            End If
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Queries the record for exchange, group code and settlement, filtering by firm only when
   ''' lcfirm is not empty, and copies the first row into the editors. Single quotes are doubled, so
   ''' an exchange of A'B is sent as 'A''B'. If no row matches, the editors keep their previous
   ''' values.
   ''' </summary>
   Private Sub DisplayRecords(ByVal lcfirm As String, ByVal lcexchange As String, ByVal lcgroupcode As String, ByVal lcvallan As String)
      Try
         Dim lcsql As String = ""
         Dim lcCondition As String = ""
         lcsql = ""
         lcsql += " select billprefix.exchange,billprefix.groupcode,billprefix.vallan,billprefix.firmnumber,"
         lcsql += " billprefix.groupname as BOOKTYPE,billprefix.billprefix,billprefix.deliprefix,billprefix.contprefix from ldbo.billprefix@cmldlink "
         lcsql += " where billprefix.exchange='" & Replace(lcexchange, "'", "''") & "'"
         lcsql += " and billprefix.groupcode = '" & Replace(lcgroupcode, "'", "''") & "' "
         lcsql += " and billprefix.vallan = '" & Replace(lcvallan, "'", "''") & "' "
         If (lcfirm <> "") Then
            lcsql += " and billprefix.firmnumber = '" & Replace(lcfirm, "'", "''") & "' "
         End If

         lcsql += " order by billprefix.exchange,billprefix.groupcode,billprefix.vallan,firmnumber "
         Dim lodt As DataTable
         lodt = GetDataTable(lcsql)
         If Not lodt Is Nothing Then
            If lodt.Rows.Count > 0 Then
               ' With an empty lcfirm this is the first firm under the ORDER BY, because
               ' firmnumber is the last sort key.
               ccboFirmnumber.Text = lodt.Rows(0)("FIRMNUMBER").ToString.Trim
               leexchange.EditValue = lodt.Rows(0)("EXCHANGE").ToString
               leexchange.Text = lodt.Rows(0)("EXCHANGE").ToString
               ' EditValue takes the group code and Text takes the book-type name, which matches
               ' the ValueMember and DisplayMember set in leBookType_HandleCreated.
               leBookType.EditValue = lodt.Rows(0)("GROUPCODE").ToString.Trim
               leBookType.Text = lodt.Rows(0)("BOOKTYPE").ToString.Trim
               ctxtSettlement.Text = lodt.Rows(0)("VALLAN").ToString.Trim
               ctxtBillPrefix.Text = lodt.Rows(0)("BILLPREFIX").ToString.Trim
               ctxtDeliveryNote.Text = lodt.Rows(0)("DELIPREFIX").ToString.Trim
               ctxtContractPrefix.Text = lodt.Rows(0)("CONTPREFIX").ToString.Trim
            End If
         End If

         ' The grid is unbound before the query runs, so a key with no firms leaves the
         ' firm-detail grid empty instead of showing the previous key's firms.
         lodt = Nothing
         'To Handle Lookup values [Finalising and nonfinalising]
         If mbcalledbyfirm = False Then
            'Fetching Multiple firm Values
            grConFirmDetail.DataSource = lodt
            lcsql = ""
            lcsql += " SELECT FIRMNUMBER  as ""FirmName"""
            lcsql += " FROM ldbo.billprefix@cmldlink where billprefix.exchange='" & Replace(lcexchange, "'", "''") & "'"
            lcsql += " and billprefix.groupcode = '" & Replace(lcgroupcode, "'", "''") & "' "
            lcsql += " and billprefix.vallan = '" & Replace(lcvallan, "'", "''") & "' "

            lodt = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcCondition)
            If Not lodt Is Nothing Then
               If lodt.Rows.Count > 0 Then
                  grConFirmDetail.DataSource = lodt
                  grvwFirmDetail.OptionsBehavior.Editable = False
                  SetGridFeatures(grvwFirmDetail)
               End If
            End If
         End If
         ' Only the call made right after a firm-grid click skips the reload; every later call
         ' reloads the firm list again.
         mbcalledbyfirm = False
         lodt = Nothing
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' On Yes, releases the helper objects, re-enables the frmMenu entries and closes the form; on
   ''' No nothing changes and the form stays open.
   ''' </summary>
   Private Sub frmLDPrefixMast_frmExit() Handles Me.frmExit
      Try
         If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mbFormClose = True
            moLdcommFunc = Nothing
            moLdconn = Nothing
            moLDToolBar = Nothing
            moDatatable = Nothing
            With frmMenu
               .mnucompparameter.Enabled = True
               .mnCompany.Enabled = True
               .mnumandatory.Enabled = True
               .mnuResetDisplay.Enabled = True
               .mnuldPrefixNumbermast.Enabled = True
            End With
            Me.Close()
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Maps each toolbar item Name to its private event; names that match no branch are ignored.
   ''' </summary>
   Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
      Try
         If e.Item.Name = "Add" Then
            RaiseEvent frmAdd()
         ElseIf e.Item.Name = "Edit" Then
            RaiseEvent frmEdit()
         ElseIf e.Item.Name = "Delete" Then
            RaiseEvent frmDelete()
         ElseIf e.Item.Name = "Save" Then
            RaiseEvent frmSave()
         ElseIf e.Item.Name = "Find" Then
            RaiseEvent frmSearch()
         ElseIf e.Item.Name = "Browse" Then
            RaiseEvent frmBrowse()
         ElseIf e.Item.Name = "Exit" Then
            RaiseEvent frmExit()
         ElseIf e.Item.Name = "Excel" Then
            RaiseEvent frmExcel()
         ElseIf e.Item.Name = "Refresh" Then
            RaiseEvent frmRefresh()
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   ''' <summary>
   ''' The DataSource is set to Nothing first, so the lookup is reloaded each time the control's
   ''' handle is created; the column is added only once.
   ''' </summary>
   Private Sub leexchange_HandleCreated(sender As Object, e As EventArgs) Handles leexchange.HandleCreated
      Dim lccondition As String
      Dim lcsql As String = ""
      lccondition = ""
      leexchange.Properties.DataSource = Nothing
      Try
         With leexchange
            If .Properties.DataSource Is Nothing Then
               lcsql = ""
               lcsql += " Select distinct code as cexchange from exchange@cmldlink order by code "
               .Properties.DataSource = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lccondition).DefaultView
               If .Properties.Columns.Count = 0 Then
                  .Properties.Columns.Add(New LookUpColumnInfo("CEXCHANGE", 30, "Exchange"))
               End If
               ' Display and value members are the same column, so the lookup's Text and EditValue
               ' both hold the exchange code that OnSave sends.
               .Properties.DisplayMember = "CEXCHANGE"
               .Properties.ValueMember = "CEXCHANGE"
               .Properties.SearchMode = SearchMode.AutoComplete
            End If
         End With
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Loads distinct group code and book type pairs, trimmed in SQL so they match the trimmed
   ''' values DisplayRecords assigns; the code column is hidden and the name is shown.
   ''' </summary>
   Private Sub leBookType_HandleCreated(sender As Object, e As EventArgs) Handles leBookType.HandleCreated
      Dim lccondition As String
      Dim lcsql As String = ""
      lccondition = ""
      leBookType.Properties.DataSource = Nothing
      Try
         With leBookType
            If .Properties.DataSource Is Nothing Then
               lcsql = ""
               lcsql += " SELECT DISTINCT trim(GROUPCODE) AS GROUPCODE,trim(BOOKTYPE) AS BOOKTYPE FROM LDBO.EXCHGROUP@CMLDLINK "

               .Properties.DataSource = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lccondition).DefaultView
               If .Properties.Columns.Count = 0 Then
                  .Properties.Columns.Add(New LookUpColumnInfo("GROUPCODE", 30, "Code"))
                  .Properties.Columns.Add(New LookUpColumnInfo("BOOKTYPE", 30, "BookType"))
               End If
               .Properties.DisplayMember = "BOOKTYPE"
               .Properties.ValueMember = "GROUPCODE"
               .Properties.SearchMode = SearchMode.AutoComplete
               .Properties.Columns(0).Visible = False
            End If
         End With
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   ''' <summary>
   ''' lnpos gives the row the pressed button moves to, and that row is displayed when it is in
   ''' range. For example, Prev at position 0 gives -1, and Last on an empty table gives -1; both
   ''' fail the range check, so nothing is displayed. Other button types keep the current position
   ''' and redisplay it.
   ''' </summary>
   Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
      Try
         Dim lnpos As Integer = dnFillDisplay.Position
         Select Case e.Button.ButtonType.ToString
            Case "First"
               lnpos = 0
            Case "Last"
               lnpos = moDatatable.Rows.Count - 1
            Case "Next"
               lnpos = lnpos + 1
            Case "Prev"
               lnpos = lnpos - 1
         End Select
         ' Reset so that DisplayRecords reloads the firm list for the new key.
         mbcalledbyfirm = False
         If lnpos >= 0 And lnpos <= moDatatable.Rows.Count - 1 Then DisplayRecords(moDatatable.Rows(lnpos)(0).ToString, moDatatable.Rows(lnpos)(1).ToString, moDatatable.Rows(lnpos)(2).ToString, moDatatable.Rows(lnpos)(3).ToString)
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Blank-field checks run only for inserts. The three-way prompt then decides: Yes saves, No
   ''' keeps the form in edit mode with its values, and Cancel discards the changes through
   ''' refreshForm.
   ''' </summary>
   Private Sub frmLDPrefixMast_frmSave() Handles Me.frmSave
      Dim lcMsgString As String
      Try
         If mcUact = "I" Then

            If ccboFirmnumber.Text = String.Empty Then
               DevExpress.XtraEditors.XtraMessageBox.Show("Firm number cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
               ccboFirmnumber.Focus()
               Exit Sub
            End If

            If leexchange.Text.ToString.Trim = "" Then
               DevExpress.XtraEditors.XtraMessageBox.Show("Exchange cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
               leexchange.Focus()
               Exit Sub
            End If
            If leBookType.Text.ToString.Trim = "" Then
               DevExpress.XtraEditors.XtraMessageBox.Show("Booktype cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
               leBookType.Focus()
               Exit Sub
            End If
            If ctxtSettlement.Text.ToString.Trim = "" Then
               DevExpress.XtraEditors.XtraMessageBox.Show("Settlement cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
               ctxtSettlement.Focus()
               Exit Sub
            End If

         End If
         lcMsgString = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
         Select Case lcMsgString
            Case vbYes
               OnSave()
            Case vbNo
               Exit Sub
            Case vbCancel
               Call refreshForm()
         End Select
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try

   End Sub

   Private Sub OnSave()
      Dim lcretval As String
      Dim ArrParm As ArrayList
      Try
         If mcUact = "I" Then
            WaitForm.Instance("Saving...", Me) = True
         Else
            WaitForm.Instance("Deleting...", Me) = True

         End If

         ArrParm = New ArrayList
         With ArrParm

            .Add("Oresult¥O¥C¥")
            'settlement master

            .Add("icfirmnumber¥I¥C¥" & ccboFirmnumber.Text.ToString.Trim)
            ' Only the first four characters of gcFinancialyear are sent; a shorter value makes
            ' Substring throw, and CatchOperations handles it.
            .Add("infinancialyear¥I¥N¥" & gcFinancialyear.Substring(0, 4))
            .Add("icuact¥I¥C¥" & mcUact)
            .Add("icexchangecode¥I¥C¥" & leexchange.Text.ToString.Trim)
            .Add("icbooktype¥I¥C¥" & leBookType.Text.ToString.Trim)
            ' The group code is taken from the book-type lookup's EditValue, while icbooktype
            ' takes its displayed name.
            .Add("icgroupcode¥I¥C¥" & leBookType.EditValue)
            .Add("invallan¥I¥C¥" & ctxtSettlement.Text.ToString.Trim)
            .Add("icbillprefix¥I¥C¥" & ctxtBillPrefix.Text.ToString.Trim)
            .Add("icdeliprefix¥I¥C¥" & ctxtDeliveryNote.Text.ToString.Trim)
            .Add("iccontprefix¥I¥C¥" & ctxtContractPrefix.Text.ToString.Trim)

         End With
         WaitForm.Instance("Loading...", Nothing) = False
         lcretval = LD_ExecProcedure("ZENSATRO.sp_ldbillprefixmast", ArrParm, gcUserId, gcUserPass, gcDataString(0), 1)
         ' A result starting with 99 counts as success and its text from index 2 is shown; any
         ' other result shows its text from index 7, and the form stays in edit mode so the input
         ' can be corrected.
         If lcretval.Substring(0, 2) <> "99" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(lcretval.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
         Else
            DevExpress.XtraEditors.XtraMessageBox.Show(lcretval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            mcexchange = ""  '' start post save
            If mcUact <> "D" Then
               mcexchange = leexchange.Text.ToString.Trim
               ' Only the part before the first comma is kept, so a combo text of A, B stores A.
               mcfirmno = ccboFirmnumber.Text.ToString.Split(","c)(0).Trim
               mcgroupcode = leBookType.EditValue
               mcvallan = ctxtSettlement.Text.ToString.Trim
            End If   ''End post save
            refreshForm()
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   ''' <summary>
   ''' Returns to browse mode and reloads both data sets while keeping the navigator position. If
   ''' any part of the saved key is empty, as after a delete or before any save, the navigator row
   ''' is shown; otherwise the saved key is shown. The saved key is not cleared here, so a later
   ''' Refresh shows that same key again.
   ''' </summary>
   Private Sub refreshForm()
      Try
         mcUact = ""
         moLdcommFunc.LD_ClearControls(Me)
         moLdcommFunc.LD_EnableChange(Me, False)
         ' control for toolbar icon
         Dim obj As Object
         For Each obj In brMainMenu.Items
            If obj.name = "Save" Then
               obj.enabled = False
            Else
               obj.enabled = True
            End If
         Next
         mnrecpos = dnFillDisplay.Position
         FillDNFillDisplay()
         fillgriddetails()
         ' The position is restored after FillDNFillDisplay has rebound the navigator to the new
         ' table.
         dnFillDisplay.Position = mnrecpos
         dnFillDisplay.Enabled = True
         If mcexchange = "" Or mcgroupcode = "" Or mcvallan = "" Then '' start post save
            If moDatatable.Rows.Count > 0 Then DisplayRecords(moDatatable.Rows(dnFillDisplay.Position)(0).ToString, moDatatable.Rows(dnFillDisplay.Position)(1).ToString, moDatatable.Rows(dnFillDisplay.Position)(2).ToString, moDatatable.Rows(dnFillDisplay.Position)(3).ToString)
         Else
            ' mcfirmno holds the firm of the record just saved, so DisplayRecords shows that firm
            ' under the saved exchange, group code and settlement.
            DisplayRecords(mcfirmno, mcexchange, mcgroupcode, mcvallan)  '' End post save
         End If  '' End post save
         ' The firm combo is visible only during Add; in browse mode the firm appears in the
         ' firm-detail grid.
         ccboFirmnumber.Visible = False
         grvwFirmDetail.OptionsBehavior.Editable = False
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub
   Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs)
      Try
         If mcUact = "I" Or mcUact = "U" Then Exit Sub
         mbcalledbyfirm = True
         DisplayRecords(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"), leexchange.Text, leBookType.EditValue, ctxtSettlement.Text.ToString.Trim)
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Runs on KeyUp, so moving through the grid with the arrow keys shows the focused row. Negative
   ''' handles, which are not data rows, are skipped, and the row handle is copied into the
   ''' navigator position.
   ''' </summary>
   Private Sub grvwPrefixNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwPrefixNumber.KeyUp
      Dim lnRowHandle As Integer
      Try
         If mcUact <> "I" And mcUact <> "U" Then
            lnRowHandle = grvwPrefixNumber.FocusedRowHandle
            If lnRowHandle < 0 Then Exit Sub
            ' A row with an empty exchange is not displayed.
            If grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Exchange").ToString.Trim <> "" Then
               DisplayRecords(grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Firm Number"), grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Exchange"), grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Group Code"), grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Settlement"))
               dnFillDisplay.Position = lnRowHandle
            Else
               Exit Sub
            End If
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Same as the KeyUp handler, but for a mouse click on a cell, and likewise ignored while an
   ''' insert or update is in progress.
   ''' </summary>
   Private Sub grvwPrefixNumber_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwPrefixNumber.RowCellClick
      Dim lnRowHandle As Integer
      Try
         If mcUact <> "I" And mcUact <> "U" Then
            lnRowHandle = grvwPrefixNumber.FocusedRowHandle
            If lnRowHandle < 0 Then Exit Sub
            If grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Exchange").ToString.Trim <> "" Then
               DisplayRecords(grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Firm Number"), grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Exchange"), grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Group Code"), grvwPrefixNumber.GetRowCellValue(lnRowHandle, "Settlement"))
               dnFillDisplay.Position = lnRowHandle
            Else
               Exit Sub
            End If
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Opens the common browse dialog over all prefix records. Its return string holds firm,
   ''' exchange, group code and settlement separated by commas; an empty string means the dialog was
   ''' closed without a choice.
   ''' </summary>
   Private Sub frmLDPrefixMast_frmBrowse() Handles Me.frmBrowse
      Dim lcsql As String
      Dim lctable() As String
      Dim lcfrmbrowse As New FrmCommonBrowse
      Try
         lcsql = ""
         lcsql += " select billprefix.firmnumber as ""Firm Number"",billprefix.exchange as ""Exchange"",billprefix.groupcode as ""Book Type"",billprefix.vallan as ""Settlement"","
         lcsql += " billprefix.groupname as ""Book Type"",billprefix.contprefix as ""Cont. Prefix"",billprefix.billprefix as ""Bill Prefix"",billprefix.deliprefix as ""Del. Prefix"" from ldbo.billprefix@cmldlink "
         lcsql += " order by billprefix.exchange,billprefix.groupcode,billprefix.vallan,firmnumber "
         With lcfrmbrowse
            .pcBrowseInputString = "cfirmnumber,exchange,groupcode,vallan" '' Present Report Layout(Delimitered)
            .pcBrowFormCap = Me.Text ''FormCaption
            .Width = 600
            .grvwBrowse.OptionsView.ColumnAutoWidth = False
            .pcBrowQuery = lcsql
            .grvwBrowse.OptionsView.ShowAutoFilterRow = True
            .StartPosition = FormStartPosition.Manual
            .Location = New Point(200, 200)
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
               Exit Sub
            End If
            lctable = Split(lcfrmbrowse.pcBrowRetString, ",")
            If lctable.Count > 0 Then
               DisplayRecords(lctable(0), lctable(1), lctable(2), lctable(3))
            End If
            ' The navigator moves to the position the browse dialog reports for the chosen row.
            dnFillDisplay.Position = .pnNetPosition
         End With

      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Opens the common search dialog; the field list pairs each caption with its column using § and
   ''' separates pairs with ¥, and the ORDER BY matches the navigator table's.
   ''' </summary>
   Private Sub frmLDPrefixMast_frmSearch() Handles Me.frmSearch
      Dim lcfrmSearch As frmCommonSearch
      Dim lcsql As String
      Dim lctable() As String
      Try
         lcfrmSearch = New frmCommonSearch
         lcsql = ""
         lcsql = ""
         lcsql += " select billprefix.firmnumber as ""Firm Number"",billprefix.exchange as ""Exchange"",billprefix.groupcode as ""Book Type"",billprefix.vallan as ""Settlement"""
         lcsql += " from ldbo.billprefix@cmldlink"
         pHelpon = ""
         With lcfrmSearch
            .pcSearchFormCap = "Find : " & Me.Text
            .StartPosition = FormStartPosition.CenterParent
            .SearchSQL = lcsql
            .OrderBy = " order by billprefix.exchange,billprefix.groupcode,billprefix.vallan,firmnumber "
            .SearchFiledsList = "Firm Number§billprefix.firmnumber¥Exchange§billprefix.exchange¥Group Code§billprefix.groupcode¥Vallan§billprefix.vallan"
         End With
         lcfrmSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
         lcfrmSearch.ShowDialog(Me)

         If lcfrmSearch.pcSearchRetString <> "" Then
            ' The result holds firm, exchange, group code and settlement separated by ¥; each part
            ' is trimmed before DisplayRecords runs.
            lctable = Split(lcfrmSearch.pcSearchRetString, "¥")
            DisplayRecords(lctable(0).Trim, lctable(1).Trim, lctable(2).Trim, lctable(3).Trim)
            dnFillDisplay.Position = lcfrmSearch.pnNetPosition '' Getting Current Position
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Deletes the shown record after the right check and a confirmation; a blank exchange means no
   ''' record is shown. OnSave then sends the current control values with D, and refreshForm shows
   ''' the navigator row because mcexchange stays empty.
   ''' </summary>
   Private Sub frmLDPrefixMast_frmDelete() Handles Me.frmDelete
      Dim lcRetval As String
      Dim lcRight As String
      Try
         lcRight = "LDPrefixNumbermastDel"
         lcRetval = ""
         If Checkrole(lcRight, lcRetval) = False Then
            Exit Sub
         End If
         If leexchange.Text.Trim <> "" Then
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
               mcUact = "D"
               OnSave()
            End If
         Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Data does not Exist for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   Private Sub frmLDPrefixMast_frmExcel() Handles Me.frmExcel
      ' The timestamp in the name gives each export its own file in gcLocalOutPutFolder.
      Dim lcfile As String = "ProfileNumber_" & Now.ToString("ddMMyyHHmmss") & ".xlsx"
      Try
         ' Exports the grid view as it is shown, then formats the file using the view's column and
         ' row counts.
         grvwPrefixNumber.ExportToXlsx(gcLocalOutPutFolder & "\" & lcfile)
         Format_GridExcelfile(gcLocalOutPutFolder & "\" & lcfile, "Bill Prefix Details", "A1:H8", grvwPrefixNumber.Columns.Count, grvwPrefixNumber.RowCount, "")
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' KeyPreview, set in Load, makes the form see these keys before the focused control.
   ''' </summary>
   Private Sub frmLDPrefixMast_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
      Try
         If e.KeyCode = Keys.Escape Then
            ' Escape does something only during Add or Edit, and on Yes discards the input through
            ' refreshForm.
            If mcUact = "I" Or mcUact = "U" Then
               If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                  refreshForm()
               End If
            End If
         End If
         ' In browse mode P and N press the navigator's Prev and Next buttons, which goes through
         ' dnFillDisplay_ButtonClick and so displays the new row.
         If mcUact <> "I" And mcUact <> "U" Then
            If e.KeyCode = Keys.P Then
               dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
               dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
            End If
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   Private Sub frmLDPrefixMast_frmRefresh() Handles Me.frmRefresh
      Try
         refreshForm()
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

	Private Sub frmLDPrefixMast_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
		Try
			' When maximized, the frmMenu logo and motto controls are sent behind other controls.
			If Me.WindowState = FormWindowState.Maximized Then
				With frmMenu
					.PicApexLogo.SendToBack()
					.PnlCntrApexlogo.SendToBack()
					.lblapexMoto.SendToBack()
					.PnlApexMoto.SendToBack()
				End With
			ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
				With frmMenu
				End With
			End If

		Catch ex As Exception
			Call CatchOperations(ex, Me)
		End Try
	End Sub

	''' <summary>
	''' F2 opens a settlement search over the settle table, but only when the form is not in browse
	''' mode; just the fourth returned field, the settlement, is copied into the box.
	''' </summary>
	Private Sub ctxtSettlement_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtSettlement.KeyDown
      Dim lcfrmSearch As New frmCommonSearch
      Dim lcsql As String = ""
      Dim lctable() As String
      Try
         If mcUact = "" Then Exit Sub
         If e.KeyCode = Keys.F2 Then
            pHelpon = ""
            lcsql = ""
            lcsql += "select settle.firmnumber as ""Firm Number"",settle.exchcode ""Exchange"",settle.groupname as ""Book Type"",settle.vallan as ""Settlement"" from settle@cmldlink "
            With lcfrmSearch
               .pcSearchFormCap = "Find : Settlement"
               .StartPosition = FormStartPosition.CenterParent
               .SearchSQL = lcsql
               .SearchFiledsList = "Firm Number§settle.firmnumber¥Exchange§settle.exchcode¥Book Type§settle.groupname¥Settlement§settle.vallan "
               .OrderBy = "order by settle.firmnumber,settle.exchcode,settle.groupcode,settle.vallan"
            End With
            lcfrmSearch.ShowDialog(Me)

            If lcfrmSearch.pcSearchRetString <> "" Then
               lctable = Split(lcfrmSearch.pcSearchRetString, "¥")
               ctxtSettlement.Text = lctable(3).ToString
            End If
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Although named for the bill prefix, this handles key presses in the settlement box during Add
   ''' or Edit: a character that clsValidate rejects against the listed set is cleared from the key
   ''' press.
   ''' </summary>
   Private Sub ctxtBillPrefix_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtSettlement.KeyPress
      Dim lbMsg As Boolean
      Dim lcvalidation As clsValidate.CustomValidationRule
      Try
         If mcUact = "I" Or mcUact = "U" Then
            lcvalidation = New clsValidate.CustomValidationRule
            lbMsg = lcvalidation.Validate(sender, e.KeyChar, "!#$%^&*()+~`<>?/':;,{}[]""""|-=@", " Validation", False)
            If lbMsg = False Then
               e.KeyChar = ""
            End If
         End If
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Keeps the summary grid's focused row in step with the navigator; a negative position, as on
   ''' an empty table, is ignored.
   ''' </summary>
   Private Sub dnFillDisplay_PositionChanged(sender As Object, e As EventArgs) Handles dnFillDisplay.PositionChanged
      Try
         If dnFillDisplay.Position >= 0 Then grvwPrefixNumber.FocusedRowHandle = dnFillDisplay.Position
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Outside Add and Edit, shows the clicked firm under the exchange, group code and settlement
   ''' already in the editors; mbcalledbyfirm keeps the firm list as it is.
   ''' </summary>
   Private Sub grvwFirmDetail_RowCellClick1(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
      Try
         If mcUact = "I" Or mcUact = "U" Then Exit Sub
         mbcalledbyfirm = True
         DisplayRecords(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"), leexchange.Text.Trim, leBookType.EditValue, ctxtSettlement.Text.Trim)
      Catch ex As Exception
         Call CatchOperations(ex, Me)
      End Try
   End Sub

   ''' <summary>
   ''' Space opens the firm combo's dropdown list.
   ''' </summary>
   Private Sub ccboFirmnumber_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboFirmnumber.KeyDown
      If e.KeyCode = Keys.Space Then
         ccboFirmnumber.ShowPopup()
      End If
   End Sub
    End Class
