' Loads AML profile data into this form: master rows for the current month, one profile's limits
' as text boxes, the firm list for a lookup and a check-box grid, and a list grid. Each method
' asks objAMLprofilemaster for a query string, choosing the query with a small integer plus the
' company code and provider. It then runs the query through ConnectionModule.ExecuteSqlDataTable
' on the first configured database. GetAlldetails stores the profile's ledger code in LedgerCode,
' and BindGridfirmnumbers takes a ledger code and ticks that ledger's firms. Option Compare Text
' makes the string comparisons below case-insensitive.
Option Compare Text

Imports TORVEDOR.clsLdmasterdetails
Imports System
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Partial Public Class FrmLDAMLMasterProfile
    Inherits XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Builds every query string used here. Each method reads it and none assigns it, so it must be
    ''' set before any of them runs.
    ''' </summary>
    Dim objAMLprofilemaster As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Last result of the month-based master query. It is replaced only when that query returns
    ''' rows.
    ''' </summary>
    Private dtAMLMasterDisplay As DataTable
    ''' <summary>
    ''' Full firm list behind grConFirm. Its AnyColumn values are set to 1 for the firms that match
    ''' the selected ledger.
    ''' </summary>
    Private dtGRFirm As DataTable
    ''' <summary>
    ''' Firms returned for the selected ledger code (and optional months), used to tick rows in
    ''' dtGRFirm.
    ''' </summary>
    Private dtFirmNo As DataTable
    ''' <summary>
    ''' Ledger code of the profile most recently loaded by GetAlldetails.
    ''' </summary>
    Private LedgerCode As String

#Region "Methods"

    Private Sub DisplayAMLMasters()
        Try
            Dim strQry As String = ""
            Dim errmsg As String = ""
            ' The month goes in as its full name in the current culture (for example "March"), and
            ' the year as a number.
            strQry = objAMLprofilemaster.getAMLprofileMaster(GlobalVariables.CompanyCode, 1, DateTime.Now.ToString("MMMM"), DateTime.Now.Year, GlobalVariables.Provider)
            dtAMLMasterDisplay = ConnectionModule.ExecuteSqlDataTable(strQry, GlobalVariables.ConnectionString, GlobalVariables.Commandtimeout, GlobalVariables.DatabaseNames(0), errmsg, GlobalVariables.Provider)

            ' With no rows, the display keeps whatever data source it had before.
            If dtAMLMasterDisplay.Rows.Count > 0 Then
                Me.dnFillDisplay.DataSource = dtAMLMasterDisplay
            End If

        Catch ex As Exception
            GlobalVariables.DisplayMsgBox(ex, Me)
        End Try
    End Sub

    Private Sub GetAlldetails(ByVal ProfileCode As String)
        Try
            Dim strQry As String = ""
            Dim errmsg As String = ""
            ' The profile code takes the slot that holds the month name in the mode-1 call.
            strQry = objAMLprofilemaster.getAMLprofileMaster(GlobalVariables.CompanyCode, 2, ProfileCode, DateTime.Now.Year, GlobalVariables.Provider)
            Dim dt As New DataTable

            dt = ConnectionModule.ExecuteSqlDataTable(strQry, GlobalVariables.ConnectionString, GlobalVariables.Commandtimeout, GlobalVariables.DatabaseNames(0), errmsg, GlobalVariables.Provider)
            ' Only the first row is read. If there are no rows, LedgerCode and every text box keep
            ' their previous values.
            If dt.Rows.Count > 0 Then
                LedgerCode = dt.Rows(0).Item("Ledger_code").ToString.Trim

                cTxtAMCProfileCode.Text = dt.Rows(0).Item("AMCPROFILECODE").ToString.Trim
                ' A stored limit of zero shows as an empty box rather than "0". A blank or null
                ' value also shows as an empty box, and non-numeric text is shown as it is.
                cTxtDailyJobbing.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Daily_JobBooking").ToString.Trim), "", dt.Rows(0).Item("Daily_JobBooking").ToString.Trim)
                cTxtTotalJobbing.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Total_JobBooking").ToString.Trim), "", dt.Rows(0).Item("Total_JobBooking").ToString.Trim)
                cTxtDailyDelivery.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Daily_Delivery").ToString.Trim), "", dt.Rows(0).Item("Daily_Delivery").ToString.Trim)
                cTxtTotalDelivery.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Total_Delivery").ToString.Trim), "", dt.Rows(0).Item("Total_Delivery").ToString.Trim)
                cTxtDailyTotal.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Daily_Total").ToString.Trim), "", dt.Rows(0).Item("Daily_Total").ToString.Trim)
                cTxtTillDateTotal.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Tilldate_Total").ToString.Trim), "", dt.Rows(0).Item("Tilldate_Total").ToString.Trim)

                cTxtDailyReceipt.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Daily_Receipt").ToString.Trim), "", dt.Rows(0).Item("Daily_Receipt").ToString.Trim)
                cTxtTotalReceipt.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Total_Receipt").ToString.Trim), "", dt.Rows(0).Item("Total_Receipt").ToString.Trim)
                cTxtDailyPayment.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Daily_Payment").ToString.Trim), "", dt.Rows(0).Item("Daily_Payment").ToString.Trim)
                cTxtTotalPaymets.Text = IIf(IsBlankOrZero(dt.Rows(0).Item("Total_Payment").ToString.Trim), "", dt.Rows(0).Item("Total_Payment").ToString.Trim)


            End If
        Catch ex As Exception
            GlobalVariables.DisplayMsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True for "" and for any text that parses as zero in the current culture, such as
    ''' "0.00". Non-numeric text like "abc" fails TryParse and returns False.
    ''' </summary>
    Private Function IsBlankOrZero(ByVal value As String) As Boolean
        Dim d As Double
        Return value = "" OrElse (Double.TryParse(value, d) AndAlso d = 0.0)
    End Function

    Private Sub BindCompany()
        Try
            Dim strQry As String = ""
            Dim errmsg As String = ""
            ' The same query is run twice below, so the lookup and the grid each get their own
            ' DataTable.
            strQry = objAMLprofilemaster.getALLFirmnumber(GlobalVariables.CompanyCode, 1, GlobalVariables.Provider)
            With CmbFirmNumber
                .Properties.DataSource = ConnectionModule.ExecuteSqlDataTable(strQry, GlobalVariables.ConnectionString, GlobalVariables.Commandtimeout, GlobalVariables.DatabaseNames(0), errmsg, GlobalVariables.Provider)
                ' The combo shows Ledger_code and returns Firm_Name as its edit value.
                .Properties.DisplayMember = "Ledger_code"
                .Properties.ValueMember = "Firm_Name"
            End With
            With grConFirm
                .DataSource = ConnectionModule.ExecuteSqlDataTable(strQry, GlobalVariables.ConnectionString, GlobalVariables.Commandtimeout, GlobalVariables.DatabaseNames(0), errmsg, GlobalVariables.Provider)

            End With
        Catch ex As Exception
            GlobalVariables.DisplayMsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The LedgerCode parameter hides the field of the same name inside this method.
    ''' </summary>
    Private Sub BindGridfirmnumbers(ByVal LedgerCode As String, Optional ByVal months As String = Nothing)
        Try
            Dim strQry As String = ""
            Dim errmsg As String = ""

            strQry = objAMLprofilemaster.getALLFirmnumber(GlobalVariables.CompanyCode, 1, GlobalVariables.Provider)
            dtGRFirm = ConnectionModule.ExecuteSqlDataTable(strQry, GlobalVariables.ConnectionString, GlobalVariables.Commandtimeout, GlobalVariables.DatabaseNames(0), errmsg, GlobalVariables.Provider)
            Me.grConFirm.DataSource = dtGRFirm

            ' With an empty ledger code, the grid shows the firm list with no rows ticked.
            If LedgerCode <> "" Then
                Dim strQrys As String = ""
                Dim errmsgs As String = ""
                strQrys = objAMLprofilemaster.getAMLprofileMaster(GlobalVariables.CompanyCode, 3, LedgerCode, months, GlobalVariables.Provider)
                dtFirmNo = ConnectionModule.ExecuteSqlDataTable(strQrys, GlobalVariables.ConnectionString, GlobalVariables.Commandtimeout, GlobalVariables.DatabaseNames(0), errmsgs, GlobalVariables.Provider)
                If dtFirmNo IsNot Nothing Then

                    If dtFirmNo.Rows.Count > 0 Then
                        ' The loop body never uses j, so each pass repeats the same marking on
                        ' dtGRFirm.
                        For j As Integer = 0 To dtFirmNo.Rows.Count
                            With Me.RepositoryItemCheckEdit1
                                ' Maps the stored 1 and 0 to checked and unchecked, and shows a
                                ' null value as grayed.
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                                .NullText = 0D
                            End With
                            ' Inner join on Firm_Name compared as Object values. A firm that
                            ' appears twice in dtFirmNo yields its grid row twice, which only sets
                            ' AnyColumn to 1 again.
                            Dim vwJoined = (From drGrid As DataRow In dtGRFirm.Rows
                            Join drFrmNoList In dtFirmNo.AsEnumerable
                            On drGrid("Firm_Name") Equals drFrmNoList("Firm_Name")
                            Select drGrid)

                            For Each dr1 As DataRow In vwJoined.ToList
                                dr1("AnyColumn") = 1
                            Next

                            Me.grConFirm.DataSource = dtGRFirm
                            grVwFirm.Columns("AnyColumn").ColumnEdit = Me.RepositoryItemCheckEdit1

                        Next
                        Me.CmbFirmNumber.Text = ""
                        ' Shows the first returned row's ledger code as the combo's text.
                        Me.CmbFirmNumber.Text = dtFirmNo.Rows(0).Item("Ledger_code").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            ' Passes Nothing rather than Me as the message owner, unlike the other methods.
            GlobalVariables.DisplayMsgBox(ex, Nothing)
        End Try
    End Sub

    Private Sub BindStockGrid()
        Try
            Dim strQry As String = ""
            strQry = objAMLprofilemaster.getAMLprofileMaster(GlobalVariables.CompanyCode, 4, "", "", GlobalVariables.Provider)
            ' This local variable hides the field, so the field is left unchanged here.
            Dim dtAMLMasterDisplay As New DataTable
            Dim errmsg As String = ""
            dtAMLMasterDisplay = ConnectionModule.ExecuteSqlDataTable(strQry, GlobalVariables.ConnectionString, GlobalVariables.Commandtimeout, GlobalVariables.DatabaseNames(0), errmsg, GlobalVariables.Provider)
            Me.grConAMLMaster.DataSource = dtAMLMasterDisplay
        Catch ex As Exception
            GlobalVariables.DisplayMsgBox(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Supplies IMenuDetails with the parent MDI menu item that belongs to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As BarButtonItem Implements IMenuDetails.Menu
        Get
            Return ParentFrmMDI.mnuAMLMasterProfile
        End Get
    End Property

End Class
