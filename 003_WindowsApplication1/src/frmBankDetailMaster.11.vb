' Fills the lookup editors of the bank-detail form, loads a client's NSDL bank details, enables or
' disables the LD, CDSL and MF bank sections, and reads the firm BO id. Each lookup builds its
' list when its control's handle is first created: a helper returns SQL text, getdatatable runs it
' on doubleconn4, and the resulting view is bound. fillcdsldtl and fchoiceNo take the client code
' from ctxtclientcode and a BO number, so that box must be filled before they are called. With
' Option Compare Text, string comparisons here ignore case, so prgid "bm10005" matches "BM10005"
' and a status starting "ok" passes the "OK" test. Every routine sends exceptions to saveerror
' with this form instead of rethrowing them.
Option Compare Text

Imports WindowsApplication1.Helper.Extension.UI.Editors
Imports WindowsApplication1.Helper.Extension.UI.Grid
Imports WindowsApplication1.Helper.Extension.UI.TreeList
Imports WindowsApplication1.Helper.Extension.Data
Imports WindowsApplication1.Helper.Extension.UI

Imports EntitySpace.TableSpace
Imports WindowsApplication1.Helper
Imports WindowsApplication1.EntitySpace.TableSpace

Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication

Imports System.Data.SqlClient

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Builds the CDSL account-type list from lookup type 1. The display column is the account type
    ''' text, and the hidden code column becomes the EditValue.
    ''' </summary>
    Private Sub lecdslBankactype_HandleCreated(sender As Object, e As EventArgs) Handles lecdslBankactype.HandleCreated
        Dim sSql As String = ""
        Dim sCliententry As String = ""
        Try
            ' HandleCreated can fire again when the handle is recreated. This guard stops a second
            ' query and stops the Columns.Add calls from adding duplicate columns.
            If lecdslBankactype.Properties.DataSource Is Nothing Then
                sSql = getCDSLbanklookup(inid, 1, "", doubleconn4)
                Dim Col1 As DataTable = getdatatable(sSql, doubleconn4)
                lecdslBankactype.Properties.DataSource = Col1.DefaultView
                With lecdslBankactype.Properties
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bank_ACtype", 10, "Account Type"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bank_acctypecode", 10, "code"))
                    ' The code column is added so it can serve as ValueMember. Hiding it leaves
                    ' only the "Account Type" text in the popup.
                    .Columns("bank_acctypecode").Visible = False
                    .DisplayMember = "bank_ACtype"
                    .ValueMember = "bank_acctypecode"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as the account-type lookup, using lookup type 2. The user sees bank_desc and
    ''' the value stored is bank_code.
    ''' </summary>
    Private Sub lecdslcurrency_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcurrency.HandleCreated
        Dim sSql As String = ""
        Dim sCliententry As String = ""
        Try
            If lecdslcurrency.Properties.DataSource Is Nothing Then
                sSql = getCDSLbanklookup(inid, 2, "", doubleconn4)
                Dim Col1 As DataTable = getdatatable(sSql, doubleconn4)
                lecdslcurrency.Properties.DataSource = Col1.DefaultView
                With lecdslcurrency.Properties
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bank_desc", 10, "Name"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bank_code", 10, "code"))
                    .Columns("bank_code").Visible = False
                    .DisplayMember = "bank_desc"
                    .ValueMember = "bank_code"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub

