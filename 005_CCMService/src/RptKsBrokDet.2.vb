' Builds a DevExpress report whose constructor splits a supplied DataSet into per-category
' DataTables held in private fields. Table 0 holds scheme rows, table 1 holds common rows, and an
' optional table 2 holds a second client set. The constructor narrows the common and client tables
' to one client code, then copies rows of each account-type code into its own table. It also sets
' isNSDL from the first remaining scheme row.
Partial Public Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Dim objClsClientReports As New TORVEDOR.clsClientReports
    Private firmname As String = ""
    Private bourse As String = ""
    Private dtKsScheme As DataTable = Nothing
    Private dtConclient As DataTable = Nothing
    Private dtKarDP As DataTable = Nothing
    Private dtCommon As DataTable = Nothing
    Private dtDet As DataTable = Nothing
    Private dtCharge As DataTable = Nothing
    Private dtC As DataTable = Nothing
    Private dtDetSec As DataTable = Nothing
    Private dtFSSP As DataTable = Nothing
    Private dtStt As DataTable = Nothing
    Private dtBrok As DataTable = Nothing
    Private dtDP As DataTable = Nothing
    Private dtMain As DataTable = Nothing

    Private isNSDL As Boolean = False

    ''' <summary>
    ''' ds must hold at least two tables, since Tables(0) and Tables(1) are read directly and a
    ''' missing index throws. Tables beyond the second are read only when the count is exactly
    ''' three.
    ''' </summary>
    Public Sub New(firmnumber As String, fromdate As String, todate As String, exchange As String, commonclientcode As String, ds As DataSet)
        Try
            ' Clearing every field here means each table filled below starts empty, so any
            ' category with no matching rows stays Nothing.
            dtKsScheme = Nothing
            dtConclient = Nothing
            dtKarDP = Nothing
            dtCommon = Nothing
            dtDet = Nothing
            dtCharge = Nothing
            dtC = Nothing
            dtDetSec = Nothing
            dtFSSP = Nothing
            dtStt = Nothing
            dtBrok = Nothing
            dtDP = Nothing
            dtMain = Nothing

            InitializeComponent()

            ' dtCommon was just set to Nothing, so this block runs on every construction.
            If dtCommon Is Nothing Then
                dtKsScheme = ds.Tables(0)
                dtCommon = ds.Tables(1)
                If ds.Tables.Count = 3 Then
                    dtConclient = ds.Tables(2)
                End If

                If dtKsScheme.Rows.Count > 0 Then
                    ' Rows whose account type equals the turnover-node code are dropped. If
                    ' nothing remains, Clone keeps the columns but no rows, so the check below
                    ' finds an empty table instead of the unfiltered one.
                    Dim schemeRows() As DataRow = (From row In dtKsScheme Where row(VariableDeclarations.kfTrxAccType).ToString().Trim() <> VariableDeclarations.ksAccTypeConTurnoverNode).ToArray()
                    If schemeRows.Length > 0 Then
                        dtKsScheme = schemeRows.CopyToDataTable
                    Else
                        dtKsScheme = dtKsScheme.Clone()
                    End If
                End If

                ' Only the first scheme row decides isNSDL. An empty scheme table leaves it False.
                If dtKsScheme.Rows.Count > 0 AndAlso dtKsScheme.Rows(0)(VariableDeclarations.kfTrxAccType).ToString().Trim() = VariableDeclarations.ksAccTypeKarvy Then
                    isNSDL = True
                Else
                    isNSDL = False
                End If

                If dtCommon.Rows.Count > 0 Then
                    ' The client code is placed verbatim inside single quotes in the filter
                    ' expression. Each later selection runs against dtCommon as narrowed here.
                    Dim rows() As DataRow = dtCommon.Select(VariableDeclarations.kfClient1 & " = '" & commonclientcode & "'" & " AND " & VariableDeclarations.kfDPAccType & " = 'C'")
                    If rows.Length > 0 Then
                        dtCommon = rows.CopyToDataTable
                    Else
                        dtCommon = dtCommon.Clone()
                    End If
                End If

                ' Unlike dtCommon, dtC is left as Nothing rather than an empty clone when the
                ' third table is absent or has no match for the client.
                If Not dtConclient Is Nothing Then
                    If dtConclient.Rows.Count > 0 Then
                        Dim rows1() As DataRow = dtConclient.Select(VariableDeclarations.kfClient1 & " = '" & commonclientcode & "'" & " AND " & VariableDeclarations.kfDPAccType & " = 'C'")
                        If rows1.Length > 0 Then
                            dtC = rows1.CopyToDataTable
                        End If
                    End If
                End If

                ' A selection with no matches leaves its table as Nothing, so anything reading
                ' these fields must check for Nothing as well as for zero rows.
                Dim rowsDet() As DataRow = dtCommon.Select(VariableDeclarations.kfDPAccType & " = '" & VariableDeclarations.ksKDCode & "' ")
                If rowsDet.Length > 0 Then
                    dtDet = rowsDet.CopyToDataTable
                End If

                Dim rowsDetSec() As DataRow = dtCommon.Select(VariableDeclarations.kfDPAccType & " = '" & VariableDeclarations.ksDetTurn & "' ")
                If rowsDetSec.Length > 0 Then
                    dtDetSec = rowsDetSec.CopyToDataTable
                End If

                Dim rowsFSSP() As DataRow = dtCommon.Select(VariableDeclarations.kfDPAccType & " = '" & VariableDeclarations.ksFOnl & "' ")
                If rowsFSSP.Length > 0 Then
                    dtFSSP = rowsFSSP.CopyToDataTable
                End If

                Dim rowsStt() As DataRow = dtCommon.Select(VariableDeclarations.kfDPAccType & " = '" & VariableDeclarations.ksStt & "' ")
                If rowsStt.Length > 0 Then
                    dtStt = rowsStt.CopyToDataTable
                End If

                Dim rowsBrok() As DataRow = dtCommon.Select(VariableDeclarations.kfDPAccType & " = 'B' ")
                If rowsBrok.Length > 0 Then
                    dtBrok = rowsBrok.CopyToDataTable
                End If

                Dim rowsDP() As DataRow = dtCommon.Select(VariableDeclarations.kfDPAccType & " = '" & VariableDeclarations.ksDP1 & "' ")
                If rowsDP.Length > 0 Then
                    dtDP = rowsDP.CopyToDataTable
                End If

                ' An empty filter selects every row, so dtMain becomes a full copy of the narrowed
                ' dtCommon, or stays Nothing when that table is empty.
                Dim rowsMain() As DataRow = dtCommon.Select("")
                If rowsMain.Length > 0 Then
                    dtMain = rowsMain.CopyToDataTable
                End If
            End If

            ' dtCharge is drawn only from the client-specific table, so it stays Nothing whenever
            ' dtC was not set.
            If Not dtC Is Nothing Then
                Dim rowsCharge() As DataRow = dtC.Select(VariableDeclarations.kfDPAccType & " = '" & VariableDeclarations.ksDP1 & "' ")
                If rowsCharge.Length > 0 Then
                    dtCharge = rowsCharge.CopyToDataTable
                End If
            End If

        Catch ex As Exception
            ' Bare Throw rethrows the same exception with its original stack trace.
            Throw
        End Try
    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose, not from finalization.
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
