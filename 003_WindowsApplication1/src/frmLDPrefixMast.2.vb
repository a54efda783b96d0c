' Maintains a prefix master screen. On load it builds the toolbar, loads the display rows into a
' table bound to a navigator, calls the firm-number and book-type fill routines, and shows the
' current row's details with the controls locked. New clears and unlocks the controls and sets
' mode "N". Edit sets mode "M" only when rows exist, and it keeps exchange, book type and
' settlement locked. Both queries shown append a random key and encrypt the SQL for one database
' type before running it.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports Oracle.ManagedDataAccess.Types
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPrinting
Imports CCMService.Common

Partial Public Class frmLDPrefixMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Holds the rows from the prefix query, and the navigator binds to its default view. Load and
    ''' Edit read its row count, so fill_Grid_Prefix must load it before either runs.
    ''' </summary>
    Private mdtDisplayRows As DataTable
    Private moLdConnection As LDconnection
    Private moLdFormToolBar As LDToolBar
    Private moLdCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' While this is False, the closing handler cancels the close request.
    ''' </summary>
    Private mbCloseConfirmed As Boolean
    ''' <summary>
    ''' Screen mode: New sets "N" and Edit sets "M".
    ''' </summary>
    Private mcScreenMode As String

    Private Event FormEvent1 As c6853359e0b0307e9ed7d545527d554aa
    Private Event FormEvent2 As c985836970bbb336e8a4e426f19ba07e1
    Private Event FormEvent3 As cd4339ab512f9e9f38ccea251b6ce1de5
    Private Event FormEvent4 As c063551639a2718be4c668b5cba85f3a2
    Private Event FormEvent5 As c65a4891a30edcabf3a1e5fd9924e0ef6

#Region "Form Closing"
    ' Form is closing so save form location for next time we open the form.
    Private Sub frmLDPrefixMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close is cancelled first. funClosingRoutine then runs whether or not the close
            ' was cancelled.
            If mbCloseConfirmed = False Then
                Select Case True
                    Case True
                        e.Cancel = True

                End Select
            End If
            funClosingRoutine()

        Catch ex As Exception
            Call funErrorSave(ex, Me)
        End Try
    End Sub
#End Region
#Region "New Button Click"
    Private Sub newbutton_ItemClick() Handles Me.ToolbarNewClicked
        Dim strtoolbarName As String
        Dim strTooltipname As String
        Try
            strtoolbarName = "New"
            strTooltipname = ""
            ' Validcheck decides whether New may proceed. When it returns False, nothing on the
            ' form is changed.
            If Not (Validcheck(strtoolbarName, strTooltipname)) Then Exit Sub
            moLdCommonFunc.LD_ClearControls(Me)
            moLdCommonFunc.LD_EnableChange(Me, True)
            mcScreenMode = "N"


            moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' After the toolbar helper applies the New state, Save and Cancel are switched off by
            ' matching their captions.
            For Each item In brMainMenu.Items
                If item.Caption = "Save" Or item.Caption = "Cancel" Then
                    item.Enabled = False
                End If
            Next
            ' Unbinding the grid and locking the navigator keep the user on the new entry until it
            ' is finished.
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ccboFirmnumber.Visible = True
            ccboFirmnumber.Focus()
        Catch ex As Exception
            Call funErrorSave(ex, Me)
        End Try
    End Sub
#End Region
#Region "Edit Button Click"
    Private Sub EditButton_ItemClick() Handles Me.cd4517a72573d2860fcd0b1fa92f1d3de
        Dim strtoolbarName As String
        Dim strTooltipname As String
        Try
            strtoolbarName = "Edit"
            strTooltipname = ""
            If Not (Validcheck(strtoolbarName, strTooltipname)) Then Exit Sub

            ' With zero rows the user gets a message and the screen mode is left unchanged.
            If mdtDisplayRows.Rows.Count > 0 Then
                mcScreenMode = "M"


                moLdCommonFunc.LD_EnableChange(Me, True)

                moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each item In brMainMenu.Items
                    If item.Caption = "Save" Or item.Caption = "Cancel" Then
                        item.Enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                ' These fields stay locked in Edit, unlike New, so an existing record keeps its
                ' exchange, book type and settlement.
                leexchange.Enabled = False
                leBookType.Enabled = False
                ctxtSettlement.Enabled = False
            Else
                Dim dlg As DialogResult

                dlg = XtraMessageBox.Show("No RECORDS TO EDIT", gstrAppName + " " + Text, MessageBoxButtons.OK)
            End If
        Catch ex As System.Exception
            Call funErrorSave(ex, Me)
        End Try
    End Sub
