' Two handlers on the transaction number box resolve a KYC modification transaction to its client,
' and they act only when mcImpexpOption is "Modification Document". Option Compare Text makes that
' string test case-insensitive. On Validated, a typed number is looked up against the updated-KYC,
' client master and KRA detail tables. The first matching row fills the client name and code, and
' then the client code box's own validation runs. On KeyDown, F2 opens a search dialog limited to
' the form's date range and copies the chosen row's fields by position into the boxes. It then
' loads document proofs for the chosen KRA entity. Both handlers pass exceptions to
' CatchOperations.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Imaging
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Win
Imports ImgeditLibCtl
Imports ThumbnailLibCtl
Imports ScanLibCtl
Imports System.Data.Common
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ctxtTranNumber_Validated(sender As Object, e As EventArgs) Handles ctxtTranNumber.Validated
        Dim lcquery As String = ""
        Dim lcerr_msg As String = ""
        Dim ds As DataTable
        Try
            If mcImpexpOption = "Modification Document" Then
                ' A blank or all-space entry exits before any query runs.
                If ctxtTranNumber.Text.Trim = "" Then
                    Exit Sub
                End If
                Me.cmdRefresh.Enabled = True
                ' The decode maps holder numbers 1 to 4 to labels, and any other value falls back
                ' to '1st'. The fixed NHOLDER=1 filter, combined with the nholder join, limits
                ' matches to first-holder rows of the transaction.
                lcquery = lcquery & " select distinct tblclmast.cclientcode     as ""Client Code"","
                lcquery = lcquery & "        tblclmast.cclientname              as ""Client Name"","
                lcquery = lcquery & "        TBLckycupdated.NCOMMONCLIENTNUMBER as ""Common Client No"","
                lcquery = lcquery & "        TBLckycupdated.NEDITTRANNUMBER     as ""Tran No"","
                lcquery = lcquery & "        decode(TBLckycupdated.NHOLDER,1,'1st',2,'2nd',3,'3rd',4,'4th-POA','1st')  as ""Holder"","
                lcquery = lcquery & "        TBLckycupdated.DUPDATEDON          as ""Modified Date"","
                lcquery = lcquery & "        TBLckycupdated.CMAKER              as ""User"","
                lcquery = lcquery & " 	      TBLckycupdated.CSTATUSFLAG         as ""Status Flag"","
                lcquery = lcquery & " 	      TBLckycupdated.CNAMEUPDATEFLAG     as ""Name Update Flag"","
                lcquery = lcquery & " 	      TBLckycupdated.CENTITYUPDATEFLAG   as ""Entity Update Flag"","
                lcquery = lcquery & " 	      TBLckycupdated.CADDRESSCHANGEFLAG  as ""Address Change Flag"","
                lcquery = lcquery & "    	  TBLckycupdated.CCONTACTCHANGEFLAG  as ""Contact Change Flag"","
                lcquery = lcquery & "        TBLckycupdated.CIPVUPDATEFLAG      as ""IPV Update Flag"","
                lcquery = lcquery & "        TBLCCMKRACLDETAILS.CENTITYCODE "
                lcquery = lcquery & "   from TBLckycupdated TBLckycupdated, tblclmast,TBLCCMKRACLDETAILS"
                lcquery = lcquery & "  where TBLckycupdated.NCOMMONCLIENTNUMBER = tblclmast.NCOMMONCLIENTNUMBER "
                ' Doubling single quotes keeps a typed quote from ending the SQL string literal.
                ' The transaction number is compared as text.
                lcquery = lcquery & "   and TBLckycupdated.NEDITTRANNUMBER ='" & Replace(ctxtTranNumber.Text, "'", "''") & "'  "
                lcquery = lcquery & "   and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER"
                lcquery = lcquery & "   and TBLckycupdated.nholder = TBLCCMKRACLDETAILS.nholder"
                lcquery = lcquery & "   and TBLCCMKRACLDETAILS.NHOLDER=1"
                ' A Nothing result is reported below as an invalid number, the same as an empty
                ' table.
                ds = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerr_msg)
                If ds IsNot Nothing Then
                    If ds.Rows.Count > 0 Then
                        Me.ctxtClientName.Visible = True

                        ' Only the first row is used even if the distinct select returns several.
                        ' PadRight(20) makes the displayed name at least 20 characters long.
                        ctxtClientName.Text = ds.Rows(0)("Client Name").ToString.PadRight(20)
                        ctxtClientCode.Text = ds.Rows(0)("Client Code")
                        ' Forcing the client code box to validate makes its handler run as if the
                        ' user had left that box.
                        ctxtClientCode.DoValidate()
                    Else
                        XtraMessageBox.Show("Invalid Tran Number", Me.Text)
                        ' The boxes are reset to a single space. If this box validates again, Trim
                        ' turns that space into blank, so the early exit skips a second error
                        ' message.
                        ctxtTranNumber.Text = " "
                        ctxtClientCode.Text = " "
                        ctxtClientName.Text = " "

                        ctxtTranNumber.Focus()

                    End If
                Else
                    XtraMessageBox.Show("Invalid Tran Number", Me.Text)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the search dialog, Space is swallowed, and every other key passes through
    ''' untouched.
    ''' </summary>
    Private Sub ctxtTranNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtTranNumber.KeyDown
        Dim lcSearchForm As New frmCommonSearch
        Dim lcSqlQuery As String
        Dim Fields() As String
        Try
            If mcImpexpOption = "Modification Document" Then
                If e.KeyCode = Keys.F2 Then
                    ' The Using block disposes the dialog that is shown. The separate lcSearchForm
                    ' is only disposed in Finally.
                    Using lcSearchform2 As New frmCommonSearch
                    lcSqlQuery = ""

                    ' Tran No, Client Code, Client Name, Holder and KRA Entity must stay the first
                    ' five columns, because the returned string is read by these positions below.
                    lcSqlQuery = lcSqlQuery & " SELECT distinct TBLckycupdated.NEDITTRANNUMBER     as ""Tran No"",TBLCLMAST.CCLIENTCODE as ""Client Code"", TBLCLMAST.CCLIENTNAME as ""Client Name"",decode(TBLckycupdated.NHOLDER,1,'1st',2,'2nd',3,'3rd',4,'4th-POA','1st')  as ""Holder"",TBLCCMKRACLDETAILS.CENTITYCODE as ""KRA Entity"",TBLckycupdated.DUPDATEDON as ""Updated On"","
                    lcSqlQuery = lcSqlQuery & " TBLCLMAST.naccounttype as ""Account Type"",TBLckycupdated.NCOMMONCLIENTNUMBER as ""Common Client No"", TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"",tblldcldetails.cterminalid as ""Terminal Code"","
                    lcSqlQuery = lcSqlQuery & " tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"","
                    lcSqlQuery = lcSqlQuery & "        TBLckycupdated.CMAKER              as ""User"","
                    lcSqlQuery = lcSqlQuery & " 	      TBLckycupdated.CSTATUSFLAG         as ""Status Flag"","
                    lcSqlQuery = lcSqlQuery & " 	      TBLckycupdated.CNAMEUPDATEFLAG     as ""Name Update Flag"","
                    lcSqlQuery = lcSqlQuery & " 	      TBLckycupdated.CENTITYUPDATEFLAG   as ""Entity Update Flag"","
                    lcSqlQuery = lcSqlQuery & " 	      TBLckycupdated.CADDRESSCHANGEFLAG  as ""Address Change Flag"","
                    lcSqlQuery = lcSqlQuery & "    	  TBLckycupdated.CCONTACTCHANGEFLAG  as ""Contact Change Flag"","
                    lcSqlQuery = lcSqlQuery & "        TBLckycupdated.CIPVUPDATEFLAG      as ""IPV Update Flag"" "


                    lcSqlQuery = lcSqlQuery & " FROM TBLCLMAST,TBLLDCLDETAILS , tblcdslcldetails , tblnsdlcldetails,TBLckycupdated,TBLCCMKRACLDETAILS  "

                    lcSqlQuery = lcSqlQuery & "  where TBLckycupdated.NCOMMONCLIENTNUMBER = tblclmast.NCOMMONCLIENTNUMBER "
                    lcSqlQuery = lcSqlQuery & "   and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER"
                    lcSqlQuery = lcSqlQuery & "   and TBLckycupdated.nholder = TBLCCMKRACLDETAILS.nholder"

                    ' The (+) outer joins keep clients that have no LD, CDSL or NSDL detail row,
                    ' and their columns come back null.
                    lcSqlQuery = lcSqlQuery & " and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
                    lcSqlQuery = lcSqlQuery & " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
                    lcSqlQuery = lcSqlQuery & " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "

                    ' Formatting DUPDATEDON to text and back drops its time part. An update made
                    ' late in the day on the "to" date therefore still matches. Both date boxes
                    ' must hold text in dd/mm/yyyy form, or to_date fails.
                    lcSqlQuery = lcSqlQuery & "   and to_date(to_char(TBLckycupdated.DUPDATEDON , 'dd/MM/yyyy'),'dd/mm/yyyy')"
                    lcSqlQuery = lcSqlQuery & "         >= to_date('" & Replace(ddpfromdt.Text, "'", "''") & "', 'dd/mm/yyyy')"
                    lcSqlQuery = lcSqlQuery & "  and to_date(to_char(TBLckycupdated.DUPDATEDON , 'dd/MM/yyyy'),'dd/mm/yyyy') "
                    lcSqlQuery = lcSqlQuery & "  <= to_date('" & Replace(ddptodt.Text, "'", "''") & "', 'dd/mm/yyyy')"

                    pHelpon = ""
                    With lcSearchform2
                        .pcSearchFormCap = "Find : Client List"
                        .StartPosition = FormStartPosition.CenterParent
                        ' Each entry is a caption and a column joined by §, and entries are
                        ' separated by ¥.
                        .SearchFiledsList = "Client Code§TBLCLMAST.cclientcode¥Client Name§TBLCLMAST.cclientname¥Tran No§TBLckycupdated.NEDITTRANNUMBER¥Holder§TBLckycupdated.NHOLDER¥Modified Date§TBLckycupdated.DUPDATEDON¥Status Flag§TBLckycupdated.CSTATUSFLAG¥Name Update Flag§TBLckycupdated.CNAMEUPDATEFLAG§¥Entity Update Flag§TBLckycupdated.CENTITYUPDATEFLAG¥Address Change Flag§TBLckycupdated.CADDRESSCHANGEFLAG¥Contact Change Flag§TBLckycupdated.CCONTACTCHANGEFLAG¥IPV Update Flag§TBLckycupdated.CIPVUPDATEFLAG¥Own Code§tblldcldetails.cowncode¥Terminal Code§tblldcldetails.cterminalid¥Cdsl Client Bo Dpid§tblcdslcldetails.cclientboid¥Nsdl Client BoDp id§tblnsdlcldetails.cclientboid"

                        .SearchSQL = lcSqlQuery
                        .ctxtSreachText.Text.ToUpper()
                        ' The ordering is handed to the dialog separately from SearchSQL.
                        .OrderBy = " ORDER BY TBLckycupdated.NCOMMONCLIENTNUMBER,TBLckycupdated.NEDITTRANNUMBER,TBLckycupdated.DUPDATEDON "
                        .ShowDialog()
                        ' An empty result leaves all boxes unchanged and skips the proof loading.
                        If .ResultList.Trim = "" Then Exit Sub
                        ' Indexes 0 to 4 follow the column order of the SELECT above. A selection
                        ' with fewer fields would raise an out-of-range error, which
                        ' CatchOperations handles.
                        Fields = Split(lcSearchform2.pcSearchRetString, "¥")
                        ctxtTranNumber.Text = Fields(0).ToString.Trim
                        ctxtClientCode.Text = Fields(1).ToString.Trim
                        ctxtClientName.Text = Fields(2).ToString.Trim
                        ' The holder value is the decoded label, such as '2nd', not the number.
                        cboHolderNo.Text = Fields(3).ToString.Trim
                        mckraentity = Fields(4).ToString.Trim

                        ' The KRA entity is kept in mckraentity for later use. Unlike the typed
                        ' path, this path does not trigger client code validation.
                        Call FillDocumentProof(mckraentity)


                    End With
                    End Using
                ElseIf e.KeyCode = Keys.Space Then
                    ' Suppressing Space keeps it from being typed into the transaction number.
                    e.SuppressKeyPress = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            lcSearchForm.Dispose()
        End Try
    End Sub


End Class
