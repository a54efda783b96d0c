' Loads the master POA records into a grid and sets up the form for viewing them. On load, it
' builds the toolbar and calls fillMasterPOA, which runs the query from clsMaster through
' FillTable and stores the rows in ldt. It then calls fillData and uses the first row of ldt to
' set the form ID, name and caption. Finally it adds country autocomplete, turns editing off,
' fills the Good/Poor combo and hides menu items tagged Close.
Option Compare Text

Imports System.Data
Imports CCMService.Entity
Imports CCMService.Common
Imports TORVEDOR
Imports System.IO.Path
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private LDToolBar As LDToolBar
    ''' <summary>
    ''' Column 0 of the first row supplies the form name and caption, and column 1 supplies the
    ''' numeric form ID.
    ''' </summary>
    Private ldt As DataTable

    Private LDComFunc As LDcommonFunctions

    Private ClientMasterHelper As ClientMaster_Helper

    Private Event ActivateMenu As ActivateMenuEventHandler
    Private Event MasterPageMenu As MasterPageMenuEventHandler
    Private Event RefreshFormAction As RefreshFormActionEventHandler
    Private Event RefreshPeriodicMenuAction As RefreshPeriodicMenuActionEventHandler

    Private intFormID As Integer
    Private strFormName As String
    ''' <summary>
    ''' While this is False, FormClosing cancels every close request.
    ''' </summary>
    Private boolClose As Boolean
    Private cmbUniversal As Repository.RepositoryItemImageComboBox

    Private clsMaster As TORVEDOR.clsMasterother

    Private Sub frmMasterPOA_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If boolClose = False Then
            e.Cancel = True

        End If
    End Sub
    Private Sub frmMasterPOA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim strID As String = ""

        LDComFunc.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0

        Try
            Dim arrToolBarItems As New ArrayList

            With arrToolBarItems
                .Add(cLD_New)
                .Add(cLD_Update)
                .Add(cLD_Delete)
                .Add(cLD_Print)
                .Add(cLD_Save)
                .Add(cLD_Cancel)
                .Add(cLD_EmailPrintPdfOfCurrentScreen)
                .Add(cLD_EmailBody)

            End With

            LDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, arrToolBarItems)

            ' This call must come before the row check because it is what assigns ldt.
            fillMasterPOA()

            fillData()

            If ldt.Rows.Count > 0 Then

                ' CInt throws on a non-numeric ID, which sends control to the Catch block and
                ' skips the remaining setup steps.
                intFormID = CInt(ldt.Rows(0).Item(1).ToString())
                strFormName = ldt.Rows(0).Item(0).ToString().Trim()
                ChangeFormCaption(ldt.Rows(0).Item(0).ToString())
                ctxtGroupName_AfterLoad(ldt.Rows(0).Item(1), ldt.Rows(0).Item(0).ToString())

            End If

            ClientMasterHelper = New ClientMaster_Helper
            ClientMasterHelper.AddAutoCompleteData(ctxtCountry, ClientMaster_Helper.AutoCompletePurpose.Country)

            LDComFunc.LD_EnableChange(Me, False)

            ' Each item holds a shown text, a stored value and an image index, so "Good" stores
            ' "G" with image 0.
            cmbUniversal.Items.AddRange(New Object() {New ImageComboBoxItem("Good", "G", 0), New ImageComboBoxItem("Poor", "P", 1)})

            cmbUniversal.NullText = ""

            For Each x As Object In brMainMenu.Items
                ' Option Compare Text makes this check case-insensitive, so a tag such as "close"
                ' is hidden too.
                If x.tag = "Close" Then
                    x.Visible = False
                Else
                    x.Visible = True
                End If

                x.Tag = x.Tag
            Next

        Catch ex As Exception
            UserDefinedException(ex, Me)

        Finally
            ' The wait form is hidden whether or not a step above threw.
            WaitForm.Instance.Visible = False

        End Try

    End Sub

    Private Sub fillMasterPOA()
        Try

            Dim str As String = ""

            Dim StrMsgReturn As String = ""
            str = clsMaster.getMasterPOA(gstrSECURITY_ID, 1, "", "", gstrBUCode)
            ldt = FillTable(str, strConnectionString, gstrDatabaseType, gstrServerList(0), StrMsgReturn, gstrBUCode)

            ' FillTable reports its status in StrMsgReturn, and a leading "DV" counts as success.
            ' Any other prefix shows the text after the first two characters and leaves the grid
            ' unbound.
            If StrMsgReturn.Trim().Substring(0, 2) <> "DV" Then
                Dim dr As DialogResult = XtraMessageBox.Show(StrMsgReturn.Substring(2).Trim(),
                                                             gstrClientMsgboxCaption + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty result leaves the grid's data source unchanged.
            If ldt.Rows.Count > 0 Then
                DNFillDisplay.DataSource = ldt.DefaultView
            End If

        Catch ex As Exception
            UserDefinedException(ex, Me)

        End Try
    End Sub

End Class