#End Region
#Region "Form Load"
    Private Sub frmLDPrefixMast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True
        Dim arlButtons As New ArrayList
        Dim arlAuthority As New ArrayList

        Try
            With arlButtons
                .Add("New")
                .Add("Edit")
                .Add("Save")
                .Add("Cancel")
                .Add("")
                .Add("First")
                .Add("Prev")
                .Add("Next")
                .Add("Last")
            End With

            ' The toolbar must be built before the data loads so that the item loop below finds
            ' the buttons.
            moLdFormToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, arlButtons)
            fill_Grid_Prefix()
            FillFirmnumber()
            FillbookType()
            If mdtDisplayRows.Rows.Count > 0 Then
                ' Passes the first four columns of the row at the navigator's position. Position
                ' is used as a direct index into the table's Rows.
                FillDetails(mdtDisplayRows.Rows(dnFillDisplay.Position)(0).ToString, mdtDisplayRows.Rows(dnFillDisplay.Position)(1).ToString, mdtDisplayRows.Rows(dnFillDisplay.Position)(2).ToString, mdtDisplayRows.Rows(dnFillDisplay.Position)(3).ToString)
            End If

            ' Locking the controls and enabling every toolbar item except Cancel leaves the form
            ' in browse mode.
            moLdCommonFunc.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                If item.Caption = "Cancel" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            moLdCommonFunc.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance.IsSplashFormVisible = False
        Catch ex As Exception
            Call funErrorSave(ex, Me)
        End Try

    End Sub
#End Region

    Private Sub fill_Grid_Prefix()
        Try
            Dim strDisplay As String = ""
            Dim strSql As String = ""
            strSql += ""
            strSql += ""
            strSql += ""
            ' For this database type the random key is appended, and the SQL is logged before and
            ' after encryption. Other types run the SQL as built.
            If gstrDBType = "" Then
                gstrRandomKey = CStr(Rnd())
                strSql = strSql + "" + gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                Logger.WriteLog(LogCategory.Debug, "" + strSql)
            End If
            ' If the query throws, mdtDisplayRows keeps its previous value and funErrorSave
            ' records the error.
            mdtDisplayRows = funGetDataTable(strSql, gstrDBType)
            dnFillDisplay.DataSource = mdtDisplayRows.DefaultView
        Catch ex As Exception
            Call funErrorSave(ex, Me)
        End Try
    End Sub

    Public Sub FillFirmnumber()
        Try
            ' Clearing first means a repeat call replaces the entries instead of duplicating them.
            ccboFirmnumber.Properties.Items.Clear()
            Dim rdrFirm As OracleDataReader
            Dim strError As String = ""
            Dim strSql As String = ""
            strSql = ""
            strSql += ""
            strSql += ""
            If gstrDBType = "" Then
                gstrRandomKey = CStr(Rnd())
                strSql = strSql + "" + gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                Logger.WriteLog(LogCategory.Debug, "" + strSql)
            End If
            rdrFirm = moLdConnection.LD_DataReader(strSql, gstrConnUser, gstrConnPassword, garrConnServer(0), strError, Nothing, gstrDBType)
            ' With no rows the reader is closed and the function exits, so the font change below
            ' is skipped.
            If Not rdrFirm.HasRows Then
                rdrFirm.Close()
                Exit Sub
            End If
            With rdrFirm
                While .Read()
                    ' A null column value is added as an empty entry.
                    ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(rdrFirm("")), "", rdrFirm("")))
                End While
            End With
            rdrFirm.Close()
            ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            Call funErrorSave(ex, Me)
        End Try
    End Sub

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the main form's menu item for this screen, as IMenuDetails requires.
            Return My.Forms.frmMain.mnuldPrefixNumbermast
        End Get
    End Property
End Class
