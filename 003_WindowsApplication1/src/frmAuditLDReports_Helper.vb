' Drives the report-selection combo boxes of an audit form and builds optional date-range SQL
' filter fragments from that form's date pickers. The helper keeps the form passed to its
' constructor and reads and writes that form's controls directly. FillProductType loads the
' product list, and FillReportType then reads the selected position of that list. For any option
' other than LDClient, the product list must therefore be filled and selected before report names
' are loaded. Option Compare Text makes string comparisons in this file case-insensitive,
' including the option check.
Option Compare Text

Imports System.Drawing.Text
Imports CCMService.Entity
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Partial Friend Class FrmAuditLdReports_Helper
    Implements IDisposable

#Region "Variables"
    ''' <summary>
    ''' Form whose controls every method here reads and writes. It is set only by the constructor,
    ''' so a helper built with Nothing throws on the first method call.
    ''' </summary>
    Private moFrm As frmAuditLDReports = Nothing
    Private moForeColorBrush As SolidBrush = Nothing
    ''' <summary>
    ''' Declared with upper bound 3, so it holds four slots, indexed 0 to 3.
    ''' </summary>
    Private mcPrevCurrFieldsName(3) As String
    Private mcdisptext As String = String.Empty

    ''' <summary>
    ''' Both query helpers are created as soon as this helper is constructed, giving one private
    ''' instance per helper object.
    ''' </summary>
    Private loDailyDataVerify As FrmDailydataverify_Helper = New FrmDailydataverify_Helper
    Private loReportQuery As LdAuditReportHelper_Queries = New LdAuditReportHelper_Queries
    ''' <summary>
    ''' Public flag, so code outside the class can set it. It starts as False.
    ''' </summary>
    Public lodrawindicator As Boolean = False
