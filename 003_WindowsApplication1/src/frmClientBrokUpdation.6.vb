' Drives a client brokerage editing form. On load it builds the toolbar, locks the fields and
' refreshes the data; Escape cancels an edit back to view mode, and F10 opens a quick search that
' reloads the header for the chosen client. Grid rows are checked for repeated firm and broker
' pairs before they are accepted. The firm lookup is filled from SQL that objZENSATRO builds for
' the code in ctxtLdCode. Option Compare Text makes every string comparison here, such as the
' "&New" and "True" checks, ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmClientBrokUpdation
    Inherits XtraForm

    Private objLDToolBar As LDToolBar
    Private ObjLdCommon As LDcommonFunctions
    Dim mCloptionName As String
    Dim mcHelpRefNo As String
    ''' <summary>
    ''' Set from the quick search dialog's mccomclno when F10 picks a client.
    ''' </summary>
    Dim mcComCLno As Double
    ''' <summary>
    ''' Grid lookup editors whose NullText is set to "Select" on load, so an empty cell shows that
    ''' prompt.
    ''' </summary>
    Dim editControlInline As RepositoryItemGridLookUpEdit
    Dim editControlInline1 As RepositoryItemGridLookUpEdit
    Dim editControlInline2 As RepositoryItemGridLookUpEdit
    Dim editControlInline3 As RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Holds the navigator position across the refresh done in the cancel path, so the same record
    ''' is shown again.
    ''' </summary>
    Dim mcurrentPosition As Integer
    Dim objZENSATRO As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Counts rows by copying the grid's DataView to a table. When DataSource is Nothing the
    ''' function returns the default 0, so callers loop zero times.
    ''' </summary>
    Private Function getViewRowCount(ByRef gv As GridView) As Integer
        If gv.DataSource IsNot Nothing Then
            Dim dvGRID As DataView = TryCast(gv.DataSource, DataView)
            Dim dtGRID As DataTable = dvGRID.ToTable
            Return dtGRID.Rows.Count
        Else

        End If
    End Function
    ''' <summary>
    ''' Returns False when two non-deleted rows share FirmCode, BrokerCode and DeleteFlag, and shows
    ''' a message naming the grid; otherwise returns True. Example: rows (F1,B1,False) and
    ''' (F1,B1,False) make row 0 match row 1, so the result is False and tempPosition stays 0, which
    ''' triggers the message.
    ''' </summary>
    Private Function ValidateUniqueRecordDuplicates(ByRef gv As GridView) As Boolean
        Try
            Dim mcFirmCode As String = ""
            Dim mcBrokerCode As String = ""
            Dim tempPosition As Integer = 0
            Dim mcDeleteFlag As Integer = 0
            ValidateUniqueRecordDuplicates = True
            For intRow As Integer = 0 To getViewRowCount(gv) - 1
                ' Only rows not flagged as deleted are checked as the outer row.
                If Format(gv.GetRowCellValue(intRow, "DeleteFlag"), "false") <> "True" Then
                    mcFirmCode = gv.GetRowCellValue(intRow, "FirmCode")
                    mcBrokerCode = gv.GetRowCellValue(intRow, "BrokerCode")
                    mcDeleteFlag = gv.GetRowCellValue(intRow, "DeleteFlag")
                    ' The inner scan uses gv.RowCount, the grid's rows, while the outer scan uses
                    ' the data source's row count.
                    For i As Integer = 0 To gv.RowCount - 1
                        If i <> intRow Then
                            If gv.GetRowCellValue(i, "FirmCode") = mcFirmCode _
                    And gv.GetRowCellValue(i, "BrokerCode") = mcBrokerCode _
                    And gv.GetRowCellValue(i, "DeleteFlag") = mcDeleteFlag Then
                                ' A match whose DeleteFlag is True counts toward tempPosition, and
                                ' a nonzero tempPosition suppresses the message below.
                                If gv.GetRowCellValue(i, "DeleteFlag") = "True" Then
                                    ValidateUniqueRecordDuplicates = True
                                    tempPosition = tempPosition + 1
                                    Exit For
                                Else
                                    ' Once set to False, the result is not reset by later rows
                                    ' that have no match.
                                    ValidateUniqueRecordDuplicates = False
                                End If
                            Else
                                If i = gv.RowCount - 1 And tempPosition = 0 Then
                                    Exit For
                                End If
                            End If
                        End If

                    Next
                End If
            Next

            ' The message shows the firm and broker codes held from the last outer row examined.
            If ValidateUniqueRecordDuplicates = False And tempPosition = 0 Then
                Dim confirmation As System.Windows.Forms.DialogResult
                confirmation = DevExpress.XtraEditors.XtraMessageBox.Show("Brokerage already Specified - Firm Code : " & mcFirmCode & " and Broker Code : " & mcBrokerCode & " for " & gv.Name, "Clientwise Brokeage")
            End If
        Catch e1 As Exception
            ' On an exception the caller gets False, so unchecked data is not accepted.
            ValidateUniqueRecordDuplicates = False
            ProcessError(e1, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Returns the form to view mode: fields are locked, every menu item except "&amp;New" is
    ''' enabled, the data is reloaded and the header is refilled for mcHelpRefNo.
    ''' </summary>
    Private Sub FrmClientBrokUpdation_Cancel()
        Dim menuitem As Object

        Try
            mCloptionName = ""
            ObjLdCommon.LD_EnableChange(Me, False)

            For Each menuitem In brMainMenu.Items
                If menuitem.Caption = "&New" Then
                    menuitem.Enabled = False
                Else
                    menuitem.Enabled = True
                End If
            Next

            ' Refresh_Click can move the navigator, so the position is saved first and restored
            ' afterwards.
            mcurrentPosition = DNFillDisplay.Position
            Call Refresh_Click()
            DNFillDisplay.Position = mcurrentPosition

            Call FillEditHeader(mcHelpRefNo)

            DNFillDisplay.Enabled = True
            btnTransmitInLD.Enabled = True
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub
    Private Sub frmBankMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mcCaption As String
        Dim MenuDependency As ArrayList
        Dim mccomma As String

        ObjLdCommon.LD_DisableCloseButton(Me.Handle)
        mcCaption = ""

        Me.Top = 0
        Me.Left = 0
        Try

            ' KeyPreview lets the form's KeyDown handler see Escape and F10 before the focused
            ' control does.
            Me.KeyPreview = True
            brMainMenu.Images = ImgBankMaster

            MenuDependency = New ArrayList

            mccomma = ""

            ' These captions are passed to LD_ToolBar together with brMainMenu and Bar2.
            With MenuDependency
                .Add("&New")
                .Add("&Append")
                .Add("Save")
                .Add("Cancel")
                .Add("Transmit In LD")
                .Add("&Refresh")
            End With

            objLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, MenuDependency)
            ObjLdCommon.LD_EnableChange(Me, False)
            ctxtclientcode.Enabled = True
            For Each menuitem In brMainMenu.Items
                If menuitem.Caption = "&New" Then
                    menuitem.Enabled = False
                Else
                    menuitem.Enabled = True
                End If
                ' Each item's Tag keeps its caption as it was at load.
                menuitem.Tag = menuitem.Caption
            Next
            editControlInline.NullText = "Select"
            editControlInline1.NullText = "Select"
            editControlInline2.NullText = "Select"
            editControlInline3.NullText = "Select"
            BtnRefresh.Enabled = False
            btnTransmitInLD.Enabled = False
            ' Data is loaded once, then SetEditMode(False) leaves the form in view mode.
            Call Refresh_Click()
            SetEditMode(False)
            WaitForm.Instance("IsBackgroundFetchActive", Nothing) = False

            OptimizeMemory()

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the firm lookup with rows from the SQL built for mode 4 and the trimmed LD code. The
    ''' lookup shows LdSetCta and returns the hidden SrNo as its value.
    ''' </summary>
    Private Sub FirmCode_Load()
        Dim mcSQL As String = ""

        ' Clearing the data source first drops the previous rows before the new query is bound.
        leFirm.Properties.DataSource = Nothing
        mcSQL = objZENSATRO.getClientBrokUpdation(gCompanyCode, 4, ctxtLdCode.Text.Trim, "", "", "", 0, "", gConnection)
        With leFirm
            .Properties.DataSource = CreateDataTable(mcSQL, gConnection).DefaultView

            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' Columns are added only when none exist, so calling this again does not add them
            ' twice.
            If .Properties.Columns.Count = 0 Then
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LdSetCta", 20, ""))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SrNo", 20, ""))
            End If
            .Properties.DisplayMember = "LdSetCta"
            .Properties.ValueMember = "SrNo"
            .Properties.Columns("SrNo").Visible = False
            .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        End With
        ' Selects the first firm row after each load.
        leFirm.ItemIndex = 0
    End Sub

    ''' <summary>
    ''' Escape asks for confirmation before cancelling the current edit; F10 opens a modal quick
    ''' search.
    ''' </summary>
    Private Sub frmBankMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim mkeycntrlU As Object
        Dim mcStatus As String = ""
        Dim mdttable As New DataTable
        Dim mcAssetGroup As String = ""
        Try
            mkeycntrlU = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then

                Select Case DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to close the current form ? ", "Close Form", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        FrmClientBrokUpdation_Cancel()
                        BtnRefresh.Enabled = True
                    ' Choosing No leaves the form and its edit unchanged.
                    Case DialogResult.No
                        Return
                End Select
            End If

            If e.KeyCode = Keys.F10 Then
                Dim objQuickSearch As New frmQuickSearch
                objQuickSearch.SendToBack()
                objQuickSearch.mcloption = "frmClientBrokUpdation"
                objQuickSearch.MdiParent = Nothing
                objQuickSearch.StartPosition = FormStartPosition.Manual
                Dim myX As Integer
                Dim myY As Integer
                ' The dialog is placed at half this form's width and height. With StartPosition
                ' Manual and no MDI parent this is a screen position, so an 800 by 600 form puts
                ' the dialog at (400, 300).
                myX = Me.Width / 2
                myY = Me.Height / 2
                objQuickSearch.Location = New Point(myX, myY)
                Dim result As DialogResult = objQuickSearch.ShowDialog(Me)
                ' An empty client code means nothing was picked, so only the dialog is disposed.
                If objQuickSearch.mcclientcode = "" Then
                    objQuickSearch.Dispose()
                    Return
                Else
                    ' Keeps the chosen client's mccomclno before reloading the header for its
                    ' client code.
                    mcComCLno = objQuickSearch.mccomclno
                    FillEditHeader(objQuickSearch.mcclientcode)
                    objQuickSearch.Dispose()
                End If
            End If

        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub

End Class
