' Lets the user pick a client in a modal search dialog, fills the client fields from its delimited
' result string, then reloads that client's details and address change requests. The code kept in
' sClientCode drives those follow-up calls.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports TORVEDOR.CoreDBBase
Imports DevExpress.Utils
Imports CCMService.Common.Interface
Imports CCMService.Common.DataContracts

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set from field 4 of the search result, which is not the code shown in ctxtclientcode (field
    ''' 0).
    ''' </summary>
    Dim sClientCode As String

    Private Sub cmdClientSearch_Click() Handles cmdClientSearch.Click
        Try
            Dim mstr1 As String = ""
            Using frmCSearch As New frmCommonSearch()
            pcStrQuery = Terminology.Clients
            Dim rsState As DialogResult = frmCSearch.ShowDialog()
            Dim SplittedArr() As String = Split(frmCSearch.pcSearchRetString, Terminology.searchdelimeter, -1, CompareMethod.Text)
            ' An empty result means nothing was chosen, so fields up to index 12 are read only
            ' after this check.
            If frmCSearch.pcSearchRetString <> "" Then

                sClientCode = SplittedArr(4).ToString
                ctxtclientcode.Text = SplittedArr(0)
                ctxtClientName.Text = SplittedArr(1)
                ctxtAccountType.Text = SplittedArr(3)
                ctxtLdCode.Text = SplittedArr(5)
                ctxtCdslBoId.Text = SplittedArr(11)
                ctxtNsdlBoId.Text = SplittedArr(12)
                ' These calls run only after every text box holds the newly chosen client's
                ' values.
                ClientDetails(sClientCode)
                BtnINI_Click()
                DnFillDisplay.Position = frmCSearch.pnNetPosition
                cmdTransmit.Enabled = False
                SetControlState()
                LoadAddressChangeRequests()
            End If
            End Using

        Catch ex As Exception
            ' Any failure in the search or the reloads is passed with this form to ErrorHandler.
            ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
