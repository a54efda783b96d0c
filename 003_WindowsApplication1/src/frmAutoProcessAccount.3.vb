' Runs an account auto-processing screen that loads a single configuration row from the BSE StAR
' connection into per-form fields on open, and drives the client grid through toolbar buttons and
' Ctrl shortcuts. The Load handler does its steps in a fixed order: it records an audit entry,
' loads the grid layout and toolbar, sets default dates, copies the grid columns and then reads
' the settings. The form-closing handler refuses every close while bCloseFlag is False, so closing
' depends on that flag being set first.
Imports TORVEDOR
Imports CCMService.Entity
Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService.Authentication
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.ActionAudit
Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

#Disable Warning IDE1006 ' Naming Styles
    Dim strClientId As String
    ''' <summary>
    ''' Starts as False, and FormClosing cancels the close while it stays False, so the window
    ''' cannot be closed until some code path sets it.
    ''' </summary>
    Dim bCloseFlag As Boolean
    Dim _objToolBar As LDToolBar
    Dim _validate As clsValidate
    Dim oToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' These API fields start as Nothing and are filled only by setAPISetting from the first
    ''' settings row; if that query returns no rows they keep their earlier values.
    ''' </summary>
    Dim strapiusername As String
    Dim strapipassword As String
    Dim strapibussinesscode As String
    Dim strapienv As String
    Dim strapibaseurl As String
    Dim strapiclientcode As String
    Dim strapitxnsubtype1 As String
    Dim strapitxnsubtype2 As String
    Dim strapifoliono As String
    Dim strapiisin1 As String
    Dim strapiisin2 As String
    Dim strapiaction As String
    Dim strapidpid As String
    Dim strapidltype As String
    Dim strapidistransactionpassword As String
    Dim strapibennameonemployeeid As String
    Dim strapibennamesotwoemployeeid As String
    Dim strapibenrelationforbenone As String
    Dim strapibenrelationfortwo As String
    Dim strapibenpercentagefortwo As String
    Dim strapihandlingcharge As String
    Dim strapipaymentreferencenumber As String
    Dim strapireportrangestartdate As String
    Dim strapireportrangeenddate As String
    Dim strapireportfilterflag As String
    Dim strapiremarkone As String
    Dim strapiremarktwo As String
    Dim strapiremarkthree As String
    Dim strapidpuploadurl As String
    Dim strapidpserialnumber As String
    Dim strapidpcertpassword As String
    Dim strapiquantityfieldtype As String
    Dim strapidatafromdb As String
    Dim strapiextrasettingone As String
    Dim strapiextrasettingtwo As String
    Dim objClientData As clsMasterClientsetting

    ''' <summary>
    ''' Holds the data behind the client list; the loosely typed dtClientGridData property gives
    ''' access to it.
    ''' </summary>
    Dim _dtClientGridData As DataSet
