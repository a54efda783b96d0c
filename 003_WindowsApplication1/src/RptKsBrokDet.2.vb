' Turns the DataSet passed to the constructor into per-section tables for one client's report.
' Table 0 holds client rows, table 1 transaction rows, and an optional third table holds summary
' rows. Client rows are filtered by group, and the first one sets bFND. Transaction and summary
' rows are narrowed to the given commonclientcode, then split by dtflag into the fields below.
' Option Compare Text makes VB string comparisons such as the group check case-insensitive.
Option Compare Text

Partial Public Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private clsReports As TORVEDOR.clsClientReports = New TORVEDOR.clsClientReports()
    Private strFDate As String = ""
    Private strTDate As String = ""
    ''' <summary>
    ''' Each DataTable field stays Nothing unless the constructor finds matching rows, so any reader
    ''' of these fields must check for Nothing first.
    ''' </summary>
    Private dtClientData As DataTable = Nothing
    Private dtBTxnSum As DataTable = Nothing
    Private dtBTxnDetail As DataTable = Nothing
    Private dtBTxnData As DataTable = Nothing
    Private dtSCBal As DataTable = Nothing
    Private dtTaxRec As DataTable = Nothing
    Private dtBTxnTaxRec As DataTable = Nothing
    Private dtLedger As DataTable = Nothing
    Private dtExposure As DataTable = Nothing
    Private dtNPCDP As DataTable = Nothing
    Private dtMF As DataTable = Nothing
    Private dtGrossOuts As DataTable = Nothing
    Private dtDPBalFree As DataTable = Nothing
    ''' <summary>
    ''' True only when the first remaining client row has column "A" equal to "*" after trimming.
    ''' </summary>
    Private bFND As Boolean = False

    Public Sub New(ByVal firmnumber As String, ByVal fromdate As String, ByVal todate As String, exchange As String, ByVal commonclientcode As String, ByVal ds As DataSet)
        MyBase.New()

        Try


            dtClientData = Nothing
            dtBTxnSum = Nothing
            dtBTxnDetail = Nothing
            dtBTxnData = Nothing
            dtSCBal = Nothing
            dtTaxRec = Nothing
            dtBTxnTaxRec = Nothing
            dtLedger = Nothing
            dtExposure = Nothing
            dtNPCDP = Nothing
            dtMF = Nothing
            dtGrossOuts = Nothing
            dtDPBalFree = Nothing

            InitializeComponent()

            If dtBTxnData Is Nothing Then
                If 1 = 0 Then
                Else
                    ' The DataSet must contain at least two tables. The summary table is read only
                    ' when the count is exactly three.
                    dtClientData = ds.Tables(0)
                    dtBTxnData = ds.Tables(1)
                    If ds.Tables.Count = 3 Then dtBTxnSum = ds.Tables(2)

                    If dtClientData.Rows.Count > 0 Then
                        Dim re As IEnumerable(Of DataRow) = From row In dtClientData Where row("group") <> "FLAG" Select row
                        ' CopyToDataTable throws on an empty sequence, so when no row qualifies,
                        ' Clone keeps the schema with zero rows.
                        If re.Any() Then
                            dtClientData = re.CopyToDataTable()
                        Else
                            dtClientData = dtClientData.Clone()
                        End If
                    End If

                    ' For example, an "A" value of " * " trims to "*" and sets bFND to True. An
                    ' empty client table leaves it False.
                    If dtClientData.Rows.Count > 0 AndAlso dtClientData.Rows(0)("A").ToString.Trim = "*" Then
                        bFND = True
                    Else
                        bFND = False
                    End If


                    If dtBTxnData.Rows.Count > 0 Then
                        ' Single quotes are doubled for the filter expression, so a code of O'K
                        ' becomes 'O''K' instead of breaking the Select syntax.
                        Dim clientRows() As DataRow = dtBTxnData.Select("commonclientcode = '" & Replace(commonclientcode, "'", "''") & "'")
                        If clientRows.Length > 0 Then
                            dtBTxnData = clientRows.CopyToDataTable()
                        Else
                            dtBTxnData = dtBTxnData.Clone()
                        End If
                    End If

                    ' Summary rows matching the client go to dtBTxnTaxRec. If nothing matches, it
                    ' stays Nothing and the FLAG = 'TR' step at the end is skipped.
                    If dtBTxnSum IsNot Nothing Then
                        If dtBTxnSum.Rows.Count > 0 Then
                            Dim foundSumRows() As DataRow = dtBTxnSum.Select("commonclientcode = '" & Replace(commonclientcode, "'", "''") & "'")
                            If foundSumRows.Length > 0 Then
                                dtBTxnTaxRec = foundSumRows.CopyToDataTable()
                            End If
                        End If
                    End If

                    ' Each dtflag value is copied into its own table. A flag with no rows leaves
                    ' its field Nothing rather than empty, and rows carrying any other flag are
                    ' not kept in any section table.
                    Dim foundRows As DataRow() = dtBTxnData.Select("dtflag = 'NEW'")
                    If foundRows.Length > 0 Then
                        dtSCBal = foundRows.CopyToDataTable()
                    End If

                    Dim foundRows2 As DataRow() = dtBTxnData.Select("dtflag = 'LD'")
                    If foundRows2.Length > 0 Then
                        dtLedger = foundRows2.CopyToDataTable()
                    End If


                    Dim foundRows3 As DataRow() = dtBTxnData.Select("dtflag = 'EXPO'")
                    If foundRows3.Length > 0 Then
                        dtExposure = foundRows3.CopyToDataTable()
                    End If

                    Dim foundRows4 As DataRow() = dtBTxnData.Select("dtflag = 'NPCDP'")
                    If foundRows4.Length > 0 Then
                        dtNPCDP = foundRows4.CopyToDataTable()
                    End If

                    Dim foundRows6 As DataRow() = dtBTxnData.Select("dtflag = 'MF'")
                    If foundRows6.Length > 0 Then
                        dtMF = foundRows6.CopyToDataTable()
                    End If

                    Dim foundRows18 As DataRow() = dtBTxnData.Select("dtflag = 'GO'")
                    If foundRows18.Length > 0 Then
                        dtGrossOuts = foundRows18.CopyToDataTable()
                    End If

                    Dim foundRows19 As DataRow() = dtBTxnData.Select("dtflag = 'DP-BF'")
                    If foundRows19.Length > 0 Then
                        dtDPBalFree = foundRows19.CopyToDataTable()
                    End If

                End If
            End If

            If dtBTxnTaxRec IsNot Nothing Then
                ' dtTaxRec is built only from client-matched summary rows whose FLAG is 'TR'.
                Dim foundTaxRows() As DataRow = dtBTxnTaxRec.Select("FLAG = 'TR'")
                If foundTaxRows.Length > 0 Then
                    dtTaxRec = foundTaxRows.CopyToDataTable()
                End If
            End If
        Catch ex As Exception
            ' A bare Throw rethrows the exception with its original stack trace, so the caller
            ' sees where the load failed.
            Throw
        End Try
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the designer's components container is disposed here. The DataTable fields are left
        ' alone.
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub

End Class
