' Fills the NSDL nominee/guardian grid on the client master form for the client held in
' mnpcommonclientnumber. The query text is assembled from fragments returned by
' calstrEPCNAMESCREENENTITLEMENT, with the client number spliced in. It is run through
' modcommonfun.FunGetDatatable, and any rows are bound read-only to the grid in loUsrNSDLDetails.
' setNSDLGrids then runs on every successful pass, and setTheScreenEntitlementField runs only when
' the grid ends up with a data source.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports WindowsApplication1.CsExportExcel
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR.cls_ClientManagement
Imports WindowsApplication1.A
Imports A


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Loads the nominee/guardian rows for the client in mnpcommonclientnumber into the NSDL grid.
    ''' loUsrNSDLDetails must be assigned first, or the call ends in
    ''' ProcessException.
    ''' </summary>
    Public Sub ShownsdlnmguardianRecord()
        Dim LlTempId As Integer = 0
        Dim lsQuerystr As String = ""
        Dim lsSearchFroms As String = String.Empty
        Dim LodataCommonFunctions As LDcommonFunctions = New LDcommonFunctions
        Dim loDt As DataTable = New DataTable
        loDt = Nothing
        Try
            lsQuerystr = ""

            ' The statement is the plain concatenation of these fragments in this order, with no
            ' separators added here, so reordering, adding or dropping a call changes the text
            ' sent.
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355354)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355558)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355611)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355682)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355755)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355826)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355887)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2355946)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356011)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356070)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356119)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356168)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356229)

            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356286)
            ' The client number's value goes straight into the text between the fragments around
            ' it, so those fragments alone must frame it.
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2253292) & mnpcommonclientnumber 'pukey

            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356339)
            lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(2356434)

            ' Only for the one user id matched here is a trace value appended and the statement
            ' logged and passed through CommonCryptoEngine.EncryptSql; everyone else sends the
            ' plain text.
            If (gnuserid = calstrEPCNAMESCREENENTITLEMENT(38015)) Then
                ' Rnd gives a Single from 0 up to but not including 1, stored in the shared
                ' TraceCodeLine field before it is appended.
                TraceCodeLine = Rnd()
                lsQuerystr = lsQuerystr & calstrEPCNAMESCREENENTITLEMENT(38018) & TraceCodeLine

                ' The statement is logged both before and after EncryptSql, so the trace log holds
                ' both forms.
                Logger.WriteLog(LogCategory.Tracing, calstrEPCNAMESCREENENTITLEMENT(38023) & lsQuerystr)
                lsQuerystr = CommonCryptoEngine.EncryptSql(lsQuerystr, calstrEPCNAMESCREENENTITLEMENT(1253026))
                Logger.WriteLog(LogCategory.Tracing, calstrEPCNAMESCREENENTITLEMENT(38089) & lsQuerystr)
            End If
            ' gsDBCon fills both connection arguments, and the first entry of gaDBConnections is
            ' used.
            loDt = modcommonfun.FunGetDatatable(lsQuerystr, gsDBCon, gsDBCon, gaDBConnections(0), lsSearchFroms, gnuserid)
            ' A Nothing result leaves the grid's earlier DataSource in place, and the check
            ' further down then still sees that old binding.
            If Not loDt Is Nothing Then
                If loDt.Rows.Count > 0 Then
                    loUsrNSDLDetails.grconnsdlnmguardian.DataSource = loDt.DefaultView
                    loUsrNSDLDetails.grvwnsdlnmguardian.OptionsBehavior.Editable = False
                Else
                    ' An empty result clears the grid rather than binding zero rows.
                    loUsrNSDLDetails.grconnsdlnmguardian.DataSource = Nothing
                End If
            End If
            If loDt IsNot Nothing Then
                loDt.Dispose()
            End If

            ' Runs whether or not rows were found.
            Call setNSDLGrids(calstrEPCNAMESCREENENTITLEMENT(2356515))
            ' Each call below passes the same second argument. For example, after an empty result
            ' cleared the grid, none of these calls run.
            If (loUsrNSDLDetails.grconnsdlnmguardian.DataSource IsNot Nothing) Then

                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2349899), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2350022), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2246224), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(1253637), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(1253652), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(1253667), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(1253720), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2246268), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2343731), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2350854), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(1253807), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2246281), calstrEPCNAMESCREENENTITLEMENT(2246215))
                Call setTheScreenEntitlementField(calstrEPCNAMESCREENENTITLEMENT(2246393), calstrEPCNAMESCREENENTITLEMENT(2246215))

            End If
        Catch ex As Exception
            ' Any failure, including an unassigned loUsrNSDLDetails, ends here, and the grid steps
            ' after the failing line are skipped.
            ProcessException(ex, Nothing)
        End Try
    End Sub

End Class
