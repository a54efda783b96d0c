' Drives a master POA form. Load builds the toolbar, fills the DNFillDisplay list from a
' cross-database query into moDataTable, and fills the combo boxes. If the list has rows, the
' first row sets mnDPid and mcPOAInternalrefid and is passed to DisplayRecords and FillGrid. A
' wait form opened in the constructor stays up until Load finishes. Closing the form is refused
' unless IsExiting is set.
Option Compare Text
Imports ZENSATRO.LD_DataCall
Imports ZENSATRO.LDToolBar
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds the POA ID and DP ID pairs from FillDNFillDisplay: column 0 is "POA ID" and column 1
    ''' is "DP ID", following the select list order.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moViewGrid As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' Trimmed POA ID of the record on display; it stays empty when the list has no rows.
    ''' </summary>
    Private mcPOAInternalrefid As String = ""
    Private repoleYorN As New RepositoryItemImageComboBox

    Public Sub New()
        MyBase.New()
        ' Opened before the controls are built and closed in the Finally of Load, so it covers the
        ' whole startup.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmMasterPOA_FormClosing(ByVal sender As System.Object, _
ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close request is cancelled while IsExiting is False, so only code that sets it
        ' first can close the form.
        If IsExiting = False Then e.Cancel = True
    End Sub


    Private Sub frmMasterPOA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lcGrdValue As String = ""
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim loArrList As New ArrayList
            With loArrList
                'common functions
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loArrList)
            FillDNFillDisplay()
            FillComboBox()
            ' When the query fails or returns nothing, no record is shown and the POA fields stay
            ' empty.
            If moDataTable.Rows.Count > 0 Then

                mnDPid = moDataTable.Rows(0).Item(1).ToString
                mcPOAInternalrefid = moDataTable.Rows(0).Item(0).ToString.Trim
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid(moDataTable.Rows(0).Item(1), moDataTable.Rows(0).Item(0).ToString)

            End If
            moClientMasterHelper = New ClientMaster_Helper
            moClientMasterHelper.AddAutoCompleteData(ctxtCountry, ClientMaster_Helper.AutoCompletePurpose.Country)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Shows "Yes" for the stored value "Y" and "No" for "N"; NullText keeps an unset value
            ' blank.
            Me.repoleYorN.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() _
                                        {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 0), _
                                        New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 1)})
            Me.repoleYorN.NullText = " "
            ' Save starts disabled and all other items start enabled; every item's hint is set to
            ' its name.
            For Each item In Me.brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else

                    item.enabled = True
                End If
                item.hint = item.name
            Next

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs whether Load succeeds or throws, so the wait form is always dismissed.
            WaitForm.Instance("Loading...", Nothing) = False
        End Try
    End Sub

    Private Sub FillDNFillDisplay()
        Dim lcErrStr As String
        Dim lcCompanySelstring As String
        Try
            lcErrStr = ""
            lcCompanySelstring = ""

            lcCompanySelstring = ""

            ' DISTINCT collapses duplicate pairs from the lookup joins. Sorting by DP ID, then POA
            ' ID, makes row 0 the first POA of the lowest DP ID.
            lcCompanySelstring = lcCompanySelstring + "select distinct tblcdslmasterpoa.cmasterpoaid as ""POA ID"",dpcdsl.tblcompanymaster.ndpid AS ""DP ID""  "
            lcCompanySelstring = lcCompanySelstring + "from tblcdslmasterpoa, dpcdsl.tblcompanymaster@cmcdsllink, dpcdsl.tblcustomerstatuslookup@cmcdsllink,"
            lcCompanySelstring = lcCompanySelstring + "dpcdsl.tblcustomersubstatuslookup@cmcdsllink, dpcdsl.tblcustomeroccupationlookup@cmcdsllink "
            lcCompanySelstring = lcCompanySelstring + "Where tblcdslmasterpoa.ndpid = dpcdsl.tblcompanymaster.ndpid "
            lcCompanySelstring = lcCompanySelstring + "and tblcdslmasterpoa.ncustomerstatuscode = dpcdsl.tblcustomerstatuslookup.ncustomerstatuscode "
            lcCompanySelstring = lcCompanySelstring + "and tblcdslmasterpoa.ncustomerstatuscode = dpcdsl.tblcustomersubstatuslookup.ncustomerstatuscode "
            lcCompanySelstring = lcCompanySelstring + "and tblcdslmasterpoa.ncustomersubstatuscode = dpcdsl.tblcustomersubstatuslookup.ncustomersubstatuscode "
            lcCompanySelstring = lcCompanySelstring + "and tblcdslmasterpoa.ncustomeroccupation = dpcdsl.tblcustomeroccupationlookup.ncustomeroccupation "
            lcCompanySelstring = lcCompanySelstring + "order by dpcdsl.tblcompanymaster.ndpid, tblcdslmasterpoa.cmasterpoaid"
            moDataTable = LD_DataTable(lcCompanySelstring, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' LD_DataTable reports status through lcErrStr. A "99" prefix counts as success. Any
            ' other prefix shows the rest of the text and leaves the list unbound.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub

            Else
                ' The list is bound only when rows exist, so an empty result leaves DNFillDisplay
                ' as it was.
                If moDataTable.Rows.Count() > 0 Then
                    DNFillDisplay.DataSource = moDataTable.DefaultView
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
