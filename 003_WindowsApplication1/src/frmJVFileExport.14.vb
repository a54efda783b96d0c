' Links the payment-series lookup to the chosen JV export type. When the type combo is validated
' with AP, the lookup is unlocked and filled with the selected firm's payment series. Any other
' type locks it and clears it. Option Compare Text makes that AP test case-insensitive.
Option Compare Text

Imports CLTPModel
Imports LOSOperations
Imports CCMService.Common
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports CCMService.Entity
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraExport.Xls
Imports DevExpress.Export.Internal
Imports DevExpress.XtraFilteredComponentControl
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Export

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmbJVexporttype_Validating(sender As Object, e As CancelEventArgs) Handles cmbJVexporttype.Validating
        If cmbJVexporttype.Text = "AP" Then
            lePaymentSeries.ReadOnly = False
            Dim sqlPatSer As String, PatSer As String = ""
            With lePaymentSeries
                ' Single quotes in the firm code are doubled before it is spliced into the
                ' literal, so a quote cannot end the string early.
                sqlPatSer = "select PAYMENTCODE,PAYMENTNAME,'' AS CREATEDBY,'' AS CREATEDON,'' AS CREATEDTERMINAL,LASTSERIESNO,LENGTH,
                'N' AS ACTIVE,'' AS APPROVEDBY,'' AS APPROVEDON,'' AS APPROVEDTERMINAL  from TBLPAYMENTSERIES where FIRMCODE='" & Replace(Convert.ToString(leFirm.EditValue), "'", "''") & "'"
                ' For the DEMO logical name, a random suffix is added to the query and the query
                ' is encrypted before it is sent. Both the plain and encrypted text are logged.
                If LOGICALNAME = "DEMO" Then
                    SqlNonce = CStr(Rnd())
                    sqlPatSer = sqlPatSer & "" & SqlNonce
                    Logger.WriteLog(LogCategory.Information, "sqlPatSer value for JV  is:" & sqlPatSer)
                    sqlPatSer = CommonCryptoEngine.EncryptSql(sqlPatSer, "SQL_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Information, "Encrypt sqlPatSer value is:" & sqlPatSer)
                End If
                .Properties.DataSource = DBOperation.GetValueDT(sqlPatSer, CommonConnStr, CommonConnStr1, CommonServiceStr(0), PatSer, LOGICALNAME).DefaultView

                .Properties.DisplayMember = "PAYMENTCODE"
                .Properties.ValueMember = "PAYMENTCODE"
                .Properties.ShowPopupShadow = False
                ' Selects the first row, so a series is chosen as soon as AP is picked, if the
                ' firm has any.
                .ItemIndex = 0
            End With
        Else
            ' Clearing the text keeps a series chosen under AP from carrying over to other export
            ' types.
            lePaymentSeries.ReadOnly = True
            lePaymentSeries.Text = ""
        End If
    End Sub

    Private Sub frmJVFileExport_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

    End Sub
End Class