#Region "GET CDSL DETAILS"

    ''' <summary>
    ''' Loads the NSDL bank fields for the client in ctxtclientcode and the given BO number (query
    ''' type 3). For program BM10005 it also shows the penny-drop controls and fills them from a
    ''' separate connection.
    ''' </summary>
    Private Sub fillcdsldtl(ByVal cliBO As Integer)
        Dim dt As New DataTable
        Dim query As String = ""
        Try
            query = getnsdlclientdetails(inid, 3, ctxtclientcode.Text, cliBO, doubleconn4)
            dt = getdatatable(query, doubleconn4)

            ' Only the first row is read. If no row comes back, the NSDL text boxes keep whatever
            ' they held before, and the penny-drop lookup below uses those older values.
            If dt.Rows.Count > 0 Then
                ctxtnsdlacno.Text = dt.Rows(0)("nsdlacno").ToString
                ctxtnsdlBankName.Text = dt.Rows(0)("nsdlbankname").ToString
                ctxtnsdlIFSCCode.Text = dt.Rows(0)("nsdlifsc").ToString
                ctxtnsdlMICRNo.Text = dt.Rows(0)("nsdlmicr").ToString
                ctxtnsdlAddress1.Text = dt.Rows(0)("nsdladdress1").ToString
                ctxtnsdlAddress2.Text = dt.Rows(0)("nsdladdress2").ToString
                ctxtnsdlAddress3.Text = dt.Rows(0)("nsdladdress3").ToString
                ctxtnsdlCity.Text = dt.Rows(0)("nsdlcity").ToString
                ctxtnsdlPin.Text = dt.Rows(0)("nsdlpin").ToString
                lensdlbankactype.Text = dt.Rows(0)("bank_ACtype")
                ' EditValue is set after Text, so the selected item is the one whose bank_acctype
                ' code matches nsdlbankactcode, not the raw text.
                lensdlbankactype.EditValue = dt.Rows(0)("nsdlbankactcode")
            End If

            ' Only this program code shows the verify button and the penny-drop fields. Every
            ' other code hides all six controls in the Else branch.
            If prgid = "BM10005" Then
                btnnsdlverify.Visible = True
                lblnsdlpenny.Visible = True
                lblnsdlpennyname.Visible = True
                ctxtnsdlpennyflag.Visible = True
                ctxtnsdlpannyname.Visible = True
                dnsdlpennydate.Visible = True

                Dim ddt As DataTable

                Dim sStatus As String = ""
                Dim connectionstring As Object = ldconnectionstring()
                ' Opens penewconn with the tcSql source, user and credential values. The status
                ' string reports success through its first two characters.
                sStatus = penewconn.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)

                ' When the connection fails, the routine exits after the message, leaving the
                ' penny-drop controls visible but unfilled.
                If sStatus.Substring(0, 2) <> "OK" Then
                    MsgBox("Unable to Connect Database.Try after sometime")
                    Exit Sub
                End If
                ' Takes the account number and IFSC from the text boxes just filled above,
                ' trimmed. If those boxes are changed first, the lookup runs with different keys.
                ddt = getPennydropcount(penewconn, ctxtnsdlacno.Text.Trim, ctxtnsdlIFSCCode.Text.Trim, True, "")
                If ddt.Rows.Count > 0 Then
                    ctxtnsdlpennyflag.Text = ddt.Rows(0)("nsdlpenflag").ToString.Trim
                    ctxtnsdlpannyname.Text = ddt.Rows(0)("nsdlpanname").ToString.Trim
                    dnsdlpennydate.Text = ddt.Rows(0)("nsdlpendate").ToString.Trim
                End If
            Else
                lblnsdlpenny.Visible = False
                lblnsdlpennyname.Visible = False
                btnnsdlverify.Visible = False
                ctxtnsdlpennyflag.Visible = False
                ctxtnsdlpannyname.Visible = False
                dnsdlpennydate.Visible = False
            End If

        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' NSDL account-type list from getNSDLbanklookup type 1. Unlike the CDSL list, its value column
    ''' is bank_acctype, which matches the code assigned in fillcdsldtl.
    ''' </summary>
    Private Sub lensdlbankactype_HandleCreated(sender As Object, e As EventArgs) Handles lensdlbankactype.HandleCreated
        Dim sSql As String = ""
        Dim sCliententry As String = ""
        Try
            If lensdlbankactype.Properties.DataSource Is Nothing Then
                sSql = getNSDLbanklookup(inid, 1, doubleconn4)
                Dim Col1 As DataTable = getdatatable(sSql, doubleconn4)
                lensdlbankactype.Properties.DataSource = Col1.DefaultView
                With lensdlbankactype.Properties
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bank_ACtype", 10, "Account Type"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bank_acctype", 10, "code"))
                    .Columns("bank_acctype").Visible = False
                    .DisplayMember = "bank_ACtype"
                    .ValueMember = "bank_acctype"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub
#End Region

#Region "Contorl Visibilty"
    ''' <summary>
    ''' intCount works as a bit mask. Bit 1 enables LD and MF together, bit 2 enables the CDSL
    ''' group, and bit 4 enables lblcdslname. For example, 5 = 1 + 4 enables LD, MF and the label
    ''' but leaves the CDSL group disabled. A value outside 1 to 7 matches no case and changes
    ''' nothing.
    ''' </summary>
    Private Sub bankdetailsvisibility(ByVal intCount As Integer)

        Try
            Select Case intCount
                Case 1
                    'LD Bank Details
                    grpLDDetails.Enabled = True
                    grVwldbankdetails.OptionsBehavior.Editable = True
                    'CDSL Bank Details
                    grpCDSLDatails.Enabled = False
                    lblcdslname.Enabled = False
                    'MF Bank Details
                    grpMFDetails.Enabled = True
                    grvwMFBankDetails.OptionsBehavior.Editable = True

                    ' Every case that makes MF editable (1, 3, 5, 7) loads the MF grid lookup, but
                    ' only while the grid has no data source, so the load happens at most once per
                    ' form.
                    If grConMFBankDetails.DataSource Is Nothing Then getnewlookupload("grConMFBankDetails")

                Case 2
                    'LD Bank Details
                    grpLDDetails.Enabled = False
                    grVwldbankdetails.OptionsBehavior.Editable = False
                    'CDSL Bank Details
                    grpCDSLDatails.Enabled = True
                    lblcdslname.Enabled = False
                    'MF Bank Details
                    grpMFDetails.Enabled = False
                    grvwMFBankDetails.OptionsBehavior.Editable = False

                Case 3
                    'LD Bank Details
                    grpLDDetails.Enabled = True
                    grVwldbankdetails.OptionsBehavior.Editable = True
                    'CDSL Bank Details
                    grpCDSLDatails.Enabled = True
                    lblcdslname.Enabled = False
                    'MF Bank Details
                    grpMFDetails.Enabled = True
                    grvwMFBankDetails.OptionsBehavior.Editable = True
                    If grConMFBankDetails.DataSource Is Nothing Then getnewlookupload("grConMFBankDetails")
                Case 4
                    'LD Bank Details
                    grpLDDetails.Enabled = False
                    grVwldbankdetails.OptionsBehavior.Editable = False
                    'CDSL Bank Details
                    grpCDSLDatails.Enabled = False
                    lblcdslname.Enabled = True
                    'MF Bank Details
                    grpMFDetails.Enabled = False
                    grvwMFBankDetails.OptionsBehavior.Editable = False

                Case 5
                    'LD Bank Details
                    grpLDDetails.Enabled = True
                    grVwldbankdetails.OptionsBehavior.Editable = True
                    'CDSL Bank Details
                    grpCDSLDatails.Enabled = False
                    lblcdslname.Enabled = True
                    'MF Bank Details
                    grpMFDetails.Enabled = True
                    grvwMFBankDetails.OptionsBehavior.Editable = True
                    If grConMFBankDetails.DataSource Is Nothing Then getnewlookupload("grConMFBankDetails")
                Case 6
                    'LD Bank Details
                    grpLDDetails.Enabled = False
                    grVwldbankdetails.OptionsBehavior.Editable = False
                    'CDSL Bank Details
                    grpCDSLDatails.Enabled = True
                    lblcdslname.Enabled = True
                    'MF Bank Details
                    grpMFDetails.Enabled = False
                    grvwMFBankDetails.OptionsBehavior.Editable = False
                Case 7
                    'LD Bank Details
                    grpLDDetails.Enabled = True
                    grVwldbankdetails.OptionsBehavior.Editable = True
                    'CDSL Bank Details
                    grpCDSLDatails.Enabled = True
                    lblcdslname.Enabled = True
                    'MF Bank Details
                    grpMFDetails.Enabled = True
                    grvwMFBankDetails.OptionsBehavior.Editable = True
                    'load MF Default Bank 
                    If grConMFBankDetails.DataSource Is Nothing Then getnewlookupload("grConMFBankDetails")
            End Select
        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub
#End Region

#Region "Get BOID from Firmdetails"

    ''' <summary>
    ''' Reads the firm BO id for the client and BO number into cdslfirmchoice. The query is built
    ''' with both doubleconn3 and doubleconn4 but runs only on doubleconn4.
    ''' </summary>
    Private Sub fchoiceNo(ByVal cliBO As Integer)
        Try
            Dim query As String = ""
            Dim sstatus As String = ""
            Dim dt As New DataTable
            query = getldFirmdetails(inid, 3, ctxtclientcode.Text, cliBO, doubleconn3, doubleconn4)
            dt = getdatatable(query, doubleconn4)
            ' With no rows, cdslfirmchoice keeps its earlier value rather than being cleared.
            If dt.Rows.Count > 0 Then
                cdslfirmchoice = dt.Rows(0)("Firmboid").ToString.Trim
            End If

        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' MF default-mode list from LD lookup type 4. The column Default_Mode is both shown and
    ''' stored, so the EditValue is the mode text itself.
    ''' </summary>
    Private Sub leMFbankdefaultmode_HandleCreated(sender As Object, e As EventArgs) Handles leMFbankdefaultmode.HandleCreated
        Dim sSql As String = ""
        Dim sCliententry As String = ""
        Try
            If leMFbankdefaultmode.Properties.DataSource Is Nothing Then
                sSql = getLDbanklookup(inid, 4, "", doubleconn4)
                Dim Col1 As DataTable = getdatatable(sSql, doubleconn4)
                leMFbankdefaultmode.Properties.DataSource = Col1.DefaultView
                With leMFbankdefaultmode.Properties
                    ' The extra Columns.Count check also protects against a column added in the
                    ' designer, on top of the DataSource guard.
                    If .Columns.Count = 0 Then .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Default_Mode", 20, "Default_Mode"))
                    .ValueMember = "Default_Mode"
                    .DisplayMember = "Default_Mode"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' POA flag list from getComboYesNo, with poaflag passed as the column name. The single poaflag
    ''' column is both display and value, so the stored value is the flag text shown under the
    ''' "Series" header.
    ''' </summary>
    Private Sub leMFbankpoaflag_HandleCreated(sender As Object, e As EventArgs) Handles leMFbankpoaflag.HandleCreated
        Dim sSql As String = ""
        Dim sCliententry As String = ""
        Try
            If leMFbankpoaflag.Properties.DataSource Is Nothing Then
                sSql = getComboYesNo(inid, 1, "poaflag", doubleconn4)
                Dim Col1 As DataTable = getdatatable(sSql, doubleconn4)
                With leMFbankpoaflag.Properties
                    .DataSource = Col1.DefaultView
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("poaflag", 8, "Series"))
                    .DisplayMember = "poaflag"
                    .ValueMember = "poaflag"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End With
            End If
        Catch ex As Exception
            Call saveerror(ex, Me)
        End Try
    End Sub
End Class
