' Builds a per-client report from a DataSet of ten tables that the caller has already filled. The
' constructor does all the work: it initializes the connection, reads the tables by position,
' narrows each one to the rows whose ACNo equals the client code, and keeps the results in fields.
' Three of the narrowed tables are bound to subreports. Any exception is logged and swallowed, so
' the report is still built, but fields after the failing step stay Nothing.
Imports System.Data
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class RptKsSpecialBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Designer container, released only in Dispose when disposing is True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Dim ObjClsClientReports As New clsClientReports
    ''' <summary>
    ''' Initialized with the caller's login in getConnectionString before any table is read.
    ''' </summary>
    Dim ObjClsConnection As New clsconnection
    Dim mDataBase As String = ""
    Dim strSQL As String = ""
    Dim strrptheadval As String = ""
    Dim dtCur As DataTable = Nothing
    Dim mdtOpn As DataTable = Nothing
    Dim dtMultEod As DataTable = Nothing
    Dim dtEq As DataTable = Nothing
    ''' <summary>
    ''' Long-balance rows (BalType 'L') of the client's dtEq. It stays Nothing when there are none.
    ''' </summary>
    Dim dtFcSummary As DataTable = Nothing
    ''' <summary>
    ''' Rows of mdtOpnLimit whose Narration is 'FundsOrg'. It stays Nothing when mdtOpnLimit is
    ''' Nothing or has no such row.
    ''' </summary>
    Dim mdtOpnOrg As DataTable = Nothing
    ''' <summary>
    ''' The client's rows of mdtOpn. Unlike dtCur and dtEq, no match leaves this Nothing rather than
    ''' an empty clone, and that Nothing gates the FundsOrg step.
    ''' </summary>
    Dim mdtOpnLimit As DataTable = Nothing
    Dim dtSov As DataTable = Nothing
    Dim dtCltpay As DataTable = Nothing
    Dim dtOpnTrd As DataTable = Nothing
    Dim dtUnexec As DataTable = Nothing
    Dim mdtNse As DataTable = Nothing
    Dim mdtLSE As DataTable = Nothing
    Dim dttrf As DataTable = Nothing
    Dim dtBseMerge As DataTable = Nothing
    Dim dtinrcontractBSE As DataTable = Nothing
    Dim dtinrcontractBSE1 As DataTable = Nothing
    Dim dtSecHoldg As DataTable = Nothing
    Dim mdtBse As DataTable = Nothing
    Dim dtinrcontract As DataTable = Nothing
    Dim dtinrcontract1 As DataTable = Nothing
    Dim dtMulFODet As DataTable = Nothing
    Dim dtcurd As DataTable = Nothing
    Dim dtMulCur As DataTable = Nothing
    Dim firm_no As String = ""
    Dim usrid As String = ""
    Dim usrpass As String = ""
    Dim strDataString As String = ""
    Dim gcKSINSQL As String = ""


    ''' <summary>
    ''' ds must hold at least ten tables in a fixed order: 0 dtCur, 1 dtEq, 2 mdtOpn, 3 dtSecHoldg,
    ''' 4 mdtBse, 5 dtinrcontract, 6 dtinrcontract1, 7 dtcurd, 8 dtMulCur, 9 dtMulFODet.
    ''' commonclientcode is compared with each table's ACNo column.
    ''' </summary>
    Public Sub New(ByVal firmnumber As String, ByVal fromdate As String, ByVal todate As String, _
                        ByVal exchange As String, ByVal commonclientcode As String, ByVal ds As DataSet, _
                        ByVal usrid As String, ByVal usrpass As String, ByVal datastring As String, ByVal gcKSINSQL1 As String)
        MyBase.New()
        InitializeComponent()

        ' A missing table index or a bad Select expression lands in the Catch, so construction
        ' still returns a report.
        Try
            Me.usrid = usrid
            Me.usrpass = usrpass
            Me.strDataString = datastring
            gcKSINSQL = gcKSINSQL1
            ' Every derived table starts as Nothing, so each later "is it set" check reflects only
            ' this client's filtering.
            dtCur = Nothing
            dtMultEod = Nothing
            dtEq = Nothing
            mdtOpn = Nothing
            dtFcSummary = Nothing
            mdtOpnOrg = Nothing
            mdtOpnLimit = Nothing
            dtSecHoldg = Nothing
            dttrf = Nothing
            mdtBse = Nothing
            dtBseMerge = Nothing
            dtinrcontract = Nothing
            dtinrcontractBSE = Nothing
            dtinrcontract1 = Nothing
            dtinrcontractBSE1 = Nothing
            dtMulFODet = Nothing
            dtcurd = Nothing
            dtMulCur = Nothing

            Call getConnectionString()

            ' dtEq was just set to Nothing, so this branch is always taken here.
            If dtEq Is Nothing Then
                firm_no = firmnumber
                ' Each row count is logged right after assignment. If ds has, say, only eight
                ' tables, the read of index 8 throws, and dtMulCur and dtMulFODet stay Nothing.
                dtCur = ds.Tables(0)
                Logger.WriteLog(LogCategory.Info, "dtCur" & dtCur.Rows.Count.ToString)
                dtEq = ds.Tables(1)
                Logger.WriteLog(LogCategory.Info, "dtEq" & dtEq.Rows.Count.ToString)
                mdtOpn = ds.Tables(2)
                Logger.WriteLog(LogCategory.Info, "mdtOpn" & mdtOpn.Rows.Count.ToString)
                dtSecHoldg = ds.Tables(3)
                Logger.WriteLog(LogCategory.Info, "dtSecHoldg" & dtSecHoldg.Rows.Count.ToString)
                mdtBse = ds.Tables(4)
                Logger.WriteLog(LogCategory.Info, "mdtBse" & mdtBse.Rows.Count.ToString)
                dtinrcontract = ds.Tables(5)
                Logger.WriteLog(LogCategory.Info, "dtinrcontract" & dtinrcontract.Rows.Count.ToString)
                dtinrcontract1 = ds.Tables(6)
                Logger.WriteLog(LogCategory.Info, "dtinrcontract1" & dtinrcontract1.Rows.Count.ToString)
                dtcurd = ds.Tables(7)
                Logger.WriteLog(LogCategory.Info, "dtcurd" & dtcurd.Rows.Count.ToString)
                dtMulCur = ds.Tables(8)
                Logger.WriteLog(LogCategory.Info, "dtMulCur" & dtMulCur.Rows.Count.ToString)
                dtMulFODet = ds.Tables(9)
                Logger.WriteLog(LogCategory.Info, "dtMulFODet" & dtMulFODet.Rows.Count.ToString)

                ' An empty source table is kept as it is, so it stays empty with its original
                ' columns.
                If Not dtCur.Rows.Count > 0 Then
                Else
                    ' CopyToDataTable throws when Select matches no rows, so a source with rows but
                    ' none for this client is narrowed to an empty copy of its columns instead.
                    Dim drfindtCur As DataRow() = dtCur.Select("ACNo='" & commonclientcode & "'")
                    If drfindtCur.Length > 0 Then dtCur = drfindtCur.CopyToDataTable() Else dtCur = dtCur.Clone()
                End If

                If Not dtEq.Rows.Count > 0 Then
                Else
                    Dim drfindtEq As DataRow() = dtEq.Select("ACNo='" & commonclientcode & "'")
                    ' Same narrowing as dtCur. The empty clone keeps dtEq non-Nothing for the
                    ' BalType Select below.
                    If drfindtEq.Length > 0 Then dtEq = drfindtEq.CopyToDataTable() Else dtEq = dtEq.Clone()
                End If

                ' CopyToDataTable runs only when Select matched, because it throws on an empty row
                ' array.
                If mdtOpn.Rows.Count > 0 Then
                    Dim drfiNSE As DataRow() = mdtOpn.Select("ACNo='" & commonclientcode & "'")
                    If drfiNSE.Length > 0 Then mdtOpnLimit = drfiNSE.CopyToDataTable()
                End If

                If mdtOpnLimit IsNot Nothing Then
                    Logger.WriteLog(LogCategory.Info, "mdtOpnLimit")
                    Dim drfiNSEOrg As DataRow() = mdtOpnLimit.Select("Narration='FundsOrg'")
                    If drfiNSEOrg.Length > 0 Then mdtOpnOrg = drfiNSEOrg.CopyToDataTable()
                End If

                Logger.WriteLog(LogCategory.Info, "Longdet")
                ' dtEq is already client-only here. If the client had rows with BalType 'L' and
                ' 'S', only the 'L' rows reach dtFcSummary.
                Dim drfinLong As DataRow() = dtEq.Select("BalType='L'")
                If drfinLong.Length > 0 Then dtFcSummary = drfinLong.CopyToDataTable()

                Logger.WriteLog(LogCategory.Info, "dtSecHoldg")
                If dtSecHoldg.Rows.Count > 0 Then
                    Dim drfindtSecHoldg As DataRow() = dtSecHoldg.Select("ACNo='" & commonclientcode & "'")
                    ' The client's holdings are kept in dttrf, and dtSecHoldg itself is left
                    ' unfiltered.
                    If drfindtSecHoldg.Length > 0 Then dttrf = drfindtSecHoldg.CopyToDataTable()
                End If

                Logger.WriteLog(LogCategory.Info, "dtinrcontract")
                If mdtBse.Rows.Count > 0 Then
                    Dim drfindtBSEinrcontract As DataRow() = mdtBse.Select("ACNo='" & commonclientcode & "'")
                    ' The client's rows of table 4 are kept in dtBseMerge.
                    If drfindtBSEinrcontract.Length > 0 Then dtBseMerge = drfindtBSEinrcontract.CopyToDataTable()
                End If

                Logger.WriteLog(LogCategory.Info, "mdtNseMerge")
                If dtinrcontract.Rows.Count > 0 Then
                    Dim drfindtinrcontractBSE As DataRow() = dtinrcontract.Select("ACNo='" & commonclientcode & "'")
                    ' The client's rows of table 5 go to dtinrcontractBSE, and those of table 6 go
                    ' to dtinrcontractBSE1 below.
                    If drfindtinrcontractBSE.Length > 0 Then dtinrcontractBSE = drfindtinrcontractBSE.CopyToDataTable()
                End If

                Logger.WriteLog(LogCategory.Info, "dtinrcontract1BSE")
                If dtinrcontract1.Rows.Count > 0 Then
                    Dim drfindtinrcontract1BSE As DataRow() = dtinrcontract1.Select("ACNo='" & commonclientcode & "'")
                    If drfindtinrcontract1BSE.Length > 0 Then dtinrcontractBSE1 = drfindtinrcontract1BSE.CopyToDataTable()
                End If

                Logger.WriteLog(LogCategory.Info, "dtcurd")
                If dtcurd.Rows.Count > 0 Then
                    Dim drfindtcurd As DataRow() = dtcurd.Select("ACNo='" & commonclientcode & "'")
                    If drfindtcurd.Length > 0 Then
                        ' dtcurd is replaced by its client rows. A new ksspesub1 is bound to
                        ' subreport 2 only on a match, so with no match the subreport keeps
                        ' whatever source the designer gave it.
                        dtcurd = drfindtcurd.CopyToDataTable
                        Me.XrSubreport2.ReportSource = New ksspesub1()
                        Me.XrSubreport2.ReportSource.DataSource = dtcurd
                    End If

                End If


                Logger.WriteLog(LogCategory.Info, "dtMulCur")
                If dtMulCur.Rows.Count > 0 Then
                    Dim drfindtMulCur As DataRow() = dtMulCur.Select("ACNo='" & commonclientcode & "'")
                    If drfindtMulCur.Length > 0 Then
                        dtMulCur = drfindtMulCur.CopyToDataTable
                        ' This is a separate ksspesub1 instance from subreport 2, so the two
                        ' tables each have their own report to bind to.
                        Me.XrSubreport3.ReportSource = New ksspesub1()
                        Me.XrSubreport3.ReportSource.DataSource = dtMulCur

                    End If

                End If

                Logger.WriteLog(LogCategory.Info, "dtMulCur")
                If dtMulFODet.Rows.Count > 0 Then
                    Dim drfindtMulFODet As DataRow() = dtMulFODet.Select("ACNo='" & commonclientcode & "'")
                    If drfindtMulFODet.Length > 0 Then
                        dtMulFODet = drfindtMulFODet.CopyToDataTable
                        ' F&O details use the ksspesub2 layout in subreport 1, under the same
                        ' match-only binding rule.
                        Me.XrSubreport1.ReportSource = New ksspesub2()
                        Me.XrSubreport1.ReportSource.DataSource = dtMulFODet

                    End If

                End If

            End If

        Catch ex As Exception
            ' Message and stack trace are logged at Info level and the exception is not rethrown.
            Logger.WriteLog(LogCategory.Info, "Exception: " & ex.Message & ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' Connects the report's clsconnection with the login the caller passed (data source, user id,
    ''' password).
    ''' </summary>
    Private Sub getConnectionString()
        ObjClsConnection.CCMInitconnection(strDataString, usrid, usrpass)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are freed only on explicit disposal, not when called from a
        ' finalizer.
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
