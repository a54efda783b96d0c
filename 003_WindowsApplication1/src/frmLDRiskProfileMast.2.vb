' Toolbar event handlers for a risk profile master form, each guarded by an access check or
' confirmation before it acts. New and Edit unlock the controls, restrict the toolbar and disable
' the navigator, while Browse loads a record through a modal browse dialog into pcDisplay. Delete
' and Save hand off to pcDelete and pcSave. The mbmasterclosing flag ties the Close handler to
' FormClosing, so the form can only close through the toolbar. Option Compare Text makes the
' caption comparisons below case-insensitive.
Option Compare Text
Imports TORVEDOR
Imports clientlevel
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Partial Public Class frmLDRiskProfileMast

    Inherits DevExpress.XtraEditors.XtraForm

    Implements IMenuDetails

    Private mcToolBarTheme As LDToolBar
    Private mcConn As LDconnection
    ''' <summary>
    ''' Holds the loaded rows; Edit proceeds only when it has at least one row, and Close sets it to
    ''' Nothing.
    ''' </summary>
    Private mnupnDataTable As DataTable
    Private mccommon As LDcommonFunctions
    ''' <summary>
    ''' Stays False until the user confirms Close, and FormClosing cancels every close attempt while
    ''' it is False.
    ''' </summary>
    Private mbmasterclosing As Boolean
    ''' <summary>
    ''' These events are handled by the matching pcToolbarFor subs in this class.
    ''' </summary>
    Private Event pcToolbarForDelete As pcToolbarForDeleteEventHandler
    Private Event pcToolbarForClose As pcToolbarForCloseEventHandler
    Private Event pcToolbarForBrowse As pcToolbarForBrowseEventHandler
    Private Event pcToolbarForDisplay As pcToolbarForDisplayEventHandler
    Private Event pcToolbarForRefresh As pcToolbarForRefreshEventHandler
    Private Event pcToolbarForSave As pcToolbarForSaveEventHandler
    Private mcMasterDetails As clsLdmasterdetails

    ''' <summary>
    ''' Set to a different substituted value by New, Edit and Delete to mark the current mode.
    ''' </summary>
    Dim MsFormCaption As String

    ''' <summary>
    ''' Gives the menu item on frmMenu that belongs to this form, the same item the Close handler
    ''' re-enables.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu

        Get
            Menu = frmMenu.mnuLDRiskProfileMaster
        End Get

    End Property
    ''' <summary>
    ''' A close from the window frame, or any other close attempted before the toolbar Close sets
    ''' mbmasterclosing, is cancelled here. LD_ClearActiveForm still runs whether or not the close
    ''' is cancelled.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If Not mbmasterclosing Then
                e.Cancel = True
            End If
            LD_ClearActiveForm()

        Catch Ex As Exception
            LD_ExceptionHandler(Ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Starts a blank entry: it clears and unlocks the controls and disables the two toolbar items
    ''' whose captions match. It also empties the detail grid and locks the navigator so the user
    ''' cannot move off the new record.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_pcToolbarForNew() Handles Me.pcToolbarForNew

        Try
            Dim MSFormAccess As String = LD_SubstituteString(5445281)

            If Not LD_CheckUserAccess(MSFormAccess, "") Then   'Check User Access
                Exit Sub
            End If

            ' Clearing comes before enabling, so the user starts editing empty controls rather
            ' than the last displayed record.
            mccommon.LD_ClearControls(Me)
            mccommon.LD_EnableChange(Me, True)
            MsFormCaption = LD_SubstituteString(135876)
            '''Disable Toolbar item unless save or close


            mcToolBarTheme.LD_EnableDisableToolBar(BrMainMenu, LD_SubstituteString(1884))
            For Each TmpBarItem In BrMainMenu.Items
                If TmpBarItem.Caption = LD_SubstituteString(71298) Or TmpBarItem.Caption = LD_SubstituteString(71289) Then
                    TmpBarItem.Enabled = False
                End If

            Next
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ccboFirmnumber.Visible = True
            ccboFirmnumber.Focus()

        Catch Ex As Exception
            LD_ExceptionHandler(Ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Runs the master query in a modal multi-value browse dialog placed at 200,200. An empty
    ''' return string means the user picked nothing. Any other return is split on the substituted
    ''' separator, and its first two parts go to pcDisplay.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_pcToolbarForBrowse() Handles Me.pcToolbarForBrowse
        Dim lccommonbrowse As New FrmCommonBrowse
        Try
            Dim mspcQuery As String = mcMasterDetails.getLDRiskprofileMaster(MycomInfo, 1, "", "", MyUserName)
            lccommonbrowse.pcBrowseInputString = LD_SubstituteString(5445326)

            With lccommonbrowse
                .pcBrowFormCap = Me.Text.Trim
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = mspcQuery
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New System.Drawing.Point(200, 200)
                .mbmultivalue = True
                .pcBrowseoption = LD_SubstituteString(1140016)
                .ShowDialog(Me)
                If .pcBrowRetString = String.Empty Then
                    ' Exiting here still runs the Finally block, so the dialog is disposed on
                    ' every path.
                    Exit Sub
                End If
                Dim numString() As String
                numString = Split(lccommonbrowse.pcBrowRetString, LD_SubstituteString(4386), -1, CompareMethod.Text)


                If Not (numString.Count = 0) Then
                    pcDisplay(numString(0), numString(1))
                End If
                ' Syncs the navigator with the row chosen in the browse dialog.
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        Finally
            lccommonbrowse.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Deletion needs access rights, a non-blank risk code and a Yes in the confirmation box; a
    ''' blank code only shows a message.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_pcToolbarForDelete() Handles Me.pcToolbarForDelete

        Try
            Dim MSFormAccess As String = LD_SubstituteString(5445383)

            If Not LD_CheckUserAccess(MSFormAccess, "") Then   'Check User Access
                Exit Sub
            End If

            If ctxtRiskCode.Text.Trim <> "" Then
                If XtraMessageBox.Show(LD_SubstituteString(1895483), LD_SubstituteString(1127371) + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                    MsFormCaption = LD_SubstituteString(68899)

                    pcDelete()
                End If
            Else
                XtraMessageBox.Show(LD_SubstituteString(2744241), LD_SubstituteString(1127371) + Me.Text, MessageBoxButtons.OK)
            End If

        Catch Ex As Exception
            LD_ExceptionHandler(Ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Unlike New, Edit keeps the current values and the grid, and only unlocks them. With no
    ''' loaded rows it shows a message instead.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_pcToolbarForEdit() Handles Me.pcToolbarForEdit
        Try
            Dim MSFormAccess As String = LD_SubstituteString(5445428)
            If Not LD_CheckUserAccess(MSFormAccess, "") Then   'Check User Access
                Exit Sub
            End If
            If mnupnDataTable.Rows.Count > 0 Then
                MsFormCaption = LD_SubstituteString(149407)

                mccommon.LD_EnableChange(Me, True)

                '''Disable Toolbar item unless save or close

                mcToolBarTheme.LD_EnableDisableToolBar(BrMainMenu, LD_SubstituteString(71262))

                For Each TmpBarItem In BrMainMenu.Items
                    If TmpBarItem.Caption = LD_SubstituteString(71298) Or TmpBarItem.Caption = LD_SubstituteString(71289) Then
                        TmpBarItem.Enabled = False
                    End If

                Next

                dnFillDisplay.Enabled = False
                ccboFirmnumber.Focus()

            Else
                XtraMessageBox.Show(LD_SubstituteString(5445475), LD_SubstituteString(1391350) + Me.Text, MessageBoxButtons.OK)
            End If

        Catch Ex As Exception
            LD_ExceptionHandler(Ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' On Yes, it drops references to the helper objects, re-enables the main menu entries, and
    ''' disposes both the form and the shared connection.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_pcToolbarForClose() Handles Me.pcToolbarForClose
        Dim lnAnswer As DialogResult
        Try

            lnAnswer = XtraMessageBox.Show(LD_SubstituteString(1800114), LD_SubstituteString(1127371) + Me.Text, MessageBoxButtons.YesNo)
            If lnAnswer = vbYes Then
                ' Must be set before Me.Close below, or FormClosing would cancel the close.
                mbmasterclosing = True
                mccommon = Nothing
                mcConn = Nothing
                mcToolBarTheme = Nothing
                mnupnDataTable = Nothing


                'To Enable the menu when close the form

                With frmMenu

                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDRiskProfileMaster.Enabled = True


                End With

                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                MycomInfo.gcConn.Dispose()
                Me.Close()


            Else
                Exit Sub

            End If

        Catch Ex As Exception
            LD_ExceptionHandler(Ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Reapplies the standard grid setup to the risk profile detail grid.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_pcToolbarForDisplay() Handles Me.pcToolbarForDisplay
        Try
            LD_GridSetup(grvwRiskProfileDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch Ex As Exception
            LD_ExceptionHandler(Ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' All save logic lives in pcSave. Any exception from it goes to LD_ExceptionHandler, so the
    ''' form stays open.
    ''' </summary>
    Private Sub frmLDRiskProfileMast_pcToolbarForSave() Handles Me.pcToolbarForSave
        Try
            pcSave()
        Catch Ex As Exception
            LD_ExceptionHandler(Ex, Me)
        End Try
    End Sub
End Class
