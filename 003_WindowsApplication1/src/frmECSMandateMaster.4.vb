' Runs the ECS mandate maintenance screen, where each toolbar action raised on the form (add,
' query, edit, save, delete and close) arrives in its own handler. The handlers share the mode
' strings cstrLDStatus and cstrmode, use LDcommonFunctions to clear and lock controls, and use
' LDToolBar to switch button states. Records are picked in a FrmCommonBrowse dialog, whose result
' feeds cPopulatemfh and then cNavigation. Saves run through cSave only after field checks and a
' confirmation prompt. Option Compare Text makes every string comparison here case-insensitive,
' including the mode values and toolbar item names.
Option Compare Text

Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports TORVEDOR
Imports CCMService
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports DevExpress

Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar helper that sets button states for each mode; it is set to Nothing on close.
    ''' </summary>
    Private cobjTBStrip As LDToolBar
    Private cdtTable As DataTable
    Private cobjCommon As LDcommonFunctions
    Private cblnOpenedfrmMenu As Boolean
    ''' <summary>
    ''' Record state set by these handlers to gmodeADD, gmodeEDIT or gmodeUPD; cSavemfh reads it to
    ''' decide whether DP type and BO ID must be checked.
    ''' </summary>
    Private cstrLDStatus As String
    ''' <summary>
    ''' Screen mode, compared with gmodeVER to show the verify controls and set to gmodeNAV after a
    ''' confirmed save.
    ''' </summary>
    Private cstrmode As String
    Private cobjClient As TORVEDOR.clsMasterother
    Private cstrSelKey1 As String
    ''' <summary>
    ''' Reset to False at the start of both the add and edit handlers.
    ''' </summary>
    Private cblnEdit As Boolean

    ''' <summary>
    ''' Prepares a blank record: unlocks and clears every control, marks the state as add, and fills
    ''' default dates and status.
    ''' </summary>
    Private Sub cInitmfh_Load() Handles Me.AddRequested
        Dim lstrfromdate As String
        Try
            cblnEdit = False
            If cstrmode = gmodeVER Then
                Cmbstatus.Enabled = False
                Chkverify.Visible = True
            End If
            Chkverify.Visible = False
            Leboid.Enabled = False
            cClearStatus()
            cobjCommon.LD_ClearControls(Me)
            cobjCommon.LD_EnableChange(Me, True)
            cstrLDStatus = gmodeADD

            cobjTBStrip.LD_EnableDisableToolBar(brMainMenu, gstrADD)

            Dim objTBItem As Object
            ' After the helper applies the add state, the Add and Verify buttons are also turned
            ' off by name, so neither can be pressed while a new record is open.
            For Each objTBItem In brMainMenu.Items
                If objTBItem.Name = gstrADD Or objTBItem.Name = gstrVERIFY Then
                    objTBItem.Enabled = False
                End If
            Next
            ' The formatted text is converted back to a date, which drops the time of day. Run at
            ' 15:30, this gives tomorrow at midnight as the from date and the day after as the to
            ' date.
            Decsmandatefromdate.DateTime = DateTime.Now.AddDays(1).ToString("dd-MMM-yyyy")
            lstrfromdate = cstrSelKey1
            Decsmandatetodate.DateTime = DateTime.Now.AddDays(2).ToString("dd-MMM-yyyy")

            ' An until-cancel mandate gets the open-ended 9999-12-31 as its to date, and that
            ' field is locked.
            If Chkuntilcancel.Checked = True Then
                Decsmandatetodate.DateTime = "9999-12-31"
                Decsmandatetodate.Enabled = False
            Else
                Decsmandatetodate.Enabled = True
                Decsmandatetodate.DateTime = DateTime.Now.AddDays(2).ToString("dd-MMM-yyyy")
            End If

            ' New records start with status "V", and the status combo cannot be changed.
            Cmbstatus.Text = "V"
            grConECSMandate.DataSource = Nothing
            Chkcopydivbankdetails.Checked = False
            Cmbstatus.Enabled = False

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Lets the user pick an existing mandate from a browse dialog and loads it into the form.
    ''' </summary>
    Private Sub cInitmfhDelete() Handles Me.QueryRequested
        Try

            Dim lobjShowQry As New FrmCommonBrowse
            Dim lstrquery As String
            ' The query text comes from the service object for the current user; the browse form
            ' runs it.
            lstrquery = cobjClient.getECSMandate(gstrUserID, 9, "", "", gblnIsReadOnly)

            With lobjShowQry

                .pcBrowFormCap = Me.Text
                .Width = 400

                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lstrquery
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)

                ' Multi-value mode makes the dialog return several column values joined into one
                ' string.
                .mbmultivalue = True


                Dim ldlgres1 As DialogResult = .ShowDialog(Me)

                ' An empty return string means nothing was picked, so the form is left as it was.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If


                ' The returned values are separated by Chr(127). The first two are passed to
                ' cPopulatemfh, and then cNavigation runs on the loaded record.
                Dim lstrsplit As String() = Split(lobjShowQry.pcBrowRetString, Chr(127))
                If lstrsplit.Count > 0 Then
                    cPopulatemfh(lstrsplit(0), lstrsplit(1))

                    cNavigation()
                End If

            End With
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Saves as an update once only the from date has been checked. After cSave it clears and locks
    ''' the form, sets the toolbar to its cancel state and empties the grid.
    ''' </summary>
    Private Sub cSaveData() Handles Me.SaveDataRequested
        Try
            If Decsmandatefromdate.Text.Trim <> "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save", gstrCaption & Me.Text, MessageBoxButtons.YesNo)
                If ldlgres = System.Windows.Forms.DialogResult.Yes Then
                    ' The state must be gmodeUPD before cSave is called.
                    cstrLDStatus = gmodeUPD
                    cSave()
                    cobjTBStrip.LD_EnableDisableToolBar(brMainMenu, gstrCANC)
                    cobjCommon.LD_ClearControls(Me)
                    cobjCommon.LD_EnableChange(Me, False)
                    grConECSMandate.DataSource = Nothing

                End If

            Else
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Fill Mandate From Date", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If


        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Unlocks the loaded record for editing, but the bank account details, BO ID and DP type stay
    ''' read-only. Only the remaining mandate terms can change.
    ''' </summary>
    Private Sub cUpdatemfh() Handles Me.EditRequested
        Dim lstrFromDelivery As String = ""
        Dim lstralternate As String = ""
        cblnEdit = False
        Dim ldtTable As DataTable
        Try
            ' In verify mode, the verify label and checkbox are shown and enabled so the record
            ' can be marked as verified.
            If cstrmode = gmodeVER Then
                Cmbstatus.Enabled = False
                LblVerify.Visibility = LayoutVisibility.Always
                Chkverify.Enabled = True
                Chkverify.Visible = True
            End If
            cstrLDStatus = gmodeEDIT
            cobjCommon.LD_EnableChange(Me, True)
            cobjTBStrip.LD_EnableDisableToolBar(brMainMenu, gstrUPD)
            Ctxtbankaccnumber.Enabled = False
            Ctxtbankname.Enabled = False
            Ctxtbankbranchname.Enabled = False
            Ctxtbankmicr.Enabled = False
            Lebankacctype.Enabled = False
            ctxtbankholdername.Enabled = False
            Leboid.Enabled = False
            Cmbdptype.Enabled = False

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Marks the row selected in grvwECSMandate as inactive through the shared RecordInActive
    ''' routine, passing the flag values shown.
    ''' </summary>
    Private Sub cDeletemfh() Handles Me.DeleteRequested
        Try
            RecordInActive(grvwECSMandate, Me, True, Nothing, Nothing, False, False, False)

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the screen after confirmation, re-enabling the menu entries that were disabled while
    ''' it was open.
    ''' </summary>
    Private Sub cCloseForm() Handles Me.CloseRequested
        Try
            Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close", gstrCaption & Me.Text, MessageBoxButtons.YesNo)
            If ldlgres = System.Windows.Forms.DialogResult.Yes Then
                cblnOpenedfrmMenu = True
                frmMenu.mnuECSMandate.Enabled = True
                frmMenu.mnuECSMandateVerify.Enabled = True
                ' The helper objects are released before disposal, so no handler can use them once
                ' this runs.
                cobjCommon = Nothing
                cobjTBStrip = Nothing
                cdtTable = Nothing

                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDHolidayMaster.Enabled = True
                    .mnuCDSLHolidayMaster.Enabled = True
                    .mnuNSDLHolidayMaster.Enabled = True
                End With

                ' Forces a collection, disposes the form, then closes the connection held in
                ' gobjConnection before closing the window.
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                gobjConnection.gcConn.Close()
                Me.Close()

            End If

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the required fields one at a time. At the first empty field it shows a message,
    ''' focuses that field and stops, so the user fixes one field per attempt.
    ''' </summary>
    Private Sub cSavemfh() Handles Me.SaveRequested
        Dim lstrbankcode, lstrbranchcode As String
        Dim lstrfromdate As String = ""
        Dim lstralternate As String = ""
        Dim ldtTable As DataTable
        Dim lstrResult As String
        Try
            ' DP type and BO ID are checked only when adding, because the edit handler locks both
            ' fields.
            If cstrLDStatus = gmodeADD Then
                Cmbdptype.Focus()
                If Cmbdptype.Text = String.Empty Then
                    Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Select DP Type", gstrCaption & Me.Text, MessageBoxButtons.OK)
                    Cmbdptype.Focus()
                    Exit Sub
                ElseIf Leboid.Text.ToString.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter BO ID", gstrCaption & Me.Text, MessageBoxButtons.OK)
                    Leboid.Focus()
                    Exit Sub
                End If
            End If

            ' This check and the ones after it apply in both add and edit states. The holder name,
            ' MICR and branch checks trim spaces, but the date, limit, frequency and debit type
            ' checks do not.
            If ctxtbankholdername.Text.ToString.Trim = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Bank Holder Name", gstrCaption & Me.Text, MessageBoxButtons.OK)
                ctxtbankholdername.Focus()
                Exit Sub
            End If

            If Decsmandatefromdate.Text.ToString = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Mandate From Date", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Decsmandatefromdate.Focus()
                Exit Sub
            End If

            If Decsmandatetodate.Text.ToString = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Mandate To Date", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Decsmandatetodate.Focus()
                Exit Sub
            End If

            If Ctxtbankbranchname.Text.ToString.Trim = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Bank Branch Name", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Ctxtbankbranchname.Focus()
                Exit Sub
            End If

            If Ctxtbankmicr.Text.ToString.Trim = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Bank MICR", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Ctxtbankmicr.Focus()
                Exit Sub
            End If

            If Ctxtbankaccnumber.Text.ToString.Trim = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Bank Account Number", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Ctxtbankaccnumber.Focus()
                Exit Sub
            End If

            If Lebankacctype.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Select Bank Account Type", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Lebankacctype.Focus()
                Exit Sub
            End If

            If Ntxtdebitupperlimit.Text.ToString = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Debit Upper Limit", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Ntxtdebitupperlimit.Focus()
                Exit Sub
            End If

            If Lefrequency.Text.ToString = "" Then
                Dim ldlgres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Select Frequency", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Lefrequency.Focus()
                Exit Sub
            End If

            If Ledebittype.Text.ToString = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Select Debit Type", gstrCaption & Me.Text, MessageBoxButtons.OK)
                Ledebittype.Focus()
                Exit Sub
            End If

            ' lstrResult is a String, so the DialogResult is stored as its numeric text. It is
            ' then compared with the Windows Forms codes 6 (Yes), 7 (No) and 2 (Cancel).
            lstrResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save the record", gstrCaption & Me.Text, MessageBoxButtons.YesNoCancel)
            If lstrResult = 6 Then
                ' On Yes, the mode becomes gmodeNAV before cSave. cNavigation then runs, and the
                ' form is locked with the toolbar in its cancel state.
                cstrmode = gmodeNAV
                cSave()
                cNavigation()
                cobjTBStrip.LD_EnableDisableToolBar(brMainMenu, gstrCANC)
                cobjCommon.LD_EnableChange(Me, False)
                Cmbdptype.Enabled = False
            ElseIf lstrResult = 7 Then
                cobjCommon.LD_EnableChange(Me, True)
                Exit Sub
            ElseIf lstrResult = 2 Then
                cobjCommon.LD_ClearControls(Me)
                cobjCommon.LD_EnableChange(Me, False)
                For Each objTBItem As Object In brMainMenu.Items
                    If objTBItem.Name = gstrCANC Then
                        objTBItem.Enabled = False
                    Else
                        objTBItem.Enabled = True
                    End If
                Next
            End If

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
End Class
