' Builds a DevExpress report for one client from a DataSet already loaded elsewhere. The
' constructor takes ten tables by position, keeps only the rows whose commonclientcode equals the
' given code, and binds three of the filtered tables to the designer's subreports. Every step runs
' in the constructor after InitializeComponent, so the subreport controls exist before they are
' assigned. Any exception is logged and not rethrown, so the caller still gets a report with
' whatever had been bound up to the failing step. Dispose releases the designer's components and
' then the base report.
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports TORVEDOR

Partial Public Class RptKsSpecialBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    Dim clsClientMaster As New TORVEDOR.clsClientReports
    Dim cls1 As New TORVEDOR.clsconnection
    Dim firmnm As String = ""
    Dim exhName As String = ""
    Dim exhAddress1 As String = ""
    ''' <summary>
    ''' Each table field is filled from the DataSet in the constructor. Some are replaced by their
    ''' own filtered copy, while others leave the source intact and put the filtered copy in a
    ''' second field (dtTrdDetails to dtTrdDetOther, dtTrdDetOtherComp to TrdDetail, dtckscharges to
    ''' dtChargeDetail, dtcughtColumn to dtCughtDetail, dtnotes to dtNoteDetail).
    ''' </summary>
    Dim dtClientMaster As DataTable = Nothing
    Dim dtTrdDetails As DataTable = Nothing
    Dim dtClientTReceiptpdfnew As DataTable = Nothing
    Dim dtexhange As DataTable = Nothing
    Dim dtunitdetails As DataTable = Nothing
    Dim dtalldetails As DataTable = Nothing
    Dim dtTrdDetOther As DataTable = Nothing
    Dim dtDemandTable As DataTable = Nothing
    Dim dtDelpayin As DataTable = Nothing
    Dim dtotherdueamt As DataTable = Nothing
    Dim dtMessage As DataTable = Nothing
    Dim dtcheOrder As DataTable = Nothing
    Dim UnitDetails As DataTable = Nothing
    Dim TrdDetail As DataTable = Nothing
    Dim dtChargeDetail As DataTable = Nothing
    Dim dtCughtDetail As DataTable = Nothing
    Dim dtNoteDetail As DataTable = Nothing
    Dim dtTrdDetOtherComp As DataTable = Nothing
    Dim dtckscharges As DataTable = Nothing
    Dim dtcughtColumn As DataTable = Nothing
    Dim dtnotes As DataTable = Nothing
    Dim dtComdetail As DataTable = Nothing
    Dim dtBankDet As DataTable = Nothing
    Dim dtMsgDetail As DataTable = Nothing
    ''' <summary>
    ''' These strings are copied from the constructor arguments of the same names.
    ''' </summary>
    Dim firmnumber As String = ""
    Dim usrid As String = ""
    Dim usrpass As String = ""
    Dim datastring As String = ""
    Dim gcksinsql1Str As String = ""

    ''' <summary>
    ''' ds must hold at least ten tables in the order read below, each with a commonclientcode
    ''' column. If a table is missing or a filter fails, the exception jumps to the catch block, so
    ''' the steps after it are skipped.
    ''' </summary>
    Public Sub New(ByVal firmnumber As String, ByVal fromdate As String, ByVal todate As String, ByVal exchange As String, ByVal commonclientcode As String, ByVal ds As DataSet, ByVal usrid As String, ByVal usrpass As String, ByVal datastring As String, ByVal gcKSINSQL1 As String)
        Try
            Me.usrid = usrid
            Me.usrpass = usrpass
            Me.datastring = datastring
            Me.gcksinsql1Str = gcKSINSQL1
            Me.dtClientMaster = Nothing
            Me.dtClientTReceiptpdfnew = Nothing
            Me.dtexhange = Nothing
            Me.dtTrdDetails = Nothing
            Me.dtunitdetails = Nothing
            Me.dtalldetails = Nothing
            Me.dtTrdDetOther = Nothing
            Me.dtTrdDetOtherComp = Nothing
            Me.TrdDetail = Nothing
            Me.dtckscharges = Nothing
            Me.dtChargeDetail = Nothing
            Me.dtcughtColumn = Nothing
            Me.dtCughtDetail = Nothing
            Me.dtnotes = Nothing
            Me.dtNoteDetail = Nothing
            Me.dtComdetail = Nothing
            Me.dtBankDet = Nothing
            Me.dtMsgDetail = Nothing
            InitializeComponent()
            ' dtexhange was set to Nothing just above, so on a new instance this branch always
            ' runs. InitializeComponent has already created XrSubreport1 to XrSubreport3, which
            ' the code below assigns.
            If Me.dtexhange Is Nothing Then


                Me.firmnumber = firmnumber
                ' Tables are read by position, from 0 (client master) to 9, so the caller's query
                ' must return them in exactly this order.
                Me.dtClientMaster = ds.Tables(0)
                ' Row counts are logged before filtering, so the log shows how many rows came in
                ' for all clients together.
                Logger.WriteLog(LogCategory.INFO, "Me.dtClientMaster.Rows.Count.ToString()" & Me.dtClientMaster.Rows.Count.ToString())
                Me.dtexhange = ds.Tables(1)
                Logger.WriteLog(LogCategory.INFO, "Me.dtexhange.Rows.Count.ToString()" & Me.dtexhange.Rows.Count.ToString())
                Me.dtTrdDetails = ds.Tables(2)
                Logger.WriteLog(LogCategory.INFO, "Me.dtTrdDetails.Rows.Count.ToString()" & Me.dtTrdDetails.Rows.Count.ToString())
                Me.dtTrdDetOtherComp = ds.Tables(3)
                Logger.WriteLog(LogCategory.INFO, "Me.dtTrdDetOtherComp.Rows.Count.ToString()" & Me.dtTrdDetOtherComp.Rows.Count.ToString())
                Me.dtckscharges = ds.Tables(4)
                Logger.WriteLog(LogCategory.INFO, "Me.dtckscharges.Rows.Count.ToString()" & Me.dtckscharges.Rows.Count.ToString())
                Me.dtcughtColumn = ds.Tables(5)
                Logger.WriteLog(LogCategory.INFO, "Me.dtcughtColumn.Rows.Count.ToString()" & Me.dtcughtColumn.Rows.Count.ToString())
                Me.dtnotes = ds.Tables(6)
                Logger.WriteLog(LogCategory.INFO, "Me.dtnotes.Rows.Count.ToString()" & Me.dtnotes.Rows.Count.ToString())
                Me.dtBankDet = ds.Tables(7)
                Logger.WriteLog(LogCategory.INFO, "Me.dtBankDet.Rows.Count.ToString()" & Me.dtBankDet.Rows.Count.ToString())
                Me.dtMsgDetail = ds.Tables(8)
                Logger.WriteLog(LogCategory.INFO, "Me.dtMsgDetail.Rows.Count.ToString()" & Me.dtMsgDetail.Rows.Count.ToString())
                Me.dtComdetail = ds.Tables(9)
                Logger.WriteLog(LogCategory.INFO, "Me.dtComdetail.Rows.Count.ToString()" & Me.dtComdetail.Rows.Count.ToString())

                ' Filter pattern: the matching rows are copied into a new table that replaces the
                ' field. With no match, Clone keeps the columns but no rows, so later bindings
                ' still see the schema. For example, 5 rows with 2 matching leaves a 2-row table.
                ' If the source has no rows at all, it is kept as it is.
                If Me.dtClientMaster.Rows.Count > 0 Then
                    Dim drClientdtl() As DataRow
                    drClientdtl = Me.dtClientMaster.Select("commonclientcode='" + commonclientcode + "'")
                    If drClientdtl.Length > 0 Then
                        Me.dtClientMaster = drClientdtl.CopyToDataTable
                    Else
                        Me.dtClientMaster = Me.dtClientMaster.Clone()
                    End If
                End If
                If Me.dtexhange.Rows.Count > 0 Then
                    Dim drClientdtl() As DataRow
                    drClientdtl = Me.dtexhange.Select("commonclientcode='" + commonclientcode + "'")
                    If drClientdtl.Length > 0 Then
                        Me.dtexhange = drClientdtl.CopyToDataTable
                    Else
                        Me.dtexhange = Me.dtexhange.Clone()
                    End If
                End If
                ' Unlike the tables above, the source stays whole and the matches go to
                ' dtTrdDetOther. With no match, dtTrdDetOther stays Nothing, and the next block
                ' tests for that.
                If Me.dtTrdDetails.Rows.Count > 0 Then
                    Dim drClientdtl() As DataRow
                    drClientdtl = Me.dtTrdDetails.Select("commonclientcode='" + commonclientcode + "'")
                    If drClientdtl.Length > 0 Then
                        Me.dtTrdDetOther = drClientdtl.CopyToDataTable
                    End If
                End If
                If Me.dtTrdDetOther IsNot Nothing Then
                    Logger.WriteLog(LogCategory.INFO, "Me.dtTrdDetOther.Rows.Count.ToString() ")
                    Dim drClientdtl() As DataRow
                    ' A row is kept when billamt and c2 have the same sign, when payinamt is
                    ' positive, or when narrate contains ASBA. For example, billamt 100 with c2 50
                    ' is kept, but billamt 100 with c2 -50 is dropped unless payinamt > 0 or the
                    ' narration matches. If nothing qualifies, dtalldetails stays Nothing.
                    drClientdtl = Me.dtTrdDetOther.Select("(billamt > 0 and c2 > 0) or (billamt <0 and c2 <0 ) or (payinamt > 0)  or (narrate like '%ASBA%')")
                    If drClientdtl.Length > 0 Then
                        Me.dtalldetails = drClientdtl.CopyToDataTable
                    End If
                End If

                Logger.WriteLog(LogCategory.INFO, "ks1")
                Dim drClientdtlk() As DataRow
                ' dtexhange has already been narrowed to this client, or to zero rows, so this
                ' select returns all of its rows or none. dtunitdetails stays Nothing in the empty
                ' case.
                drClientdtlk = Me.dtexhange.Select("commonclientcode='" + commonclientcode + "'")
                If drClientdtlk.Length > 0 Then
                    Me.dtunitdetails = drClientdtlk.CopyToDataTable
                End If
                Logger.WriteLog(LogCategory.INFO, "ks2")
                ' Same pattern as the trade details: the matches go to TrdDetail, which stays
                ' Nothing when no row belongs to the client.
                If Me.dtTrdDetOtherComp.Rows.Count > 0 Then
                    Dim drdtTrdDetOtherComp() As DataRow
                    drdtTrdDetOtherComp = Me.dtTrdDetOtherComp.Select("commonclientcode='" + commonclientcode + "'")
                    If drdtTrdDetOtherComp.Length > 0 Then
                        Me.TrdDetail = drdtTrdDetOtherComp.CopyToDataTable
                    End If
                End If
                Logger.WriteLog(LogCategory.INFO, "ks4")
                If Me.dtckscharges.Rows.Count > 0 Then
                    Dim drdtDetails() As DataRow
                    drdtDetails = Me.dtckscharges.Select("commonclientcode='" + commonclientcode + "'")
                    If drdtDetails.Length > 0 Then
                        Me.dtChargeDetail = drdtDetails.CopyToDataTable
                    End If
                End If
                Logger.WriteLog(LogCategory.INFO, "ks5")
                If Me.dtcughtColumn.Rows.Count > 0 Then
                    Dim drdtDetails() As DataRow
                    drdtDetails = Me.dtcughtColumn.Select("commonclientcode='" + commonclientcode + "'")
                    If drdtDetails.Length > 0 Then
                        Me.dtCughtDetail = drdtDetails.CopyToDataTable
                    End If
                End If
                Logger.WriteLog(LogCategory.INFO, "ks6")
                If Me.dtnotes.Rows.Count > 0 Then
                    Dim drdtDetails() As DataRow
                    drdtDetails = Me.dtnotes.Select("commonclientcode='" + commonclientcode + "'")
                    If drdtDetails.Length > 0 Then
                        Me.dtNoteDetail = drdtDetails.CopyToDataTable
                    End If
                End If
                Logger.WriteLog(LogCategory.INFO, "ks7")

                ' Only when the client has bank rows is the table replaced by its filtered copy
                ' and bound to a new ksspesub1 in XrSubreport2. Otherwise dtBankDet keeps every
                ' client's rows, and XrSubreport2 keeps the source InitializeComponent gave it.
                If Me.dtBankDet.Rows.Count > 0 Then
                    Dim drdtDetails() As DataRow
                    drdtDetails = Me.dtBankDet.Select("commonclientcode='" + commonclientcode + "'")
                    If drdtDetails.Length > 0 Then
                        Me.dtBankDet = drdtDetails.CopyToDataTable
                        XrSubreport2.ReportSource = New ksspesub1
                        XrSubreport2.ReportSource.DataSource = dtBankDet
                    End If
                End If
                Logger.WriteLog(LogCategory.INFO, "ks8")
                ' This uses a separate ksspesub1 instance, so the message rows and the bank rows
                ' do not share one data source.
                If Me.dtMsgDetail.Rows.Count > 0 Then
                    Dim drdtDetails() As DataRow
                    drdtDetails = Me.dtMsgDetail.Select("commonclientcode='" + commonclientcode + "'")
                    If drdtDetails.Length > 0 Then
                        Me.dtMsgDetail = drdtDetails.CopyToDataTable
                        XrSubreport3.ReportSource = New ksspesub1
                        XrSubreport3.ReportSource.DataSource = dtMsgDetail
                    End If
                End If
                Logger.WriteLog(LogCategory.INFO, "ks8")
                ' The third subreport uses ksspesub2, bound to the client's filtered rows from
                ' table 9, and is bound only when such rows exist.
                If Me.dtComdetail.Rows.Count > 0 Then
                    Dim drdtDetails() As DataRow
                    drdtDetails = Me.dtComdetail.Select("commonclientcode='" + commonclientcode + "'")
                    If drdtDetails.Length > 0 Then
                        Me.dtComdetail = drdtDetails.CopyToDataTable
                        XrSubreport1.ReportSource = New ksspesub2
                        XrSubreport1.ReportSource.DataSource = dtComdetail
                    End If
                End If

            End If
        Catch ex As Exception
            ' The message and the stack trace go to the log, and the exception goes no further, so
            ' the constructor returns normally.
            Logger.WriteLog(LogCategory.INFO, "ks8" & ex.Message & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' The attribute marks this as non-user code, so the debugger steps over it. When disposing is
    ''' true, the designer container is released before the base report cleans up.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
