' Members that the brokerage slab transmit (another program's screen) calls and no file holds: that program's
' session, message texts and XML request helpers, each handing on to this program's own: its requests are the SQL
' TORVEDOR's builders give, run through LD_DataTable; its update request went to that program's XML service, which
' is not here, so it is answered as not sent.

Partial Public Class FrmBrokerageSlabTransmit
    ''' <summary>The signed-in user and the session the TORVEDOR builders take.</summary>
    Private ReadOnly Property gstrUserName As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gstrSendUserId As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly gstrSessionId As String = ""
    Private ReadOnly Property gstrxmlpath As String
        Get
            Return gcLocalOutPutFolder
        End Get
    End Property
    Private ReadOnly Property gArrCompanyCode As String()
        Get
            Return {gcIniCompanyCode}
        End Get
    End Property
    Private Const gIntNoCompanyFldCnt As Integer = 0
    ''' <summary>The end of one slab's fields in a transmit request, the program's record delimiter.</summary>
    Private Const LSet5Delimiter As String = gc_FldDelim2
    ''' <summary>The slab type list's one column (as the slab verify names it).</summary>
    Private Const mstrbrokerageSlab As String = "Brokname"
    Private Const gstrChmHelp As String = "\CMS.CHM"
    Private Enum FormHelpTopicId
        TransmitForm
        brokeragetransmitform
    End Enum

    Private Const MsgTitle As String = "ZENSATRO - "
    Private Const msgHeader As String = "Loading..."
    Private Const msgTotalRecords As String = "Total Records : "
    Private Const msgRecordsTransmitted As String = "Records Transmitted : "
    Private Const MsgCaption29 As String = "No Records Found"
    Private Const msgErrNoTransmit As String = "No Records To Transmit"
    Private Const msgErrSelect As String = "Select Records To Transmit"
    Private Const msgErrFrank As String = "Select Brokerage type"
    Private Const msgexitall As String = "Do You Want To Exit"
    Private Const msgClear As String = "Do You Want To Clear"

    ''' <summary>Runs a request (the SQL a TORVEDOR builder gives) and gives its rows; an empty or failed request (LD_DataTable
    ''' shows why) gives none.</summary>
    Private Function GetDataFromXMLString(ByVal pcRequest As String, ByVal pcUser As String, ByVal pcPath As String, ByVal pcCompany As String,
                                          ByRef pcTransCode As String, ByVal pcSession As String) As DataTable
        If String.IsNullOrEmpty(pcRequest) Then Return New DataTable
        Dim lcError As String = ""
        Return If(LD_DataTable(pcRequest, gcUserId, gcUserPass, gcDataString(0), lcError), New DataTable)
    End Function

    ''' <summary>The other program's update request to its XML service, which is not here: answered as not sent.</summary>
    Private Function getUXMLString(ByVal pcKind As String, ByVal poFields As ArrayList, ByVal pcUser As String, ByVal pcPath As String,
                                   ByVal pcCompany As String, ByVal pnMode As Integer) As String
        Return "00Transmission service not available"
    End Function

    Private NotInheritable Class ModOrdPlacement
        Public Shared Sub performCommonGridViewExportOption(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal frm As DevExpress.XtraEditors.XtraForm, ByVal pbCompanyHeader As Boolean, ByVal poFileName As Object,
                                                             ByVal poFormName As Object, ByVal pbExportToPdf As Boolean, ByVal pbChangeCaption As Boolean, ByVal pbHideExport As Boolean)
            FrmSpreadSheet.ShowDocument(grv, frm, pbCompanyHeader, poFileName, poFormName, pbExportToPdf, pbChangeCaption, pbHideExport)
        End Sub
    End Class
End Class
