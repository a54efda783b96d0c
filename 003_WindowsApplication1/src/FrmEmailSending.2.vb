' On load, moves the form to the top-left corner, queries client names for the logged-in user,
' lists them in CboReportType, selects the first one, then sets default members on structDataType,
' passing any exception to ErrorFound.
Option Compare Text

Imports System.Drawing.Printing

Imports DevExpress.XtraPdfViewer
Imports System.Windows.Forms
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors

Partial Public Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

    Private structDataType As Object
    Private clsutil As New TORVEDOR.clsUtility
    Private Sub Init(ByVal sender As Object, ByVal args As EventArgs) Handles MyBase.Load
        Try
            Top = 0
            Left = 0

            Dim strSql As String = String.Empty
            ' The SQL text comes from clsUtility, built for the logged-in user and the configured
            ' database type.
            strSql = clsutil.getEmailsending(SysDef.LoginUser, 1, "", "", "", SysDef.DatabaseType, 0)
            Dim dataset As DataTable = New DataTable()
            Dim vregister As String = String.Empty

            ' When the product name is blank, the connection settings in SysDef are replaced
            ' before the query runs.
            If Application.ProductName.Trim() = "" Then
                SysDef.DataSource = "<data-source>"
                SysDef.DbUser = "<db-user>"
                SysDef.DbPassword(0) = "<db-password>"
            End If

            dataset = DataAccess.FilDataTable(strSql, SysDef.DataSource, SysDef.DbUser, SysDef.DbPassword(0), vregister, SysDef.DatabaseType)


            Dim i As Integer
            ' With no table or no rows, the message is shown and loading stops, so no client is selected
            ' and the defaults below are not set.
            If dataset Is Nothing OrElse dataset.Rows.Count = 0 Then
                Dim result As DialogResult = XtraMessageBox.Show("No Staff Registered in " & Me.Text)
                Return
            End If

            For i = 0 To dataset.Rows.Count - 1 Step 1
                ' Client names are added in row order, so list index i matches row i.
                Dim xUnitinx As Int32 = CboReportType.Properties.Items.Add(dataset.Rows(i)("Client Name"))
            Next


            ' Index 0 always exists here because empty results returned earlier.
            CboReportType.SelectedIndex = 0


            ' Because structDataType is typed As Object, these members are resolved late, at run
            ' time.
            With structDataType
                .nUsercode = 1D
                .nper1 = 0D
                .nper2 = 0D
                .nMnuCode = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
                .nuserstatus = 0D
                .nmnualias = CType(-2, DevExpress.XtraEditors.Controls.CheckStyles)
            End With

        Catch oExcept As Exception
            ErrorFound(oExcept, Me)
        End Try
    End Sub
End Class
