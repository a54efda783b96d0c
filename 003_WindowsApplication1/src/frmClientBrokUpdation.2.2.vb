' Lets the user pick a client, either through a browse grid or a search dialog, and then loads
' that client's details into this brokerage form. Browse builds an Oracle query over the client
' master and its LD, CDSL and NSDL detail tables, and restricts it by branch for branch logins. On
' a pick, browse looks up the client's account type, while find reads the same values from a
' delimited return string. Either path then stores the common client number and client code in
' shared state, clears the controls and calls showClientDetails. Both paths disable
' btnTransmitInLD afterwards, and closing is refused unless mbFormClose is set. Option Compare
' Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Form Specific Declarations"
    Dim moLDToolBar As New LDToolBar
    Dim moDataTable As New DataTable

    Dim moLdcommFunc As New LDcommonFunctions
    Dim moccmToolTip As New CCMToolTipCtrl
    Dim ltmstring As String = ""
    Dim lcfile As String = ""
    Dim lcgeneratefile As String = ""
    Dim mbcheckgrid As Boolean = False
    Dim lFileDpdetails As String = ""
    Dim mcPOAFlag As String = "N"
    Dim mbdummyrecord As Boolean = False
    Dim mnoldaccounttype As Integer = 0
    Dim mnoldrow As Integer = 0
    Dim mnLdProdCode As Integer = 0


    Dim mbjobbbrok As Boolean = False
    Dim mbdelbrok As Boolean = False
    Dim mbturnbrok As Boolean = False
    Dim mbextrabrok As Boolean = False

    Private repoleldjobbbrok As New RepositoryItemGridLookUpEdit
    Private repoleldturnbrok As New RepositoryItemGridLookUpEdit
    Private repoleldextrabrok As New RepositoryItemGridLookUpEdit
    Private repolelddelbrok As New RepositoryItemGridLookUpEdit

    Dim repoleYorN As New RepositoryItemImageComboBox
    Dim moproducttable As New DataTable
    Dim mnrecpos As Integer = 0

    Dim lcdeleteoption As String = ""
    Dim lcdeleterowid As String = ""
    Dim lnrowid As Integer = 0

    Dim lcvaliduptodate As String = ""
#End Region


