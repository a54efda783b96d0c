Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Partial Public Class FrmAgentMaster : Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private moLDToolBar As New LDToolBar()
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions()


    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Loads every stored agent code into the list grid. A failed data call shows its message and
    ''' leaves the grid unchanged.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcErr As String
        Dim lcQuery As String

        Try
            lcErr = ""
            lcQuery = ""
            ' Only the code column is read, because the grid lists codes and not full records.
            lcQuery += " Select tblAgent.cAgentcode as cAgentcode from tblAgent tblAgent "
            lcQuery += " Order By tblAgent.cAgentcode "
            ' The outcome comes back through lcErr rather than as an exception. The call uses the
            ' global user credentials and the first entry of gcDataString.
            moDataTable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            ' A leading "99" marks success, and any other prefix is a failure whose message is the
            ' text after those two characters. lcErr must hold at least two characters after
            ' trimming, since a shorter string makes Substring throw and control passes to the
            ' Catch below.
            If (lcErr.Trim.Substring(0, 2) <> "99") Then
                XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Return
            End If
            ' The result is bound even when it has no rows, so the grid never goes on showing
            ' codes that are no longer stored.
            If (moDataTable IsNot Nothing) Then
                ' Bound through DefaultView so sorting and filtering in the grid act on the view,
                ' not on the query order of the table.
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
