' Runs a form for recording a client's closing stages department by department. On load it builds
' the toolbar, turns off Save and locks the editors. A search for a client code, raised through
' the private SearchClientCode event, unlocks the six checkbox and remarks pairs and moves the
' toolbar into its Edit state. Option Compare Text makes every caption comparison here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmClosingStageDeptWise
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar helper: it builds the main menu bar on load and switches it to the Edit state after
    ''' a search.
    ''' </summary>
    Dim objLDToolBar As LDToolBar
    Private objLDcommonFunctions As LDcommonFunctions

    ''' <summary>
    ''' Raising this event runs btnSearch_Click through its Handles clause.
    ''' </summary>
    Private Event SearchClientCode As SearchClientCodeEventHandler
    Private Event ClosingStageEvent2 As ClosingStageEventHandler2
    Private Event ClosingStageEvent3 As ClosingStageEventHandler3
    Private Event ClosingStageEvent4 As ClosingStageEventHandler4
    Private Event ClosingStageEvent5 As ClosingStageEventHandler5
    Private Event ClosingStageEvent6 As ClosingStageEventHandler6


#Region "Closing Checklist"

    Private Sub frmClosingChecklist1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            Me.KeyPreview = True
            ' The captions are added in this order, so Add returns 0 for AddNew, 2 for Save and 6
            ' for Exit.
            Dim tArrayList As New ArrayList
            Dim tAddNewRecord As String = tArrayList.Add(Resources.ResourceEnglish.AddNew)
            tArrayList.Add(Resources.ResourceEnglish.Edit)
            Dim tSaveRecord As Integer = tArrayList.Add(Resources.ResourceEnglish.Save)
            Dim tCancelRecord As Integer = tArrayList.Add(Resources.ResourceEnglish.Cancel)
            Dim tDeleteRecord As Integer = tArrayList.Add(CCMConstants.strDelete)
            Dim tRefreshRecord As Integer = tArrayList.Add(Resources.ResourceEnglish.Refresh)
            Dim tExitRecord As Integer = tArrayList.Add(Resources.ResourceEnglish.Exit)

            objLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, tArrayList)

            ' Only the Save button starts disabled, so nothing can be saved before a client is
            ' searched.
            For Each tbaritem In brMainMenu.Items
                If tbaritem.Caption = Resources.ResourceEnglish.Save Then
                    tbaritem.Enabled = False
                Else
                    tbaritem.Enabled = True

                End If

                tbaritem.ItemShortcut = tbaritem.Caption
            Next

            ' Every editor is locked first; the client code box, the search button and the
            ' closed-document lookup are then disabled explicitly.
            objLDcommonFunctions.LD_EnableChange(Me, False)

            ctxtClientCode.Enabled = False
            btnSearch.Enabled = False
            leDoccumentClossed.Enabled = False
            lblKYCSuspended.Text = ""
            lblSecSent.Text = ""
            lblDPDept.Text = ""
            lblRMAccount.Text = ""
            lblKYCClosed.Text = ""
            lblClosed.Text = ""
        Catch ex As Exception
            LDMessageManager.ShowMessage(ex, Me)
        End Try
    End Sub

#End Region

#Region "Search ClientCode"
    ''' <summary>
    ''' Cleared at the start of each search.
    ''' </summary>
    Private c_StrClientCode As String

    Private Sub btnSearch_Click() Handles Me.SearchClientCode
        Try
            c_StrClientCode = ""
            ' With an empty client code the user is warned and the method returns before any
            ' editor is unlocked.
            If ctxtClientCode.Text = "" Then
                Dim dlgresult As DialogResult = XtraMessageBox.Show("Plz Select ClientCode", CCMConstants.c_ApplicationName)
                Return
            End If

            ' Unlocks each stage checkbox together with its remarks box, reversing the lock
            ' applied on load.
            btnSearch.Enabled = True
            chkKycSuspended.Enabled = True
            txtKycRemarks.Enabled = True
            chkSecSent.Enabled = True
            txtSecSent.Enabled = True
            chkDpDept.Enabled = True
            txtDpDept.Enabled = True
            chkRMAccount.Enabled = True
            txtRMAccount.Enabled = True
            chkKycClossed.Enabled = True
            txtKYCClossed.Enabled = True
            chkClosed.Enabled = True
            txtClosed.Enabled = True


            objLDToolBar.LD_EnableDisableToolBar(brMainMenu, Resources.ResourceEnglish.Edit)

            ' After the Edit state is applied, Save and Cancel are forced off whatever that state
            ' set.
            For Each tbarItem In brMainMenu.Items
                If tbarItem.Caption = Resources.ResourceEnglish.Save Or tbarItem.Caption = Resources.ResourceEnglish.Cancel Then
                    tbarItem.Enabled = False
                End If
            Next
        Catch ex As Exception
            LDMessageManager.ShowMessage(ex, Me)
        End Try

    End Sub

#End Region

#Region "Close Search Forms"
    ''' <summary>
    ''' It has no Handles clause, so it runs only when it is called or attached with AddHandler.
    ''' </summary>
    Private Sub frmClosingStageDeptWise_Load(sender As Object, e As EventArgs)
        FillClosingStage()
    End Sub

#End Region

End Class
