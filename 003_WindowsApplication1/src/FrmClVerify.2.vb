' Shows a client's verification screen: the embedded client master form fills the left panel of
' the split container, and the client's first matching scanned document appears in PdfViewer1. The
' Load handler builds a two-part union query for the client code set through pClientCode, runs it
' through LD_DataTable and streams the PSCANNEDDOCUMENT bytes of the first returned row into the
' viewer. Any exception closes the wait dialog and is passed to CatchOperations.
Imports DevExpress.XtraEditors
Imports System.IO

Public Class FrmClVerify
    Private mcClientCode As String
    ''' <summary>
    ''' Must be set before the form loads, because the Load handler calls Trim on this value while
    ''' building the query; if it is Nothing, that throws and the outer catch handles it.
    ''' </summary>
    Public Property pClientCode() As String
        Get
            Return mcClientCode
        End Get
        Set(ByVal Value As String)
            mcClientCode = Value
        End Set
    End Property

    Private Sub FrmClVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lcErrStr As String
        Dim lcQuery As String
        Dim lcTblDumm As DataTable
        Dim loFrmClientMaster As FrmClientMaster_New
        Dim lbImgByte As Byte()
        Dim loWait As New DevExpress.Utils.WaitDialogForm

        Try


            SplitContainerControl1.Panel1.Controls.Clear()

            ' The child form is hosted as a borderless, non-top-level control so it can live
            ' inside the panel; pCalledFromClientverifySTCI lets it know it is running inside this
            ' screen.
            loFrmClientMaster = New FrmClientMaster_New()
            loFrmClientMaster.TopLevel = False
            loFrmClientMaster.FormBorderStyle = FormBorderStyle.None
            loFrmClientMaster.Dock = DockStyle.Fill
            loFrmClientMaster.AutoScroll = True
            loFrmClientMaster.pCalledFromClientverifySTCI = True
            SplitContainerControl1.Panel1.Controls.Add(loFrmClientMaster)
            loFrmClientMaster.Show()

            lcQuery = ""

            lcQuery += " Select tblclmast.cclientcode as ""CCLIENTCODE"","
            lcQuery += "   tblclmast.cclientname      as ""CCLIENTNAME"","
            lcQuery += "   tblldcldetails.cowncode AS ""COWNCODE"","
            lcQuery += "   tblcmcldocimages.ncommonclientnumber ,"
            lcQuery += "   tblcmcldocimages.ndocumentid ,"
            lcQuery += "   tblcmcldocimages.cdocumentdescription as ""CDOCUMENTDESCRIPTION"","
            lcQuery += "   tblcmcldocimages.pscanneddocument as ""PSCANNEDDOCUMENT"","
            lcQuery += "   tblcmcldocimages.cfilename  as ""CFILENAME"","
            ' Oracle DECODE turns holder numbers 1 to 4 into labels and uses '1st' for anything
            ' else, so a NHOLDER of 5 or NULL shows as '1st'.
            lcQuery += "   decode(tblcmcldocimages.NHOLDER,1,'1st',2,'2nd',3,'3rd',4,'4th-POA','1st')  as ""NHOLDER"","
            lcQuery += "   tblcmcldocimages.CPANNUMBER as ""CPANNUMBER"""

            ' This branch covers account types 1, 3, 5 and 7 and joins the detail tables to get
            ' COWNCODE; the (+) marks tblldclchqprdet as the outer side of the firm-number match.
            lcQuery += "   From tblclmast, tblcmcldocimages, tblldcldetails, tblldclchqprdet"
            lcQuery += "      where tblclmast.ncommonclientnumber = tblcmcldocimages.ncommonclientnumber"
            lcQuery += "  and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
            lcQuery += "   and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber"
            lcQuery += "  and tblldcldetails.cfirmnumber = tblldclchqprdet.cfirmnumber(+)"
            lcQuery += "  and tblclmast.naccounttype in (1,3,5,7)"
            lcQuery += "  and tblcmcldocimages.cexporttype='N'"
            ' Single quotes in the client code are doubled so the value stays inside the SQL
            ' string literal; for example O'NEIL becomes O''NEIL.
            lcQuery = lcQuery & " and trim(tblclmast.cclientcode) = '" & mcClientCode.Trim.Replace("'", "''") & "'"
            If gLoginType = LoginType.Branch Then lcQuery += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            ' Both SELECTs return the same ten columns in the same order, which UNION ALL needs;
            ' any column added to one branch must be added to the other.
            lcQuery += "  union all"
            lcQuery += "  Select tblclmast.cclientcode as ""CCLIENTCODE"","
            lcQuery += "   tblclmast.cclientname as ""CCLIENTNAME"","
            ' Account types 2, 4 and 6 are not joined to tblldcldetails, so a single space fills
            ' COWNCODE.
            lcQuery += "   ' ' AS ""COWNCODE"","
            lcQuery += "   tblcmcldocimages.ncommonclientnumber ,"
            lcQuery += "   tblcmcldocimages.ndocumentid ,"
            lcQuery += "    tblcmcldocimages.cdocumentdescription as ""CDOCUMENTDESCRIPTION"","
            lcQuery += "    tblcmcldocimages.pscanneddocument     as ""PSCANNEDDOCUMENT"","
            lcQuery += "    tblcmcldocimages.cfilename            as ""CFILENAME"","
            lcQuery += "   decode(tblcmcldocimages.NHOLDER,1,'1st',2,'2nd',3,'3rd',4,'4th-POA','1st') as ""NHOLDER"","
            lcQuery += "   tblcmcldocimages.CPANNUMBER as ""CPANNUMBER"""

            lcQuery += "    From tblclmast, tblcmcldocimages "
            lcQuery += "   where tblclmast.ncommonclientnumber = tblcmcldocimages.ncommonclientnumber"
            lcQuery += "   and tblclmast.naccounttype in (2,4,6)"
            lcQuery += "  and tblcmcldocimages.cexporttype='N'"
            lcQuery = lcQuery & " and trim(tblclmast.cclientcode) = '" & mcClientCode.Trim.Replace("'", "''") & "'"
            If gLoginType = LoginType.Branch Then lcQuery += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")


            lcTblDumm = New DataTable

            lcTblDumm = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If lcTblDumm IsNot Nothing Then
                ' The query has no ORDER BY, so row 0 is whichever document the database returns
                ' first.
                If lcTblDumm.Rows.Count > 0 Then
                    Try
                        ' Item returns an Object that is implicitly converted to a byte array; a
                        ' NULL image fails this conversion and is handled by the inner catch.
                        lbImgByte = lcTblDumm.Rows(0).Item("PSCANNEDDOCUMENT")
                        Me.PdfViewer1.LoadDocument(New MemoryStream(lbImgByte))
                    Catch ex As Exception
                        loWait.Dispose()
                        CatchOperations(ex, Me)
                    End Try
                End If
            End If

            loWait.Dispose()
        Catch ex As Exception
            loWait.Dispose()
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
