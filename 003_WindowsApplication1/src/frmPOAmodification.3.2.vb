' Lets the user pick a client whose status is 'T' and whose account type is not 1, either by
' browsing or by searching, and loads that client's details for POA modification. Both pickers
' build an Oracle-style query with DECODE and (+) outer joins and pass it to a shared dialog. On a
' non-empty pick, each clears the controls, calls showClientDetails, moves DNFillDisplay to the
' picked row and disables btnTransmitInLD. Option Compare Text makes the string comparisons here,
' such as the empty-result checks, case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.EventArgs
Imports DevExpress.XtraEditors.Repository


Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim moLDToolBar As LDToolBar = New LDToolBar()
    Dim moDataTable As DataTable = New DataTable
    Dim moblanktable As DataTable = New DataTable
    Dim moLdcommFunc As LDcommonFunctions = New LDcommonFunctions
    Dim movalidate As clsValidate = New clsValidate
    Dim ltmstring As String = ""
    Dim lcfile As String = ""
    Dim lcgeneratefile As String = ""
    Dim mclstatus As Char = ""
    Dim mcNSDLPOAName As String = ""

    Dim repoleGpabpa As New RepositoryItemImageComboBox
    Dim repolepoastatus As New RepositoryItemImageComboBox
    Dim repoleYorN As New RepositoryItemImageComboBox
    Dim repochkld As New RepositoryItemCheckEdit
    Dim repolecdslmasterpoa As New RepositoryItemGridLookUpEdit
    Dim repolecdslholder As New RepositoryItemComboBox
    Dim repolensdlholder As New RepositoryItemComboBox
    Dim repolensdladddel As New RepositoryItemComboBox
    Dim repolensdlpoaid As New RepositoryItemGridLookUpEdit
    Dim repolensdlpoaname As New RepositoryItemGridLookUpEdit
    Dim repolensdlpoatype As New RepositoryItemComboBox
    Dim repolensdlfees As New RepositoryItemGridLookUpEdit

    Dim mnLdProdCode As Integer = 0
    Dim mbcheckgrid As Boolean = False
    Dim mfileCDSLBoPOA As String = ""
    Dim mfilensdlPOA As String = ""
    Dim mnrecpos As Integer = 0
    Dim getifsccode As String = ""
    Dim tooltip As New ToolTip

    Dim str As String = ""
    Dim isshown As Boolean = False

    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmPOAmodification_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close is cancelled unless mbFormClose is set, but SetWorkingSet still runs on
            ' every close attempt, whether or not it is cancelled.
            If Not mbFormClose Then
                e.Cancel = True
            End If
            SetWorkingSet()
        Catch oExcep As Exception
            CatchOperations(oExcep, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_frmBrowse() Handles Me.frmBrowse
        Dim lcWhereClause As String, lcErrMsg As String
        Dim oBrowse As FrmCommonBrowse = New FrmCommonBrowse

        lcWhereClause = ""
        lcErrMsg = ""

        Try
            lcWhereClause = ""
            lcWhereClause = lcWhereClause & "SELECT distinct TBLCLMAST.CClientcode as ""Client Code"",TBLCLMAST.CCLIENTNAME AS ""Client Name"", "
            lcWhereClause = lcWhereClause & "DECODE(TBLCLMAST.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
            lcWhereClause = lcWhereClause & "AS ""Client Status"", DECODE(TBLCLMAST.NACCOUNTTYPE, 1, 'TRADING CLIENT', 2, 'CDSL CLIENT', "
            lcWhereClause = lcWhereClause & "3, 'CDSL AND TRADING CLIENT',4, 'NSDL CLIENT',5, 'NSDL AND TRADING CLIENT',6, 'CDSL AND NSDL CLIENT', 'TRADING,CDSL,NSDL CLIENT') "
            lcWhereClause = lcWhereClause & "AS ""A/C Descri."",TBLCLMAST.NCOMMONCLIENTNUMBER AS ""ZENSATRO Num"", "
            lcWhereClause = lcWhereClause & "TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"", TBLCLMAST.NACCOUNTTYPE as ""A/cType"" , "
            lcWhereClause = lcWhereClause & "tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"""
            ' The (+) outer joins keep clients that have no LD, CDSL or NSDL detail row, and those
            ' columns come back null.
            lcWhereClause = lcWhereClause & "FROM TBLCLMAST ,TBLLDCLDETAILS , tblcdslcldetails , tblnsdlcldetails WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcWhereClause = lcWhereClause + " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
            lcWhereClause = lcWhereClause + " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
            lcWhereClause = lcWhereClause + " and TBLCLMAST.CCLIENTSTATUS= 'T'"
            lcWhereClause = lcWhereClause + " and TBLCLMAST.NACCOUNTTYPE <> 1 "
            ' Branch logins get a branch filter appended while the text is still inside the WHERE
            ' clause, so it must stay before the ORDER BY added next.
            If gLoginType = LoginType.Branch Then lcWhereClause = lcWhereClause & Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            lcWhereClause = lcWhereClause & " ORDER BY ""Client Code"""

            With oBrowse
                .pcBrowFormCap = "Browse : POA Modification"
                .pcColWidth = "100,200,150,100,100,100,50"
                .pcBrowQuery = lcWhereClause
                .pcBrowseInputString = "CClientcode"
                .ShowDialog(Me)
            End With


            ' An empty return string exits before anything is cleared, so the client already on
            ' screen is left untouched.
            If oBrowse.pcBrowRetString = "" Then
                Exit Sub
            End If
            ' Clearing comes before showClientDetails so that values from the previous client
            ' cannot remain in fields the new client does not fill. The grid position is set only
            ' after the load.
            moLdcommFunc.LD_ClearControls(Me)
            showClientDetails(oBrowse.pcBrowRetString)
            DNFillDisplay.Position = oBrowse.pnNetPosition
            btnTransmitInLD.Enabled = False

        Catch oExcep As Exception
            CatchOperations(oExcep, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_frmFind() Handles Me.frmFind
        Dim oFind As New frmCommonSearch
        Dim lcWhereClause As String
        Dim ArrayResultString() As String

        Try
            lcWhereClause = ""
            ' Unlike the browse query, this one inner-joins TBLACCOUNTTYPE and TBLCLDETAILS, so a
            ' client missing either row is not found. No branch filter is applied here.
            lcWhereClause = lcWhereClause & "SELECT distinct TBLCLMAST.cclientcode as ""Client Code"",tblclmast.CCLIENTNAME AS ""Client Name"", "
            lcWhereClause = lcWhereClause & "DECODE(TBLCLMAST.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
            lcWhereClause = lcWhereClause & "AS ""Client Status"", TBLACCOUNTTYPE.CACCOUNTDESC as ""A/c Description"" ,TBLCLMAST.NCOMMONCLIENTNUMBER AS ""Client Number"", "
            lcWhereClause = lcWhereClause & "TBLLDCLDETAILS.COWNCODE AS ""LD Backoffice Code"",tblldcldetails.cterminalid as ""Terminal ID"", TBLCLMAST.NACCOUNTTYPE as ""A/cType"", TBLCLDETAILS.CPANNUMBER AS ""PAN Number"", "
            lcWhereClause = lcWhereClause & "TBLCLDETAILS.Cemailaddress as ""Email ID"", tblcldetails.cmobilenumber as ""Mobile No"",trim(tblcdslcldetails.cclientboid) as ""CDSL BOID"",trim(tblnsdlcldetails.cclientboid) as ""NSDL BOID"" "
            lcWhereClause = lcWhereClause & "FROM TBLCLMAST ,TBLLDCLDETAILS,TBLACCOUNTTYPE,TBLCLDETAILS,tblcdslcldetails, tblnsdlcldetails  "
            lcWhereClause = lcWhereClause & "WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcWhereClause = lcWhereClause & "and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLnsdlclDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcWhereClause = lcWhereClause & "and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLcdslCLDETAILS.NCOMMONCLIENTNUMBER (+)  "
            lcWhereClause = lcWhereClause & "and tblclmast.ncommonclientnumber=TBLCLDETAILS.Ncommonclientnumber "
            lcWhereClause = lcWhereClause & "AND TBLCLMAST.NACCOUNTTYPE=TBLACCOUNTTYPE.NACCOUNTTYPE "
            lcWhereClause = lcWhereClause + " and TBLCLMAST.CCLIENTSTATUS= 'T'"
            lcWhereClause = lcWhereClause + " and TBLCLMAST.NACCOUNTTYPE <> 1 "


            With oFind
                pHelpon = ""
                .pcSearchFormCap = "Find : Client List"
                .StartPosition = FormStartPosition.CenterParent
                ' Each entry pairs a display label with a column, joined by §, and entries are
                ' separated by ¥. For example, "PAN Number§TBLcldetails.cpannumber" lets the user
                ' search on the PAN column by that label.
                .SearchFiledsList = "Client Code§tblclmast.cclientcode¥Client Name§tblclmast.cclientname¥Client Status§TBLCLMAST.CCLIENTSTATUS¥A/c Description§TBLACCOUNTTYPE.CACCOUNTDESC¥Client Number§tblclmast.ncommonclientnumber¥LD Code§tblldcldetails.cowncode¥LD Terminal ID§tblldcldetails.cterminalid¥A/c Type§TBLCLMAST.NACCOUNTTYPE¥PAN Number§TBLcldetails.cpannumber¥Email ID§TBLCLDETAILS.Cemailaddress¥Mobile No§TBLCLDETAILS.cmobilenumber¥CDSL BOID§tblcdslcldetails.cclientboid¥NSDL BOID§tblnsdlcldetails.cclientboid"
                .SearchSQL = lcWhereClause
                .ctxtSreachText.Text.ToUpper()
                ' The ordering goes through OrderBy rather than into the SQL text, so the dialog
                ' can add its own search conditions to SearchSQL before the sort.
                .OrderBy = " Order by tblclmast.cclientcode "
                .ShowDialog()

                ' The emptiness test uses ResultList, but the client code is read from
                ' pcSearchRetString.
                If .ResultList.Trim = "" Then Exit Sub
                ' The return string is split on ¥ and its first field, trimmed, is used as the
                ' client code. For example, "C001 ¥..." gives "C001", which is stored in
                ' PcClientCode before loading.
                ArrayResultString = Split(oFind.pcSearchRetString, "¥")
                PcClientCode = ArrayResultString(0).ToString.Trim()
                moLdcommFunc.LD_ClearControls(Me)
                showClientDetails(PcClientCode.ToString)
                DNFillDisplay.Position = oFind.pnNetPosition
                btnTransmitInLD.Enabled = False
            End With


        Catch oExcep As Exception
            ' Unlike browse, errors here are reported with Nothing instead of the form as the
            ' owner.
            CatchOperations(oExcep, Nothing)
        End Try

    End Sub

End Class