#End Region
#Region "Properties"
    ''' <summary>
    ''' Returns a lower-bound clause for the given column, or an empty string when the From picker
    ''' holds Date.MinValue (no date chosen). The caller can then append the result unconditionally.
    ''' The clause begins with " and ", so it must follow an existing WHERE condition. Only the date
    ''' part is used, formatted as two-digit day, two-digit month and two-digit year. The invariant
    ''' culture keeps the separator as '/' whatever the machine's regional settings. The column's
    ''' text is itself parsed with the same 'dd/MM/yy' pattern, so the comparison only works on
    ''' values stored in that layout.
    ''' </summary>
    Private ReadOnly Property FromDateCondn(ByVal lctabColumn As String) As String
        Get
            Return If(moFrm.dteDateFrom.DateTime.Equals(Date.MinValue), String.Empty, " and to_date(" & lctabColumn & ",'dd/MM/yy') >= to_date('" & moFrm.dteDateFrom.DateTime.Date.ToString("dd/MM/yy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yy')")
        End Get
    End Property
    ''' <summary>
    ''' Upper-bound counterpart of FromDateCondn, using &lt;= with the To picker. Because both sides
    ''' are reduced to whole days, rows on the To day itself are included. It returns an empty
    ''' string when the To picker holds Date.MinValue, which leaves the range open-ended at the top.
    ''' </summary>
    Private ReadOnly Property ToDateCondn(ByVal lctabColumn As String) As String
        Get
            Return If(moFrm.dteDateTo.DateTime.Equals(Date.MinValue), String.Empty, " and to_date(" & lctabColumn & ",'dd/MM/yy') <= to_date('" & moFrm.dteDateTo.DateTime.Date.ToString("dd/MM/yy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yy')")
        End Get
    End Property

#End Region
    ''' <summary>
    ''' Stores the owning form. No control is touched here, so the combo boxes are only filled when
    ''' FillProductType and FillReportType are called.
    ''' </summary>
    Public Sub New(poFrm As frmAuditLDReports)
        moFrm = poFrm
    End Sub
#Region "Methods"
    Public Sub FillReportType()
        'this function is used to fill the report names in the report type combo box.
        Try
            ' Clearing first keeps repeated calls, for example after the product changes, from
            ' stacking duplicate report names.
            moFrm.ccboReportType.Properties.Items.Clear()
            ' Under Option Compare Text this match ignores case. The LDClient option gets a fixed
            ' five-item list regardless of the product selection.
            If moFrm.mcoption = "LDClient" Then
                moFrm.ccboReportType.Properties.Items.Add("CARRY BROKERAGE EDIT")
                moFrm.ccboReportType.Properties.Items.Add("CLIENT DELIVERY BROKERAGE")
                moFrm.ccboReportType.Properties.Items.Add("CLIENT EXTRA CHARGES")
                moFrm.ccboReportType.Properties.Items.Add("CLIENT JOBBING BROKERAGE")
                moFrm.ccboReportType.Properties.Items.Add("TURNOVER BROKERAGE")
            Else
                ' The case numbers follow the order in which FillProductType adds items: 0 is CCM,
                ' 1 is LD, 2 is CDSL and 3 is NSDL. If no product is selected (index -1) or the
                ' index is above 3, no case matches and the list stays empty.
                Select Case moFrm.ccboShowDetails.SelectedIndex
                    Case 0
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DETAILS DELETE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DETAILS EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("INWARD OUTWARD")
                        moFrm.ccboReportType.Properties.Items.Add("USER LOGON DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("MARGIN DETAILS VERIFY")
                        moFrm.ccboReportType.Properties.Items.Add("BANK DETAILS VERIFY")
                        moFrm.ccboReportType.Properties.Items.Add("JOBBING BROK DETAILS VERIFY")
                        moFrm.ccboReportType.Properties.Items.Add("DELIVERY BROK DETAILS VERIFY")
                        moFrm.ccboReportType.Properties.Items.Add("EXTRA CHARGES DETAILS VERIFY")
                        moFrm.ccboReportType.Properties.Items.Add("TURN OVER DETAILS VERIFY")
                        moFrm.ccboReportType.Properties.Items.Add("FATCA DETAILS AUDIT")
                        moFrm.ccboReportType.Properties.Items.Add("KRA DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("KRA CORRESPONDANCE ADDRESS DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("KRA PERMANENT ADDRESS DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("EMAIL MOBILE DETAILS AUDIT")
                        moFrm.ccboReportType.Properties.Items.Add("EMAIL MOBILE FAMILY DETAILS AUDIT")
                    Case 1
                        moFrm.ccboReportType.Properties.Items.Add("BANK DETAILS EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("BANK DETAILS DELETE")
                        moFrm.ccboReportType.Properties.Items.Add("CARRY BROKERAGE EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT CONTACT INFO DELETE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT CONTACT INFO EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT CHEQUE PRINT DELETE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT CHEQUE PRINT EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT COST INFORMATION EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT COST INFORMATION DELETE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT CUSTODIAN EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT CUSTODIAN DELETE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DEBARED ENTITY")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DOCUMENT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DP BANK")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DELIVERY BROKERAGE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DP DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT EXTRA CHARGES")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT FIRMNUMBER")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT INTEREST INFORMATION")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT JOBBING BROKERAGE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT NET WORTH")
                        moFrm.ccboReportType.Properties.Items.Add("NRI CONTACT DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT PRINT SETTINGS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT PRODUCT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT RATES INFORMATION")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT SEGMENT EDIT")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT SEGMENT DELETE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT SETTINGS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT SMS SETTINGS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT TRADES SETTINGS")
                        moFrm.ccboReportType.Properties.Items.Add("TURNOVER BROKERAGE")
                        moFrm.ccboReportType.Properties.Items.Add("USER DEFINED")
                    Case 2
                        moFrm.ccboReportType.Properties.Items.Add("BACK OFFICE DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("BANK DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("BO ASIGN NAMES")
                        moFrm.ccboReportType.Properties.Items.Add("BO POA HOLDER MASTER")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT GENERAL DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT FESS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT GUARDIAN DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT NOMINEE DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT NOMINEE GUARDIAN")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT POA DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT REMISSIER DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT SMS TYPE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT ST HOLDER")
                        moFrm.ccboReportType.Properties.Items.Add("NRI CLIENT DEAILS")
                        moFrm.ccboReportType.Properties.Items.Add("NRI CONTACT DETAILS")
                    Case 3
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT BACK OFFICE DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT BANK DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT FES")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT FOREIGN")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT GUARDIAN")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT NOMINEE DETAILS")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT POA")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT SMS TYPE")
                        moFrm.ccboReportType.Properties.Items.Add("CLIENT ST HOLDER")
                End Select
            End If
            ' Makes the first report in whichever list was loaded the default selection.
            moFrm.ccboReportType.SelectedIndex = 0
        Catch ex As Exception
            ' Any failure while filling is handed to CatchOperations together with the form,
            ' rather than reaching the caller.
            CatchOperations(ex, moFrm)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the four product names and selects the first. Unlike FillReportType, this method has
    ''' no Try block, so an exception here propagates to its caller.
    ''' </summary>
    Public Sub FillProductType()
        ' Existing items are removed before adding, so calling this method again still leaves
        ' exactly four entries.
        If moFrm.ccboShowDetails.Properties.Items.Count > 0 Then
            moFrm.ccboShowDetails.Properties.Items.Clear()
        End If
        ' The order of these adds fixes the indexes that FillReportType switches on. Reordering
        ' them would pair each product with another product's report list.
        moFrm.ccboShowDetails.Properties.Items.Add("CCM")
        moFrm.ccboShowDetails.Properties.Items.Add("LD")
        moFrm.ccboShowDetails.Properties.Items.Add("CDSL")
        moFrm.ccboShowDetails.Properties.Items.Add("NSDL")
        ' Index 0 selects CCM, so a later FillReportType call, for an option other than LDClient,
        ' loads the CCM report list by default.
        moFrm.ccboShowDetails.SelectedIndex = 0
    End Sub
#End Region
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls
    ''' <summary>
    ''' Integer field that starts at 0.
    ''' </summary>
    Dim rowindexfind As Integer

#End Region
End Class