#Region "Form Life Cycle Subs"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub frmClientBrokUpdation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing is cancelled whenever mbFormClose is False, but SetWorkingSet still runs on
            ' every close attempt, cancelled or not.
            If mbFormClose = False Then
                e.Cancel = True
            End If
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub frmClientBrokUpdation_frmBrowse() Handles Me.frmBrowse
        Dim lcerr As String
        Dim lcQuery As String
        Dim moDataTable As DataTable
        Dim FrmCommonBrow As New FrmCommonBrowse
        lcQuery = ""
        lcerr = ""
        Try
            lcQuery = ""
            lcQuery += "SELECT  TBLCLMAST.CClientcode as ""Client Code"",TBLCLMAST.CCLIENTNAME AS ""Client Name"", "
            lcQuery += "DECODE(TBLCLMAST.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
            lcQuery += "AS ""Client Status"", DECODE(TBLCLMAST.NACCOUNTTYPE, 1, 'TRADING CLIENT', 2, 'CDSL CLIENT', "
            lcQuery += "3, 'CDSL AND TRADING CLIENT',4, 'NSDL CLIENT',5, 'NSDL AND TRADING CLIENT',6, 'CDSL AND NSDL CLIENT', 'TRADING,CDSL,NSDL CLIENT') "
            lcQuery += "AS ""A/C Descri."",TBLCLMAST.NCOMMONCLIENTNUMBER AS ""ZENSATRO No."", "
            lcQuery += "TBLLDCLDETAILS.COWNCODE AS ""LD Client CODE"", TBLLDCLDETAILS.CTERMINALID AS ""LD Terminal ID"",TBLCDSLCLDETAILS.CCLIENTBOID as ""CDSL BO ID"",TBLNSDLCLDETAILS.CCLIENTBOID as ""NSDL BO ID"", TBLCLMAST.NACCOUNTTYPE as ""A/cType"", "
            lcQuery += "tblldcldetails.cfirmnumber as ""LDFirm"",to_date(tblclmast.daccountopendon,'dd/MM/yy') as ""A/c Date"" "
            ' The Oracle (+) outer joins keep clients that have no LD, CDSL or NSDL detail row,
            ' with nulls in those columns.
            lcQuery += "FROM TBLCLMAST ,TBLLDCLDETAILS,TBLCDSLCLDETAILS,TBLNSDLCLDETAILS WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcQuery += "AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcQuery += "AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER (+) "

            ' Only branch logins get the extra clause from Branchfilter on the common branch code,
            ' while other login types see all clients.
            If gLoginType = LoginType.Branch Then
                lcQuery += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            With FrmCommonBrow
                .pcBrowFormCap = "Browse : Brokerage Updation"
                .pcColWidth = "100,200,150,100,100,150,150,100"
                .pcBrowQuery = lcQuery
                .pcBrowseInputString = "CClientcode"
                .ShowDialog(Me)
            End With

            ' An empty return string means nothing was chosen, so no client is loaded, but the
            ' transmit button and grid position below are still set.
            If FrmCommonBrow.pcBrowRetString <> "" Then
                lcQuery = ""
                lcQuery += "SELECT TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE, TBLACCOUNTTYPE.CACCOUNTDESC AS CACCOUNTDESC "
                lcQuery += "FROM TBLCLMAST, TBLACCOUNTTYPE "
                ' This is an inner join, so a client whose NACCOUNTTYPE has no TBLACCOUNTTYPE row
                ' returns zero rows and the sub exits at once. That exit also skips the button and
                ' position updates after the If.
                lcQuery += "WHERE TBLCLMAST.NACCOUNTTYPE=TBLACCOUNTTYPE.NACCOUNTTYPE "
                ' Single quotes are doubled so the value stays inside the SQL literal, for example
                ' O'NEIL becomes O''NEIL.
                lcQuery = lcQuery & "AND TBLCLMAST.CCLIENTCODE='" & Replace(FrmCommonBrow.pcBrowRetString, "'", "''") & "' "
                moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerr)

                If moDataTable IsNot Nothing Then
                    If moDataTable.Rows.Count = 0 Then
                        Exit Sub
                    Else
                        Me.Cursor = Cursors.WaitCursor
                        ' The account description, client code, common client number and account
                        ' type are all set before the controls are cleared and showClientDetails
                        ' runs.
                        pcAccounttype = moDataTable.Rows(0).Item("CACCOUNTDESC")
                        PcClientCode = FrmCommonBrow.pcBrowRetString
                        mccommclinumber = moDataTable.Rows(0).Item("NCOMMONCLIENTNUMBER")
                        pnAccounttype = moDataTable.Rows(0).Item("NACCOUNTTYPE")
                        moLdcommFunc.LD_ClearControls(Me)
                        showClientDetails(FrmCommonBrow.pcBrowRetString)
                        Me.Cursor = Cursors.Arrow
                    End If
                End If
            End If
            ' This is reached after every browse that doesn't exit early, whether or not a client
            ' was picked.
            btnTransmitInLD.Enabled = False
            DNFillDisplay.Position = FrmCommonBrow.pnNetPosition
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmClientBrokUpdation_frmFind() Handles Me.frmFind
        Dim frmFindClient As New frmCommonSearch
        Try
            ' pHelpon is set to "Client" before the search dialog is shown.
            pHelpon = "Client"
            frmFindClient.ShowDialog(Me)
            If frmFindClient.pcSearchRetString <> "" Then
                ' The search result is split on "¥". Field 0 is used as the client code and field
                ' 4 as the common client number, so fewer than five fields raises an index error,
                ' which the Catch handles.
                Dim lcSerRetString As String() = Split(frmFindClient.pcSearchRetString, "¥", -1, CompareMethod.Text)
                PcClientCode = lcSerRetString(0).ToString()
                mccommclinumber = lcSerRetString(4).ToString()
                moLdcommFunc.LD_ClearControls(Me)
                showClientDetails(PcClientCode.ToString())
                DNFillDisplay.Position = frmFindClient.pnNetPosition
            End If
            btnTransmitInLD.Enabled = False
        Catch ex As Exception
            ' Unlike browse, errors here are reported with Nothing instead of this form.
            CatchOperations(ex, Nothing)
        End Try
    End Sub

End Class
