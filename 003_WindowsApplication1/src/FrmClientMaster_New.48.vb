' Loads a client's scanned signature image from the database and binds it to the matching picture
' control on one of the detail user controls, chosen by an option code. Each branch builds a
' SELECT from shared string pieces and, when gnCtransType is 1, logs and encrypts it. It then runs
' the query through GetDataTable and checks the two-character prefix of the returned error text
' before binding the image column. The detail controls, status flags and connection settings are
' form or module state that must be set before the call. Option Compare Text makes the string
' comparisons here case-insensitive, including the Select Case on lcOption and the status checks.
Option Compare Text

Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports WindowsApplication1.clsSendSMS
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports CCMService.Common
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports DevExpress.XtraBars.Ribbon.Helpers
Imports WindowsApplication1.ZENSATRO.WinApp.Client.Classes
Imports WindowsApplication1.ZENSATRO.WinApp.Client.UserControls.CDSLDetails
Imports WindowsApplication1.ZENSATRO.WinApp.Client.UserControls.LDDetails
Imports WindowsApplication1.ZENSATRO.WinApp.Client.UserControls.NSDLDetails

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' lnclnumber feeds the three BO sign queries and lcclientcode feeds the POA query. lcOption
    ''' picks the branch, and an option that matches no Case leaves every picture untouched.
    ''' </summary>
    Public Sub ShowscannedBosign(ByRef lcclientcode As String, ByVal lnclnumber As Integer, ByRef lcOption As String, Optional lccalledfrom As String = "")
        ' GetDataTable fills lcErrormsg by reference; its first two characters act as a status
        ' code and the rest as the message text.
        Dim lcErrormsg As String = ""
        Dim lcQuery As String = ""
        Try

            Select Case lcOption
                Case gsOptCdslBoSign
                    ' A branch does nothing unless its status flag equals gsStatusActive, so the
                    ' picture keeps whatever binding it already had.
                    If gcCdslStatus = gsStatusActive Then
                        ' Existing bindings are removed first, because adding a second binding for
                        ' the same property would throw, so repeat calls depend on this clear.
                        loUsrCDSLDetails.PictureEdit1.DataBindings.Clear()
                        lcQuery = String.Empty
                        lcQuery += gsCdslBoSignSelect
                        lcQuery += gsCdslBoSignFrom
                        ' The client number is concatenated straight into the text between the
                        ' where piece and gsClauseEnd, so those constants decide the final clause.
                        lcQuery += gsCdslBoSignWhere & lnclnumber & gsClauseEnd
                        lcQuery += gsCdslBoSignFilter
                        lcQuery += gsCdslBoSignOrder
                        ' In mode 1 a fresh Rnd value is appended after gsspaceand and the plain
                        ' query goes to the debug log. Only then is it encrypted with
                        ' gsSqlCryptoKey, so the log holds readable SQL while GetDataTable
                        ' receives the encrypted text.
                        If gnCtransType = 1 Then
                            gnRand = Rnd()
                            lcQuery += gsspaceand & gnRand
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, gsSqlLogPrefix + lcQuery)
                            lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, gsSqlCryptoKey)
                        End If
                        Dim dttable As DataTable = GetDataTable(lcQuery, gcconstr, gcDbType, gaConnParams(0), lcErrormsg, gnCtransType)
                        ' Any prefix other than gnsAPOS counts as failure: the text after the
                        ' prefix is shown and the method exits without binding. An error string
                        ' shorter than two characters makes Substring throw, which ends in the
                        ' Catch below.
                        If lcErrormsg.Substring(0, 2) <> gnsAPOS Then
                            Dim userloginvalidate As System.Windows.Forms.DialogResult = XtraMessageBox.Show(lcErrormsg.Substring(2), gsErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            ' The property named by gsImageProperty follows the gsSignColumn value
                            ' of the table's current row, which is the first row right after
                            ' binding.
                            loUsrCDSLDetails.PictureEdit1.DataBindings.Add(New System.Windows.Forms.Binding(gsImageProperty, dttable, gsSignColumn))
                        End If
                    End If
                ' Same steps as the branch above, using the NSDL control and query pieces; here
                ' the table is disposed after binding.
                Case gsOptNsdlBoSign
                    If gcNsdlStatus = gsStatusActive Then
                        loUsrNSDLDetails.imgnsdlbosign.DataBindings.Clear()
                        lcQuery = String.Empty
                        lcQuery += gsNsdlBoSignSelect
                        lcQuery += gsNsdlBoSignFrom
                        lcQuery += gsNsdlBoSignWhere & lnclnumber & gsClauseEnd
                        lcQuery += gsNsdlBoSignFilter
                        lcQuery += gsNsdlBoSignOrder
                        If gnCtransType = 1 Then
                            gnRand = Rnd()
                            lcQuery += gsspaceand & gnRand
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, gsSqlLogPrefix + lcQuery)
                            lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, gsSqlCryptoKey)
                        End If
                        Dim dttable As DataTable = GetDataTable(lcQuery, gcconstr, gcDbType, gaConnParams(0), lcErrormsg, gnCtransType)
                        If lcErrormsg.Substring(0, 2) <> gnsAPOS Then
                            XtraMessageBox.Show(lcErrormsg.Substring(2), gsErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            loUsrNSDLDetails.imgnsdlbosign.DataBindings.Add(New System.Windows.Forms.Binding(gsImageProperty, dttable, gsSignColumn))
                        End If
                        dttable.Dispose()
                    End If
                Case gsOptCdslPoaSign
                    If gcCdslStatus = gsStatusActive Then
                        loUsrCDSLDetails.picCDSLPOASign.DataBindings.Clear()
                        lcQuery = String.Empty
                        lcQuery += gsCdslPoaSignSelect
                        lcQuery += gsCdslPoaSignFrom
                        ' Doubling each single quote keeps the client code inside its quoted
                        ' literal, and the next piece narrows the query further by the form's
                        ' gnClientId.
                        lcQuery += gsCdslPoaSignWhere & Replace(lcclientcode, "'", "''") & gsCdslPoaClientEnd
                        lcQuery += gsCdslPoaClientIdWhere & gnClientId & gsClauseEnd
                        ' No random suffix is appended in this branch, though gnRand is still
                        ' refreshed before logging and encryption.
                        If gnCtransType = 1 Then
                            gnRand = Rnd()
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, gsSqlLogPrefix + lcQuery)
                            lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, gsSqlCryptoKey)
                        End If
                        Dim dttable As DataTable = GetDataTable(lcQuery, gcconstr, gcDbType, gaConnParams(0), lcErrormsg, gnCtransType)
                        If lcErrormsg.Substring(0, 2) <> gnsAPOS Then
                            Dim userloginvalidate As System.Windows.Forms.DialogResult = XtraMessageBox.Show(lcErrormsg.Substring(2), gsErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            loUsrCDSLDetails.picCDSLPOASign.DataBindings.Add(New System.Windows.Forms.Binding(gsImageProperty, dttable, gsSignColumn))
                        End If
                        dttable.Dispose()
                    End If
                ' Same flow as the BO sign branches, gated on gcLdStatus and bound to the LD
                ' signature picture.
                Case gsOptLdBoSign
                    If gcLdStatus = gsStatusActive Then
                        loUsrLDDetails.picldsign.DataBindings.Clear()
                        lcQuery = String.Empty
                        lcQuery += gsLdBoSignSelect
                        lcQuery += gsLdBoSignFrom
                        lcQuery += gsLdBoSignWhere & lnclnumber & gsClauseEnd
                        lcQuery += gsLdBoSignFilter
                        lcQuery += gsLdBoSignOrder
                        If gnCtransType = 1 Then
                            gnRand = Rnd()
                            lcQuery += gsspaceand & gnRand
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, gsSqlLogPrefix + lcQuery)
                            lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, gsSqlCryptoKey)
                        End If
                        Dim dttable As DataTable = GetDataTable(lcQuery, gcconstr, gcDbType, gaConnParams(0), lcErrormsg, gnCtransType)
                        If lcErrormsg.Substring(0, 2) <> gnsAPOS Then
                            Dim userloginvalidate As System.Windows.Forms.DialogResult = XtraMessageBox.Show(lcErrormsg.Substring(2), gsErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            loUsrLDDetails.picldsign.DataBindings.Add(New System.Windows.Forms.Binding(gsImageProperty, dttable, gsSignColumn))
                        End If
                        dttable.Dispose()
                    End If
            End Select
        Catch ex As Exception
            ' Exceptions from the query, the binding or the prefix check are reported through
            ' ShowError with no second argument, and the method then returns normally.
            ShowError(ex, Nothing)
        End Try
    End Sub
End Class