#Enable Warning IDE1006 ' Naming Styles

    Private Property dtClientGridData As Object
        Get
            Return _dtClientGridData
        End Get
        Set(value As Object)
            ' CType throws InvalidCastException when a value that is not a DataSet is assigned;
            ' Nothing passes through unchanged.
            _dtClientGridData = CType(value, DataSet)
        End Set
    End Property

    Private Sub frmAutoProcessAccount_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling here blocks the title-bar close button, Alt+F4 and programmatic Close calls
        ' alike, for as long as bCloseFlag is False.
        If Not bCloseFlag Then e.Cancel = True
    End Sub

    Private Sub frmAutoProcessAccount_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode.Equals(Keys.Escape) Then
            ' Escape asks for confirmation before closing, and answering No leaves the form open.
            ' Ctrl+X below closes without asking.
            If CommonFuction.ShowMessage("Are you sure you want to close this screen?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = DialogResult.No Then Exit Sub
            closeform()
        ElseIf e.Control Then
            ' Ctrl shortcuts reach the same routines as the toolbar (refresh, load list, save,
            ' close); other keys pressed with Ctrl do nothing.
            Select Case e.KeyCode
                Case Keys.R
                    refreshrecords()
                Case Keys.L
                    loadclientlist()
                Case Keys.S
                    saverecords()
                Case Keys.X
                    closeform()
            End Select
        End If
    End Sub

    Private Sub frmAutoProcessAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Clears any client selection carried over from an earlier use of the form instance.
        strClientId = String.Empty

        ' Record form open audit
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Edit, Login.AuditScreens.ScreenNames.mnuAutoprocessaccount)

        ' Names of the toolbar buttons that LD_ToolBar enables for this screen.
        Dim arr As New ArrayList

        With arr
            .Add("tlbNew")
            .Add("tlbSave")
            .Add("tlbRefresh")
            .Add("tlbClose")
        End With

        ' All setup steps share one handler, so an exception stops the remaining steps; for
        ' example, a layout load failure leaves the toolbar, dates and API settings unset.
        Try
            CommonFuction.LoadGridLayout(grvwClientList)
            _objToolBar.LD_ToolBar(Me, barMgrUcc, Bar4, arr)
            ' The list is read-only; rows can be viewed but not edited in the grid itself.
            grvwClientList.OptionsBehavior.Editable = False
            ' Both the from and to dates default to the same current date, so the initial range
            ' covers one day; the value is passed through the dd/MMM/yyyy pattern first.
            ddpfromdt.DateTime = Format(CommonFuction.lblcurrdate, "dd/MMM/yyyy")
            ddptodt.DateTime = Format(CommonFuction.lblcurrdate, "dd/MMM/yyyy")
            ' logic to copy layout of grid
            copygridcolumns()
            setAPISetting()

        Catch ex As Exception
            CommonFuction.HandleException(ex, Me)
        End Try
    End Sub

    Private Sub copygridcolumns()

        ' Adds each column object from grvwClientList to grvwDummyClientlist, so the second view
        ' gets the same column set and order that the saved layout produced on the first.
        For Each objcolumn In grvwClientList.Columns
            grvwDummyClientlist.Columns.Add(objcolumn)
        Next

    End Sub
    ''' <summary>
    ''' Public, so it can be called again to reload the settings; each call replaces the fields from
    ''' the current first row.
    ''' </summary>
    Public Sub setAPISetting()
        Try
            Dim srtauthentication As String = String.Empty
            Dim dttradebookauthenticationdetails As New DataTable
            ' The first argument is the schema, then the value 1, and the remaining text
            ' parameters are empty; the returned query text is then run by GetDatatable on the
            ' same connection.
            srtauthentication = objClientData.getAutoProcessAccount(CommonFuction.SchemaName, 1, "", "", "", "", "", "", "", "", "", CommonFuction.BseStarsInstanceConnectionString)
            dttradebookauthenticationdetails = CommonFuction.GetDatatable(srtauthentication, CommonFuction.BseStarsInstanceConnectionString)
            ' A Nothing table or a table with no rows skips every assignment without raising an
            ' error, so the fields keep their previous values.
            If dttradebookauthenticationdetails IsNot Nothing AndAlso dttradebookauthenticationdetails.Rows.Count > 0 Then
                ' Only row 0 is read, and any further rows are ignored. Each value is converted
                ' with ToString and trimmed, so a DBNull becomes an empty string, not Nothing.
                strapidpid = dttradebookauthenticationdetails.Rows(0)("DP_ID").ToString().Trim()
                strapibussinesscode = dttradebookauthenticationdetails.Rows(0)("Bussiness_Code").ToString().Trim()
                strapienv = dttradebookauthenticationdetails.Rows(0)("Environment").ToString().Trim()
                strapibaseurl = dttradebookauthenticationdetails.Rows(0)("Base_Url").ToString().Trim()
                strapiclientcode = dttradebookauthenticationdetails.Rows(0)("Client_Code").ToString().Trim()
                strapitxnsubtype1 = dttradebookauthenticationdetails.Rows(0)("Txn_Sub_Type1").ToString().Trim()
                strapitxnsubtype2 = dttradebookauthenticationdetails.Rows(0)("Txn_Sub_Type2").ToString().Trim()
                strapifoliono = dttradebookauthenticationdetails.Rows(0)("Folio_No").ToString().Trim()
                strapiisin1 = dttradebookauthenticationdetails.Rows(0)("ISIN1").ToString().Trim()
                strapiisin2 = dttradebookauthenticationdetails.Rows(0)("ISIN2").ToString().Trim()
                strapiaction = dttradebookauthenticationdetails.Rows(0)("TransactionType").ToString().Trim()
                strapidltype = dttradebookauthenticationdetails.Rows(0)("DP_TYPE").ToString().Trim()
                strapiusername = dttradebookauthenticationdetails.Rows(0)("Api_Username").ToString().Trim()
                strapipassword = dttradebookauthenticationdetails.Rows(0)("Api_password").ToString().Trim()
                strapidistransactionpassword = dttradebookauthenticationdetails.Rows(0)("Dist_Transaction_Password").ToString().Trim()
                strapibennameonemployeeid = dttradebookauthenticationdetails.Rows(0)("Bename_onEmployee_Id").ToString().Trim()
                strapibennamesotwoemployeeid = dttradebookauthenticationdetails.Rows(0)("Bename_sotwo_Emoloyee_Id").ToString().Trim()
                strapibenrelationforbenone = dttradebookauthenticationdetails.Rows(0)("Benrelation_for_benone").ToString().Trim()
                strapibenrelationfortwo = dttradebookauthenticationdetails.Rows(0)("Benrelation_for_benTwo").ToString().Trim()
                strapibenpercentagefortwo = dttradebookauthenticationdetails.Rows(0)("Ben_Percentage_For_Bentwo").ToString().Trim()
                strapihandlingcharge = dttradebookauthenticationdetails.Rows(0)("Handling_Charge").ToString().Trim
                strapipaymentreferencenumber = dttradebookauthenticationdetails.Rows(0)("Payment_Reference_Num").ToString().Trim()
                strapireportrangestartdate = dttradebookauthenticationdetails.Rows(0)("Report_Range_Start_Date").ToString().Trim()
                strapireportrangeenddate = dttradebookauthenticationdetails.Rows(0)("Report_Range_End_Date").ToString().Trim()
                strapireportfilterflag = dttradebookauthenticationdetails.Rows(0)("Report_Filter_Flag").ToString().Trim()
                strapiremarkone = dttradebookauthenticationdetails.Rows(0)("Remark_One").ToString().Trim()
                strapiremarktwo = dttradebookauthenticationdetails.Rows(0)("Remark_Two").ToString().Trim()
                strapiremarkthree = dttradebookauthenticationdetails.Rows(0)("Remark_Three").ToString().Trim()
                strapiquantityfieldtype = dttradebookauthenticationdetails.Rows(0)("Allow_Quantity_FieldType").ToString().Trim()
                strapidatafromdb = dttradebookauthenticationdetails.Rows(0)("Data_From_Db").ToString().Trim()
                strapiextrasettingone = dttradebookauthenticationdetails.Rows(0)("Extra_Setting_One").ToString().Trim()
                strapiextrasettingtwo = dttradebookauthenticationdetails.Rows(0)("Extra_Setting_Two").ToString().Trim()
                lcnsdlbouploadurl = dttradebookauthenticationdetails.Rows(0)("LCNESDL_Uploadurl").ToString().Trim()
                lcnsdlboserialno = dttradebookauthenticationdetails.Rows(0)("LCNESDL_Serialno").ToString().Trim()
                ' This certificate password is stored encrypted and is decrypted with
                ' CryptingEngine before it is kept. A failed decrypt goes to the catch below,
                ' which leaves the assignments after this one unmade.
                lcnsdlbocertpsw = CryptingEngine.Decrypt(dttradebookauthenticationdetails.Rows(0)("LCNESDL_Certpsw").ToString(), "LCNESDL_Certpsw")
                strapidpuploadurl = dttradebookauthenticationdetails.Rows(0)("Dp_Uploadurl").ToString().Trim()
                strapidpserialnumber = dttradebookauthenticationdetails.Rows(0)("DP_Serialno").ToString()
                strapidpcertpassword = dttradebookauthenticationdetails.Rows(0)("DP_CertPsw").ToString().Trim()

            End If
        Catch ex As Exception
            ' Errors from the query or a missing column are reported through HandleException
            ' rather than thrown to the caller, so Load carries on.
            CommonFuction.HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Creates the toolbar helper, validator and tooltip objects. _objToolBar must exist before
    ''' Load calls LD_ToolBar, or that call fails.
    ''' </summary>
    Private Sub initialization()

        _objToolBar = New LDToolBar
        _validate = New clsValidate
        oToolTip = New CCMToolTipCtrl

    End Sub
End Class
