' Handles the New, Find and Delete actions of a pledgee master form, each bound through Handles to
' a private event of the same class. New checks access, clears and unlocks the controls, sets
' pcaction to INSERT and resets the toolbar, detail grid and check boxes. Find builds a query from
' lDMasterDetails, shows it in a browse dialog and passes the chosen values to call_field. Delete
' needs a loaded pledgee ID and a confirmation before it sets pcaction and calls DeActivate. Every
' handler sends exceptions to exceptionRoutine.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmLDPledgeeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    Dim pbtoolbar As LDToolBar
    Dim lcf As LDcommonFunctions
    ''' <summary>
    ''' Holds the form's current mode: INSERT after New, Delete after a confirmed delete. Under
    ''' Option Compare Text, = comparisons against it ignore case.
    ''' </summary>
    Dim pcaction As String
    Dim lDMasterDetails As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' These events are Private, so only this class can raise them; the Handles clauses below
    ''' attach the handlers.
    ''' </summary>
    Private Event CallSaveClick As CallSaveClickEventHandler
    Private Event CallNewClick As CallNewClickEventHandler
    Private Event CallEditClick As CallEditClickEventHandler
    Private Event CallDeleteClick As CallDeleteClickEventHandler
    Private Event CallCancelClick As CallCancelClickEventHandler
    Private Event CallFindClick As CallFindClickEventHandler
    Private Event CallSyncClick As CallSyncClickEventHandler
    Private Event CallPopulateClick As CallPopulateClickEventHandler
    Private Event CallCloseClick As CallCloseClickEventHandler

#End Region

#Region "Module specific procedure and functions"

    Private Sub frmLDPledgeeMaster_CallNew() Handles Me.CallNewClick
        Try

            ' The access check runs first, so a refused user leaves the form's current contents
            ' unchanged.
            If ValidateAccess(Me.Text, "") = False Then
                Exit Sub
            End If

            lcf.LD_ClearControls(Me)
            lcf.LD_EnableChange(Me, True)

            pcaction = "INSERT"

            pbtoolbar.LD_EnableDisableToolBar(brMainMenu, "")

            ' Items are reached late-bound through CallByName, after LD_EnableDisableToolBar has
            ' set the general toolbar state.
            For Each item As Object In brMainMenu.Items
                If CallByName(item, "", CallType.Get) = "" Or CallByName(item, "", CallType.Get) = "" Then
                    CallByName(item, "", CallType.Let, False)
                End If
            Next

            ' The old grid rows are detached and the navigator is disabled, so the blank entry is
            ' not tied to the previously shown record.
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ccboFirmnumber.Visible = True
            ccboFirmnumber.Focus()
            nchkfundingacc.CheckState = CheckState.Unchecked
            nchkexchangemar.CheckState = CheckState.Unchecked
            ncheckcuspaccount.CheckState = CheckState.Unchecked
        Catch ex As Exception
            exceptionRoutine(ex, Me)

        End Try

    End Sub

    Private Sub frmLDPledgeeMaster_CallFind() Handles Me.CallFindClick
        ' The dialog is created before Try so that Finally can dispose it, even when Exit Sub
        ' leaves early.
        Dim lForm As New FrmCommonBrowse
        Try

            Dim stringx As String = ""
            ' The browse query is built for the current user and firm.
            stringx = lDMasterDetails.getLDPledgeeMaster(gnUserID, 1, "", "", "", gcFirmnumber)

            lForm.pcBrowseInputString = LD_BROWSE_PLEDGEE_MASTER

            With lForm
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False

                .pcBrowQuery = stringx
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                .pcBrowseoption = LD_BROWSEOPT_7

                Dim dr As DialogResult = .ShowDialog(Me)

                ' An empty return string means nothing was chosen.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                Else
                    Dim pcarr As String()
                    ' The returned string is split on the common separator, and its first three
                    ' parts go to call_field.
                    pcarr = Split(lForm.pcBrowRetString, LD_SELECT_COMMONSEPARATOR)

                    If pcarr.Count > 0 Then
                        call_field(pcarr(0), pcarr(1), pcarr(2))
                    End If

                End If

                dnFillDisplay.Position = .pnNetPosition

            End With
        Catch ex As Exception
            exceptionRoutine(ex, Me)
        Finally
            lForm.Dispose()
        End Try
    End Sub

    Private Sub frmLDPledgeeMaster_CallDelete() Handles Me.CallDeleteClick
        Try

            If ValidateAccess(Me.Text, "") = False Then
                Exit Sub
            End If
            ' A delete needs a pledgee ID that is already loaded on the form.
            If ctxtPledgeeID.Text.Trim <> "" Then

                If XtraMessageBox.Show("Are you sure you want to delete?", "LD" + " " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    pcaction = "Delete"
                    DeActivate()
                End If
            Else
                Dim dr As DialogResult = XtraMessageBox.Show("Select a record to Delete", "LD" + " " + Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            exceptionRoutine(ex, Me)
        End Try

    End Sub
#End Region

End Class
