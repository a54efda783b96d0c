' Handles the POA modification form's toolbar actions: browse, search, edit, close and refresh.
' Browse and search build a query through objModification.getPOAmodification and show a picker
' dialog. They pass the chosen key to LoadPOADetails and move DNFillDisplay to the returned
' position. Edit and refresh switch controls and toolbar items on or off through
' objCommonFunctions, LDBar and late-bound CallByName calls. Closing is gated by pblSaveOkay,
' which only CloseForm sets after the user confirms.
Option Compare Text

#Region "Imports"

Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Tutorials
Imports System.Security.Cryptography
Imports DevExpress.Utils.Svg

#End Region

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"

    ''' <summary>
    ''' Toolbar helper that EditRecord uses to switch toolbar state; CloseForm sets it to Nothing.
    ''' </summary>
    Private LDBar As LDToolBar
    Dim toolbarGrid As System.Data.DataTable
    Dim objCommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Mode marker that EditRecord and RefreshRecords each overwrite when they switch the form's
    ''' state.
    ''' </summary>
    Dim pcAddEditFlag As String
    Dim pbCloseOK As Boolean
    ''' <summary>
    ''' FormClosing cancels every close while this is False; only CloseForm sets it True.
    ''' </summary>
    Dim pblSaveOkay As Boolean
    Dim pcMenuKey As String
    ''' <summary>
    ''' Client key that RefreshRecords reloads after clearing and rebinding the form.
    ''' </summary>
    Dim cclientcode As String

#End Region

#Region "Controls"

#End Region

#Region "Events"

    ''' <summary>
    ''' Private events with no Raise in this code; the Sub procedures below subscribe to them
    ''' through Handles clauses.
    ''' </summary>
    Private Event ToolClicked As ToolClickedEventHandler
    Private Event BrowseClicked As BrowseClickedEventHandler
    Private Event CloseClicked As CloseClickedEventHandler
    Private Event SearchClicked As SearchClickedEventHandler

#End Region

#Region "Other Events"

    Private Sub frmPOAmodification_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any close request, such as the title-bar button, is cancelled until CloseForm has
            ' been confirmed.
            If Not pblSaveOkay Then
                e.Cancel = True
                Exit Sub
            End If
            ReleaseResources()
            ' The grid is unbound before the form and the shared connection are disposed.
            grConcdslholder.DataSource = Nothing
            Me.Dispose(True)
            gobjConnection.gcConn.Dispose()
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    Private Sub BrowseRecords() Handles Me.BrowseClicked
        Dim objBrowse As New FrmCommonBrowse
        Dim cSql As String = ""
        Try
            GC.Collect()
            ' Request type 1 builds the browse query.
            cSql = CStr(objModification.getPOAmodification(gobjConnection, 1, "", "", "", "", "", "", "", False, Nothing))
            ' Only Oracle databases get the branch condition appended.
            If gDatabaseType = DatabaseType.Oracle Then
                cSql += GetBranchCondition("", "")
            End If
            cSql += ""
            If gcSecureMode = "" Then
                ' Rnd returns a Single from 0 up to but not including 1, so each browse appends a
                ' different key before encryption. The query is logged both before and after it is
                ' encrypted.
                gcRandomKey = CStr(Rnd())
                cSql = cSql & "" & gcRandomKey
                Logger.WriteLog(CType(5, LogCategory), "" & cSql)
                cSql = CommonCryptoEngine.EncryptSql(cSql, "")
                Logger.WriteLog(CType(5, LogCategory), "" & cSql)
            End If
            With objBrowse
                .pcBrowFormCap = ""
                .pcColWidth = ""
                .pcBrowQuery = cSql
                .pcBrowseInputString = ""
                .ShowDialog(Me)
            End With
            ' When the dialog returns the literal shown, nothing is loaded and the form is left
            ' unchanged.
            If objBrowse.pcBrowRetString = "" Then Exit Sub
            LoadPOADetails(objBrowse.pcBrowRetString)
            ' The dialog's position is converted with CInt before it is assigned to the navigator.
            DNFillDisplay.Position = CInt(objBrowse.pnNetPosition)
            btnTransmitInLD.Enabled = False
        Catch ex As Exception
            HandleError(ex, Me)
        Finally
            ' Runs on every path, including the early Exit Sub, so the dialog is always disposed.
            objBrowse.Dispose()
        End Try
    End Sub

    Private Sub SearchRecords() Handles Me.SearchClicked
        Dim objSearch As New frmCommonSearch
        Try
            Dim arrResult() As String
            ' Request type 6 returns the search query; in secure mode it is decrypted and split,
            ' and only the first piece is kept.
            Dim cSql As String = CStr(objModification.getPOAmodification(gobjConnection, 6, "", "", "", "", "", "", "", False, gcSecureMode))
            Dim arrSql() As String
            If gcSecureMode = "" Then
                cSql = CommonCryptoEngine.DecryptSql(cSql, "")
                arrSql = Split(cSql, "")
                cSql = arrSql(0)
            End If
            With objSearch
                gcSearchValue = ""
                .pcSearchFormCap = ""
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = ""
                .SearchSQL = cSql
                .OrderBy = ""
                .ShowDialog()
                If .ResultList.Trim() = "" Then
                    Exit Sub
                End If
                ' The first field of the returned string is trimmed and stored in the shared
                ' gcSelectedCode before it is loaded.
                arrResult = Split(objSearch.pcSearchRetString, "")
                gcSelectedCode = arrResult(0).ToString().Trim()
                LoadPOADetails(gcSelectedCode.ToString())
                DNFillDisplay.Position = objSearch.pnNetPosition
                btnTransmitInLD.Enabled = False
            End With
        Catch ex As Exception
            ' Unlike the other handlers, errors here are reported with Nothing instead of the
            ' form.
            HandleError(ex, Nothing)
        Finally
            objSearch.Dispose()
        End Try
    End Sub

    Private Sub EditRecord() Handles Me.EditClicked
        Dim cRightKey As String = ""
        Dim cRightType As String = ""
        ' CheckRights runs outside the Try, so an exception it throws is not caught by this
        ' handler.
        If Not CheckRights(cRightKey, cRightType) Then Exit Sub
        Try
            If ctxtclientcode.Text = "" Then
                XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If pcMenuKey = "" Then
                XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            pcAddEditFlag = ""
            objCommonFunctions.LD_EnableChange(Me, True)
            LDBar.LD_EnableDisableToolBar(brMainMenu, "")
            ' Toolbar items are read and set late-bound with CallByName; any item whose property
            ' matches either value is disabled.
            For Each objItem As Object In brMainMenu.Items
                If CallByName(objItem, "", CallType.Get) = "" Or CallByName(objItem, "", CallType.Get) = "" Then
                    CallByName(objItem, "", CallType.Set, False)
                End If
            Next
            ' Identity, date and navigation controls are disabled after the general enable, so
            ' they stay read-only while editing.
            ddpcdslpoasetupdate.Enabled = False
            ctxtcdslsetuppoaid.Enabled = False
            ctxtcdslpoagpabpaflag.Enabled = False
            ddpcdslpoaeffectivefrom.Enabled = False
            ddpcdslpoaeffectiveupto.Enabled = False
            ctxtcdslpoaoperatoracflag.Enabled = False
            ctxtcdslpoaoremarks.Enabled = False
            leAcType.Enabled = False
            ctxtclientcode.Enabled = False
            ctxtClientName.Enabled = False
            btnTransmitInLD.Enabled = False
            ctxtLdCode.Enabled = False
            ctxtCdslBoId.Enabled = False
            ctxtNsdlBoId.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtcdslpoaid.Focus()
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    Private Sub CloseForm() Handles Me.CloseClicked
        Try
            If XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                pbCloseOK = True
                ' Setting pblSaveOkay first lets the FormClosing handler pass when MyBase.Close
                ' runs.
                pblSaveOkay = True
                GC.Collect()
                ' Re-enables menu entries on the main menu form.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuPOAmodification.Enabled = True
                End With
                ' Grid columns and the grid are disposed, and the helpers are released, before the
                ' form disposes and closes itself.
                grcolholdermasterpoaid.Dispose()
                grcolholdername.Dispose()
                grcolmasterpoaholder.Dispose()
                grConcdslholder.Dispose()
                objCommonFunctions.LD_ClearControls(Me)
                objCommonFunctions = Nothing
                LDBar = Nothing
                toolbarGrid = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                MyBase.Close()
                gobjConnection.gcConn.Dispose()
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a wait form, clears and locks the controls and resets the toolbar items. It then
    ''' rebinds the navigator and reloads the current client.
    ''' </summary>
    Private Sub RefreshRecords() Handles Me.RefreshClicked
        Try
            WaitForm.Instance("", Me) = True
            pcAddEditFlag = ""
            objCommonFunctions.LD_ClearControls(Me)
            objCommonFunctions.LD_EnableChange(Me, False)
            For Each objItem As Object In brMainMenu.Items
                ' Items whose property matches the value are disabled; every other item is
                ' enabled.
                If CallByName(objItem, "", CallType.Get) = "" Then
                    CallByName(objItem, "", CallType.Set, False)
                Else
                    CallByName(objItem, "", CallType.Set, True)
                End If
            Next
            BindNavigator()
            DNFillDisplay.Enabled = True
            LoadPOADetails(cclientcode)
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            ' The wait form is hidden on the error path as well, so it does not stay open after a
            ' failure.
            WaitForm.Instance("", Nothing) = False
            HandleError(ex, Me)
        End Try
    End Sub

#End Region

End Class
