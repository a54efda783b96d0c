' Option Compare Text makes every string comparison here case-insensitive. The transmit handler
' checks permission, then requires a customer code and a selected update field. If those pass, it
' puts the form into Addmode and leaves only editing and Save available.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports clientlevel
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Entity.Customer
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Filtering.Templates

Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private ptoolbar As New LDToolBar
    Dim LD As New LDcommonFunctions
    Dim svUpdateField As String
    Dim Mode As String

    Private Sub cmdTransmit_Click() Handles Me.cd4517a72573d2860fcd0b1fa92f1d3de
        Dim svSender As String = ""
        Dim svModule As String = ""
        Dim svOpCode As String = ExecuteFunctionSetApproved
        Dim svFunCode As String = ExecuteFunction
        ' Leaves silently when approval fails, before any input is checked.
        If Not CheckFunctionApproved(svOpCode, svFunCode) Then Exit Sub
        Try
            If ctxtclientcode.Text = "" Then
                XtraMessageBox.Show("Enter Customer Code ", "For " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If svUpdateField = wFW Then
                XtraMessageBox.Show("No update Field selected ", "For " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Mode = Addmode
            LD.LD_EnableChange(Me, True)
            ptoolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
            ' Runs after LD_EnableDisableToolBar so these delete captions end up disabled. Because
            ' of Option Compare Text, the caption match ignores case.
            For Each o In brMainMenu.Items
                If o.Caption = "Delete" Or o.Caption = "Delete Line Item" Then o.Enabled = False
            Next
            ' Locks the lookup, the customer fields and this button, so the customer cannot change
            ' while editing.
            DnFillDisplay.Enabled = False
            ctxtclientcode.Enabled = False
            ctxtClientName.Enabled = False
            cmdTransmit.Enabled = False
        Catch ex As Exception
            ' Steps that already ran before an exception are not undone.
            DXcommon.ShowExceptionMessage(ex, Me)
        End Try
    End Sub

End Class
