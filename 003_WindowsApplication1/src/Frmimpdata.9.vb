' Prepares and launches a file import on frmImpData. btnbrowse_Click resets the form's result
' labels and progress chart, then configures the dialog owned by frmMain according to the current
' headerTitle, checking required selections before the dialog opens. Once a file is picked, it
' stores the file name, the full path and a temp path in form fields. It then clears import state
' through clearimpilevar and hands the work to BackGroundImportData on a new thread held in CA.
' Option Compare Text makes every string comparison in the file ignore letter case, including both
' Select Case blocks on headerTitle and the cbokraoption checks.
Option Compare Text

Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraNavBar
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports DevExpress.XtraEditors

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Works in two stages keyed on headerTitle. The first Select Case chooses the template and
    ''' dialog settings, and can return early when a required input is blank. The second decides,
    ''' after a file is chosen, whether the background import starts. No data is loaded here;
    ''' loading happens on the worker thread.
    ''' </summary>
    Private Sub btnbrowse_Click()
        Try
            ' Both fields are reset first, so an early Return or a cancelled dialog leaves them
            ' empty instead of holding values from an earlier browse. The six result labels are
            ' blanked for the same reason.
            txtlocsp = ""
            imptemplate = ""
            lblTRec.Text = ""
            lblTSRec.Text = ""
            lblTUSRec.Text = ""
            lblTrecno.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""
            ' picedit and lblLoading stay hidden until a file is actually chosen; they are shown
            ' again just before the worker thread starts.
            picedit.Visible = False
            lblLoading.Visible = False
            ChartBar.Visible = True

            ' Zeroes the first three points of the first chart series, so the chart must hold a
            ' series with at least three points. Otherwise the indexing throws and the exception
            ' lands in the Catch below. RefreshData then redraws the chart with the zeroed values.
            ChartBar.Series(0).Points(0).Values(0) = 0
            ChartBar.Series(0).Points(1).Values(0) = 0
            ChartBar.Series(0).Points(2).Values(0) = 0
            ChartBar.RefreshData()
            ' Most branches set imptemplate and preferredSampleFile and write some of Title,
            ' Filter and FileName on frmMain.Cmdlg. That dialog object belongs to frmMain and
            ' outlives this call, so any property a branch leaves unset keeps the value it last
            ' held, such as a Filter set by a previous import type.
            Select Case headerTitle
                Case A.MC(5071069)
                    imptemplate = A.MC(5073983)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074020)
                        .Filter = A.MC(5074069)
                        .FileName = A.MC(5074090)
                    End With
                    ' ImportingData is set only in some branches; where a branch skips it, the
                    ' property keeps its earlier value.
                    Me.ImportingData = A.MC(5072702)
                ' This branch sets only the dialog Title, so Filter and FileName carry over from
                ' the last use of Cmdlg.
                Case A.MC(5072711)
                    imptemplate = A.MC(5074105)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074128)
                    End With
                Case A.MC(5071129)
                    ' Convert.ToString turns a Nothing EditValue into an empty string, so this
                    ' check also blocks when no item is chosen. The later branches call
                    ' EditValue.ToString directly, which throws when EditValue is Nothing. In that
                    ' case ErrorCatching reports the exception instead of this message box
                    ' appearing.
                    If Convert.ToString(ledpcode.EditValue) = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5074173), A.MC(1127371) & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If

                    imptemplate = A.MC(5074105)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074220)
                        .Filter = A.MC(5074267)
                        .FileName = A.MC(5074292)
                    End With
                Case A.MC(5071164)
                    ' Return leaves before the dialog opens, but only after the labels and chart
                    ' above have already been reset.
                    If ledpcode.EditValue.ToString = "" Then
                        XtraMessageBox.Show(Me, A.MC(5074173), A.MC(131420), MessageBoxButtons.OK)
                        Return
                    End If

                    imptemplate = A.MC(5074311)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074344)
                        .Filter = A.MC(5074267)
                        .FileName = A.MC(5074292)
                    End With
                    Me.ImportingData = A.MC(5072675)
                ' These two titles only pass the ledpcode check and write no template or dialog
                ' setting. imptemplate stays empty from the reset, and the dialog opens with its
                ' earlier settings.
                Case A.MC(5071226), A.MC(5071092)
                    If ledpcode.EditValue.ToString = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5074173), A.MC(131420), MessageBoxButtons.OK)
                        Return
                    End If

                Case A.MC(5071195)
                    imptemplate = A.MC(5074311)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074425)
                        .Filter = A.MC(5074502)
                        .FileName = A.MC(5074527)
                    End With
                    Me.ImportingData = A.MC(5072684)
                Case A.MC(5071257)
                    ' Unlike the earlier ledpcode checks, this one also moves focus to ledpcode so
                    ' the user can pick a value straight away.
                    If ledpcode.EditValue.ToString = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5074173), A.MC(1127371) & Me.Text, MessageBoxButtons.OK)
                        ledpcode.Focus()
                        Return
                    End If

                    imptemplate = A.MC(5074311)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074546)
                        .Filter = A.MC(5074595)
                        .FileName = A.MC(5074612)
                    End With
                    Me.ImportingData = A.MC(5072762)
                Case A.MC(5071304)
                    If ledpcode.EditValue.ToString = "" Then
                        ' Same ledpcode check as above, but with a different message,
                        ' A.MC(5074623), which this branch and the next share.
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5074623), A.MC(1127371) & Me.Text, MessageBoxButtons.OK)
                        ledpcode.Focus()
                        Return
                    End If

                    imptemplate = A.MC(5074311)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074660)
                        .Filter = A.MC(5074595)
                        .FileName = A.MC(5074612)
                    End With
                    Me.ImportingData = A.MC(5074729)
                Case A.MC(5071357)
                    If ledpcode.EditValue.ToString = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5074623), A.MC(1127371) & Me.Text, MessageBoxButtons.OK)
                        ledpcode.Focus()
                        Return
                    End If

                    imptemplate = A.MC(5074311)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074738)
                        .Filter = A.MC(5074595)
                        .FileName = A.MC(5074612)
                    End With
                    Me.ImportingData = A.MC(1389124)
                ' The only branch that sets preferredSampleFile to A.MC(1569546); every other
                ' branch that sets it uses A.MC(1122196).
                Case A.MC(5071408)
                    imptemplate = A.MC(5073983)
                    preferredSampleFile = A.MC(1569546)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074805)
                        .Filter = A.MC(1800153)
                        .FileName = A.MC(1800166)
                    End With
                Case A.MC(5071451)
                    imptemplate = A.MC(5074854)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074895)
                        .Filter = A.MC(3700445)
                        .FileName = A.MC(1800166)
                    End With
                ' Same dialog title and filter as the branch above; only the default file name
                ' differs.
                Case A.MC(5072780)
                    imptemplate = A.MC(5074854)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5074895)
                        .Filter = A.MC(3700445)
                        .FileName = A.MC(3700464)
                    End With
                ' A cbokraoption choice is required before the dialog opens. Trim makes a value of
                ' only spaces count as blank.
                Case A.MC(5072598)
                    If cbokraoption.Text.ToString.Trim = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5074944), A.MC(1127371) & Me.Text, MessageBoxButtons.OK)
                        cbokraoption.Focus()
                        Return
                    End If
                    imptemplate = A.MC(5075013)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075050)
                        .Filter = A.MC(3700445)
                        ' The chosen option decides the default file name. One value gives
                        ' A.MC(5075091), five others share A.MC(2702241), and anything else falls
                        ' back to A.MC(3700464). Or evaluates every comparison, which changes
                        ' nothing here since none of them has side effects.
                        If cbokraoption.Text.Trim = A.MC(1928519) Then
                            .FileName = A.MC(5075091)
                        ElseIf cbokraoption.Text.Trim = A.MC(1928708) Or cbokraoption.Text.Trim = A.MC(5069611) Or cbokraoption.Text.Trim = A.MC(5069640) Or cbokraoption.Text.Trim = A.MC(5069659) Or cbokraoption.Text.Trim = A.MC(5072642) Then
                            .FileName = A.MC(2702241)
                        Else
                            .FileName = A.MC(3700464)
                        End If
                    End With
                Case A.MC(5072826)
                    imptemplate = A.MC(5075102)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075137)
                        .Filter = A.MC(5075192)
                        .FileName = A.MC(5075213)
                    End With
                Case A.MC(1585863)
                    imptemplate = A.MC(5075228)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075261)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072556)
                    imptemplate = A.MC(5075306)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075343)
                        .Filter = A.MC(3700445)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5071632)
                    imptemplate = A.MC(5075376)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075407)
                        .Filter = A.MC(3700445)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5070983)
                    imptemplate = A.MC(5075442)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075473)
                        .Filter = A.MC(3700445)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5071517)
                    imptemplate = A.MC(5075508)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075551)
                        .FileName = A.MC(1800166)
                    End With
                ' This branch and the next leave imptemplate empty and reuse headerTitle itself as
                ' the dialog title.
                Case A.MC(5071800)
                    imptemplate = ""
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = headerTitle
                        .FileName = A.MC(3700464)
                    End With
                Case A.MC(5072573)
                    imptemplate = ""
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = headerTitle
                        .FileName = A.MC(1940492)
                    End With
                ' FileName is assigned twice in this With block, and the second value,
                ' A.MC(1940492), is the one the dialog opens with. The same holds in the two
                ' branches below that repeat the pair.
                Case A.MC(5071564)
                    imptemplate = A.MC(5075598)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075643)
                        .FileName = A.MC(1800166)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5071655)
                    imptemplate = A.MC(5075702)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075749)
                        .FileName = A.MC(1800166)
                    End With
                Case A.MC(5071706)
                    imptemplate = A.MC(5075800)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5071706)
                        .FileName = A.MC(1800166)
                        .FileName = A.MC(1940492)
                    End With
                ' Two titles share this branch and get identical template and dialog settings.
                Case A.MC(5071757), A.MC(5071837)
                    imptemplate = A.MC(5403)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = headerTitle
                        .FileName = A.MC(1800166)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5071874)
                    If ledpcode.EditValue.ToString = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5074173), A.MC(131420), MessageBoxButtons.OK)
                        Return
                    End If
                    imptemplate = A.MC(5075847)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5075880)
                        .Filter = A.MC(5075917)
                        .FileName = A.MC(1940492)
                    End With
                    Me.ImportingData = A.MC(5073055)
                Case A.MC(5071911)
                    imptemplate = A.MC(5075930)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5071911)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5071956)
                    imptemplate = A.MC(5075963)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5071956)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072003)
                    imptemplate = A.MC(5075998)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072003)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5070794)
                    ' An empty firm box blocks the import. Some of the lefirm checks below also
                    ' move focus to lefirm and others do not.
                    If lefirm.Text = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5076037), A.MC(131420), MessageBoxButtons.OK)
                        lefirm.Focus()
                        Return
                    End If
                    imptemplate = A.MC(5076086)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5070794)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072048)
                    imptemplate = A.MC(5076117)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072048)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072201)
                    If lefirm.Text = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5076037), A.MC(131420), MessageBoxButtons.OK)
                        Return
                    End If
                    imptemplate = A.MC(5076148)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072201)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072091)
                    imptemplate = A.MC(5076177)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072091)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072242)
                    imptemplate = A.MC(5076214)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072242)
                        .FileName = A.MC(3700464)
                    End With
                Case A.MC(5072140)
                    imptemplate = A.MC(5076247)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072140)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072384)
                    imptemplate = A.MC(5076288)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072384)
                        .FileName = A.MC(2702241)
                    End With
                Case A.MC(2825746)
                    If lefirm.Text = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5076327), A.MC(131420), MessageBoxButtons.OK)
                        lefirm.Focus()
                        Return
                    End If
                    ' CallByName reads the property named by A.MC(1366179) from
                    ' leexchange.EditValue at run time. If EditValue is Nothing or lacks that
                    ' property, the call throws and ErrorCatching reports it. A match with
                    ' A.MC(5403) blocks the import, and this check runs only after the lefirm
                    ' check has passed.
                    If CallByName(leexchange.EditValue, A.MC(1366179), CallType.Get) = A.MC(5403) Then
                        XtraMessageBox.Show(Me, A.MC(5076378), A.MC(1127371) & Me.Text, MessageBoxButtons.OK)
                        leexchange.Focus()
                        Return
                    End If
                    imptemplate = A.MC(5076431)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(2825746)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5071006)
                    imptemplate = A.MC(5076474)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5071006)
                        .FileName = A.MC(3700464)
                    End With
                Case A.MC(5072316)
                    If lefirm.Text = "" Then
                        XtraMessageBox.Show(Me, A.MC(5076037), A.MC(131420), MessageBoxButtons.OK)
                        Return
                    End If
                    imptemplate = A.MC(5076148)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072316)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072419)
                    imptemplate = A.MC(5076214)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072419)
                        .FileName = A.MC(3700464)
                    End With
                Case A.MC(5072339)
                    imptemplate = A.MC(5076214)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072339)
                        .FileName = A.MC(3700464)
                    End With
                Case A.MC(5072293)
                    imptemplate = A.MC(5076507)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072293)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5070858)
                    If lefirm.Text = "" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, A.MC(5076037), A.MC(131420), MessageBoxButtons.OK)
                        lefirm.Focus()
                        Return
                    End If
                    imptemplate = A.MC(5076534)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5070858)
                        .FileName = A.MC(1940492)
                    End With
                Case A.MC(5072470)
                    imptemplate = A.MC(5076587)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072470)
                        .FileName = A.MC(1800166)
                    End With
                Case A.MC(5072531)
                    imptemplate = A.MC(5076648)
                    preferredSampleFile = A.MC(1122196)
                    With My.Forms.frmMain.Cmdlg
                        .Title = A.MC(5072531)
                        .FileName = A.MC(1800166)
                    End With
            End Select

            ' CheckFileExists and CheckPathExists make the dialog itself refuse names that do not
            ' exist. So when OK comes back, the code below is handed an existing file.
            My.Forms.frmMain.Cmdlg.CheckFileExists = True
            My.Forms.frmMain.Cmdlg.CheckPathExists = True
            ' Any result other than OK skips every remaining step. txtlocsp and imptemplate keep
            ' the values set above, and the loading controls stay hidden.
            If My.Forms.frmMain.Cmdlg.ShowDialog() = DialogResult.OK Then
                ' A blank FileName ends the handler without starting anything.
                If My.Forms.frmMain.Cmdlg.FileName = "" Then Exit Sub

                ' SafeFileName holds only the name and extension, while FileName holds the full
                ' path; the two are kept in separate fields.
                txtlocsp = My.Forms.frmMain.Cmdlg.SafeFileName
                txtfile_path = My.Forms.frmMain.Cmdlg.FileName
                ' tempdirectory joins A.Gp.tempDirectory, A.MC(61106) and the bare file name, so
                ' it changes with every file picked.
                tempdirectory = A.Gp.tempDirectory & A.MC(61106) & txtlocsp

                ' A second guard that stops here if SafeFileName came back empty even though
                ' FileName did not.
                If txtlocsp = "" Then Exit Sub
                Select Case headerTitle
                    ' This list decides which titles start the import. It contains three values
                    ' with no branch in the first Select Case: A.MC(5072871), A.MC(5071484) and
                    ' A.MC(5073008). For those, the dialog opened with its leftover settings and
                    ' imptemplate empty, yet the import still starts.
                    Case A.MC(5071069), A.MC(5071129), A.MC(5071226), A.MC(5071164), A.MC(5071195), A.MC(5072711), A.MC(5071257), A.MC(5071304), A.MC(5071357), A.MC(5071408), A.MC(5071451), A.MC(5072598), A.MC(5072826), A.MC(1585863), A.MC(5072556), A.MC(5071632), A.MC(5070983), A.MC(5071517), A.MC(5072573), A.MC(5071564), A.MC(5071655), A.MC(5071092), A.MC(5072871), A.MC(5072780), A.MC(5071706), A.MC(5071757), A.MC(5071484), A.MC(5071837), A.MC(5071800), A.MC(5071874), A.MC(5071911), A.MC(5071956), A.MC(5072003), A.MC(5070794), A.MC(5072048), A.MC(5072201), A.MC(5072091), A.MC(5072242), A.MC(5072140), A.MC(5072384), A.MC(2825746), A.MC(5071006), A.MC(5072316), A.MC(5072419), A.MC(5072339), A.MC(5072293), A.MC(5073008), A.MC(5072470), A.MC(5072531)
                        ' clearimpilevar runs on this thread before the worker starts, so whatever
                        ' it resets is finished before BackGroundImportData begins.
                        Call clearimpilevar()
                        ' The edit picture and the loading text are made visible before Start, so
                        ' they show while the worker runs.
                        picedit.Visible = True
                        lblLoading.Text = A.MC(5076679)
                        lblLoading.Visible = True
                        ' Each import gets a fresh Thread, overwriting CA. The fields set above
                        ' are written before Start, so they are in place when the thread begins.
                        ' Exceptions thrown inside BackGroundImportData are not caught by this
                        ' Try, which covers only the calling thread.
                        CA = New System.Threading.Thread(AddressOf BackGroundImportData)
                        CA.Start()
                    ' A title outside the list only hides the loading label; txtlocsp,
                    ' txtfile_path and tempdirectory still hold the chosen file.
                    Case Else
                        lblLoading.Visible = False
                End Select
            End If
        Catch ex As Exception
            ' ErrorCatching receives the exception along with this form. This covers failures from
            ' the null EditValue checks, CallByName, chart indexing, the dialog and thread
            ' creation.
            ErrorCatching(ex, Me)
        End Try
    End Sub

End Class
