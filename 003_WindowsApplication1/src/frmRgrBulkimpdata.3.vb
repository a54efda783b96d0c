' Sets up the bulk-import screen. On Load it positions the form, fills the import-option combo
' with one of two option lists chosen by gb_Params(16), and builds the toolbar. It then resets the
' progress chart and count labels, sets the toolbar so only Save starts disabled, and binds the
' main grid through loadGrid. loadGrid asks tmpclsImport for data and turns the returned string
' into a table with xmlNodetoDataset, which also reports a status. The firm lookup fills itself
' separately from clsFT when its window handle is created. Option Compare Text makes the string
' comparisons below ignore case.
Option Compare Text
Imports DevExpress.Spreadsheet.Functions
Imports DevExpress.Utils.Extensions
Partial Public Class frmRgrBulkimpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Read during Load to build the form caption and the group title, so it needs a value before
    ''' the form is shown.
    ''' </summary>
    Private _strMainFrmID As String

    Private _MainTB As LDToolBar
    Private _LDcomFun As LDcommonFunctions
    ''' <summary>
    ''' Set to "CCMDES" each time loadGrid gets past the data request.
    ''' </summary>
    Private filename_Primary As String
    ''' <summary>
    ''' tmpclsImport supplies the grid data and clsFT supplies the firm list; neither is assigned in
    ''' this class part.
    ''' </summary>
    Private tmpclsImport As TORVEDOR.clsImportExport
    Private clsFT As TORVEDOR.clsLdmasterdetails

    Private Sub frmRgrBulkimpdata_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reading Me.Handle creates the window handle if it does not yet exist, so the close
        ' button can be disabled this early.
        _LDcomFun.LD_DisableCloseButton(Me.Handle)
        ' Names of the toolbar buttons to create; the list is handed to LD_ToolBar once the combo
        ' is filled.
        Dim arrtbr As New ArrayList
        Dim tmptable As New DataTable
        Dim ssql As String = ""

        Try

            '----------Position
            Me.Top = 0
            Me.Left = 0

            '----------Bring to front
            Me.BringToFront()

            '----------Toolbar
            With arrtbr
                .Add("tbtnSave")
                .Add("tbtnDel")
                .Add("tbtnRefresh")
                .Add("tbtncancel")
            End With

            ' Under Option Compare Text the comparison ignores case, so "true" or "TRUE" also
            ' selects the longer list below. In both lists index 0 is the "Select One" entry.
            If gb_Params(16) <> "True" Then

                cmbBulkOption.Properties.Items.Clear()
                cmbBulkOption.Properties.Items.Add("Select One")
                cmbBulkOption.Properties.Items.Add("Customers")
                cmbBulkOption.Properties.Items.Add("Meters")
                cmbBulkOption.Properties.Items.Add("All CCB Related Details")
                cmbBulkOption.Properties.Items.Add("Append All")
                cmbBulkOption.Properties.Items.Add("Category Code")
                cmbBulkOption.Properties.Items.Add("Status Code")
                cmbBulkOption.Properties.Items.Add("Special Books")
                cmbBulkOption.Properties.Items.Add("Id Proof")
                cmbBulkOption.Properties.Items.Add("Life Times")
                cmbBulkOption.Properties.Items.Add("Replacement Letter")
                '--------------------- BULK EDIT MODIFICATION 
                cmbBulkOption.Properties.Items.Add("Route")

            Else

                cmbBulkOption.Properties.Items.Clear()
                cmbBulkOption.Properties.Items.Add("Select One")
                cmbBulkOption.Properties.Items.Add("Customers & Meters")
                cmbBulkOption.Properties.Items.Add("Special Books")
                cmbBulkOption.Properties.Items.Add("Append Meters and Readings")
                cmbBulkOption.Properties.Items.Add("Regions")
                cmbBulkOption.Properties.Items.Add("Department")
                cmbBulkOption.Properties.Items.Add("Designations")
                cmbBulkOption.Properties.Items.Add("Bank Master")
                cmbBulkOption.Properties.Items.Add("Import Option 1")
                cmbBulkOption.Properties.Items.Add("Id Proof")
                cmbBulkOption.Properties.Items.Add("Life Times")
                cmbBulkOption.Properties.Items.Add("Import Option 2")
                cmbBulkOption.Properties.Items.Add("Import Option 3")
                cmbBulkOption.Properties.Items.Add("Import Option 4")
                cmbBulkOption.Properties.Items.Add("Import Option 5")
                cmbBulkOption.Properties.Items.Add("Import Option 6")
                cmbBulkOption.Properties.Items.Add("Import Option 7")
                cmbBulkOption.Properties.Items.Add("Append All")
                cmbBulkOption.Properties.Items.Add("Import Option 8")
                cmbBulkOption.Properties.Items.Add("Replacement Letter")
                cmbBulkOption.Properties.Items.Add("Walk Thru")
                cmbBulkOption.Properties.Items.Add("Holidays")
                '--------------------- BULK EDIT MODIFICATION 
                cmbBulkOption.Properties.Items.Add("Route")
                cmbBulkOption.Properties.Items.Add("Users")
                cmbBulkOption.Properties.Items.Add("Customers")
                cmbBulkOption.Properties.Items.Add("Meters")
                cmbBulkOption.Properties.Items.Add("All CCB Related Details")
                cmbBulkOption.Properties.Items.Add("Category Code")
                cmbBulkOption.Properties.Items.Add("Status Code")
                cmbBulkOption.Properties.Items.Add("Pricetariff")
                cmbBulkOption.Properties.Items.Add("Import Option 9")

            End If

            '----------Load toolbar
            _MainTB = New LDToolBar
            ' Builds the bar from the names in arrtbr on BarManagerImpdata; the permission loop
            ' further down relies on these items existing.
            _MainTB.LD_ToolBar(Me, BarManagerImpdata, Bar, arrtbr)


            '----------------initialize controls
            picedit.Visible = False
            lblLoading.Visible = False

            ' The three chart points are set to zero and the six labels are cleared, so no counts
            ' from an earlier import remain on screen until a new run fills them.
            With ChartBar
                .Visible = True     '---------Show the chart 
                .Series(0).Points(0).Values(0) = 0
                .Series(0).Points(1).Values(0) = 0
                .Series(0).Points(2).Values(0) = 0
            End With

            lblTRec.Text = ""
            lblTSRec.Text = ""
            lblTUSRec.Text = ""

            lblTrecno.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""

            ChartBar.RefreshData()

            '-------------Set Form caption dynamically
            Me.Text = "Bulk Import of Data for" & " " & _strMainFrmID
            Grmain.Text = _strMainFrmID

            '-------------Assign Toolbar Permissions
            For Each BarItem In BarManagerImpdata.Items
                If Not BarItem.Tag.ToString = "" Then
                    If BarItem.Tag = "Save" Then
                        BarItem.Enabled = False
                    Else
                        BarItem.Enabled = True
                    End If
                End If
            Next
            Call loadGrid()

            '----------Show combo
            cmbBulkOption.Visible = True

            '----------Make hidden
            lblFirm.Visible = False
            lefirm.Visible = False

            ' Hides the shared wait form as the last step, after the grid is bound.
            WaitForm.Instance.Visible = False

        Catch ex As Exception
            ' Any exception is shown with this form as owner, and the steps after the failing one
            ' do not run.
            LDEXMsg(ex, Me)
        End Try
    End Sub

    Private Sub loadGrid()

        '------------------------------------------------------------------------------------------------------------------------------'
        '               ROUTINE TO LOAD GRID    
        '------------------------------------------------------------------------------------------------------------------------------'

        Dim tmpsec As String = ""
        Dim Lntmpsec As String = ""
        Dim tmpGrid As DataTable = New DataTable()
        Dim LDconn As New LDconnection

        Try


            ' The second call fills Lntmpsec with a status. Its first two characters "YP" mean
            ' success. Otherwise the text from index 3 onward is shown, so "EE-Timeout" would
            ' display "Timeout". A status shorter than two characters makes Substring throw into
            ' the Catch.
            tmpsec = tmpclsImport.getRgrbulkimpdata(clsAuth, 1, "", clsComp)
            filename_Primary = "CCMDES"
            tmpGrid = New DataTable()
            tmpGrid = xmlNodetoDataset(tmpsec, mlstrUname, mlstrPwd, mlstrDsn(0), Lntmpsec, clsComp)
            If Lntmpsec.Substring(0, 2) = "YP" Then
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, Lntmpsec.Substring(3), "Error while Getting data from" & " " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Binding the DefaultView keeps the grid tied to the returned table. The view is made
            ' read-only and its group panel is hidden.
            grConMain.DataSource = tmpGrid.DefaultView
            grVwMain.OptionsBehavior.Editable = False
            grVwMain.OptionsView.ShowGroupPanel = False
            LDconn = Nothing


            ' Indexing assumes at least three columns came back; fewer raises into the Catch after
            ' the data is already bound.
            With grVwMain
                .Columns(0).Width = 90
                .Columns(1).Width = 30
                .Columns(2).Width = 90
            End With

        Catch ex As Exception
            LDEXMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' HandleCreated can fire again when a handle is recreated, so the Nothing check makes the list
    ''' load only once.
    ''' </summary>
    Private Sub lefirm_HandleCreated(sender As Object, e As EventArgs) Handles lefirm.HandleCreated
        Dim fullPathStr As String = ""
        Dim LnfulPathStr As String = ""

        Try
            With lefirm
                If (.Properties.DataSource Is Nothing) Then

                    ' The status text placed in LnfulPathStr is not checked here, so a failed
                    ' request still binds whatever table comes back.
                    fullPathStr = clsFT.getALLFirmnumber(clsAuth, 4, clsComp)
                    .Properties.DataSource = xmlNodetoDataset(fullPathStr, mlstrUname, mlstrPwd, mlstrDsn(0), LnfulPathStr, clsComp).DefaultView
                    ' Typing completes against the list without opening the dropdown. "Firm Id" is
                    ' the hidden value and "Firm Name" is the shown text.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Firm Name", 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Firm Id", 10, "Firm Id"))
                    .Properties.DisplayMember = "Firm Name"
                    .Properties.ValueMember = "Firm Id"
                    .Properties.Columns("Firm Id").Visible = False

                End If
            End With

        Catch ex As Exception
            LDEXMsg(ex, Me)
        End Try
    End Sub

End Class
