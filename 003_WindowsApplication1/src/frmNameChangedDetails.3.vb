' Handles the toolbar events of a form that shows client name-change details, and Option Compare
' Text makes every string comparison in this file case-insensitive. Browse and Search each open a
' picker dialog, pass the chosen key to ShowCurrentRecord and move DNFillDisplay to the picked
' position. New checks the client, status and rights, then enters add mode with only the
' resolution fields editable. Cancel leaves that mode and reloads pcCurrentEntity. FormClosing
' cancels every close until the Close handler sets pbconfirmexit, so that flag must be set before
' Me.Close runs.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Net.Mail
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim objToolBar As LDToolBar
    Dim dtgrid As DataTable
    Dim objCommData As LDcommonFunctions
    ''' <summary>
    ''' Holds MODE_ADD while a new entry is being made and is emptied by Cancel.
    ''' </summary>
    Dim pcMode As String
    Dim pbExitSystem As Boolean
    ''' <summary>
    ''' While False, FormClosing cancels the close; only a confirmed Close click sets it True.
    ''' </summary>
    Dim pbconfirmexit As Boolean
    'LD Variables 
    Dim pnoptionID As Integer
    Dim pcoption As String
    ''' <summary>
    ''' Chooses which new-reason fields New enables and whether New is allowed at all.
    ''' </summary>
    Dim rasoption As Integer
    ''' <summary>
    ''' The record that Cancel reloads to discard unsaved edits.
    ''' </summary>
    Dim pcCurrentEntity As String

    ''' <summary>
    ''' Raised by the toolbar and handled by the matching handlers below.
    ''' </summary>
    Private Event pbClearButClick As pbClearButClickHandler
    Private Event pbBrowseButClick As pbBrowseButClickHandler
    Private Event pbCloseButClick As pbCloseButClickHandler
    Private Event pbSearchButClick As pbSearchButClickHandler


    Private Sub frmNameChangedDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Closing the Form on Click on Red Cross button
        Try
            ' A red-cross close is blocked until the Close button has been confirmed.
            If pbconfirmexit = False Then
                e.Cancel = True
            End If
            ' Runs on every close attempt, including attempts that were cancelled.
            Call CloseTableCursor()
        Catch ex As Exception
            CCMMessageBox(ex, Me)
            Exit Sub
        End Try
    End Sub

    Private Sub frmNameChangedDetails_pbBrowseButClick() Handles Me.pbBrowseButClick
        'Browse the records and display the selected one
        Try
            GC.Collect()
            Dim bLControlDetails As New FrmCommonBrowse
            With bLControlDetails
                .pcBrowFormCap = "Firm Selection" + Me.Text
                .pcBrowseoption = "BMMF"
                .Width = 500
                .pcBrowseInputString = "N"
                ' The result is read from pcBrowRetString below, whatever button closed the
                ' dialog.
                Dim DgBrowResult As DialogResult = .ShowDialog(Me)
            End With
            ' An empty return means nothing was picked, so the form is left unchanged.
            If bLControlDetails.pcBrowRetString = String.Empty Then
            Else
                Call ShowCurrentRecord(bLControlDetails.pcBrowRetString)
                ' Moves the navigator to the row that was browsed, so later navigation starts from
                ' there.
                DNFillDisplay.Position = bLControlDetails.pnNetPosition
                btnTransmitInLD.Enabled = False
                chkTransmittoDP.Enabled = False
            End If

        Catch ex As Exception
            CCMMessageBox(ex, Me)
        End Try
    End Sub

    Private Sub frmNameChangedDetails_pbNewButClick() Handles Me.pbNewButClick
        Try
            ' New needs a client to be shown first.
            If ctxtclientcode.Text = "" Then
                XtraMessageBox.Show(clientalert, msgboxheader + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Unless pcoption is ASONRECORD, only rasoption 2 or 4 may start a new entry.
            If pcoption <> ASONRECORD Then
                If (rasoption = 2) Or (rasoption = 4) Then
                Else
                    Dim DgBrowResult As DialogResult = XtraMessageBox.Show(STATUS_CHECK, msgboxheader + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            'Authorization  rights  condition
            If pcUserRights(16) = CHECK_RIGHTS Then
                If Not pbHasRights(pnoptionID) Then
                    XtraMessageBox.Show(CUSTUSER_ALERT, msgboxheader + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            pcMode = MODE_ADD
            objCommData.LD_EnableChange(Me, True)
            mnpcommonclientnumber = 0
            objToolBar.LD_EnableDisableToolBar(brMainMenu, "Create")
            For Each item In brMainMenu.Items
                ' Both accelerator spellings of Close are disabled so the form cannot be closed
                ' mid-entry.
                If (item.Caption = "Clos&e" Or item.Caption = "Cl&ose") Then
                    item.Enabled = False
                End If
            Next
            ' The navigator and all identity and name fields are locked, which leaves only the
            ' new-reason fields editable.
            DNFillDisplay.Enabled = False
            leAcType.Enabled = False
            ctxtclientcode.Enabled = False
            ctxtClientName.Enabled = False
            btnTransmitInLD.Enabled = False
            chkTransmittoDP.Enabled = False
            leFirm.Enabled = False
            ctxtLdCode.Enabled = False
            ctxtCdslBoId.Enabled = False
            ctxtNsdlBoId.Enabled = False
            ctxtnsdlname.Enabled = False
            ctxtldfirstname.Enabled = False
            ctxtldmidlename.Enabled = False
            ctxtldlastname.Enabled = False
            ctxtcdslfirstname.Enabled = False
            ctxtcdslmiddlename.Enabled = False
            ctxtcdsllastname.Enabled = False
            ctxtfhfnameaspan.Enabled = False
            ctxtfhmnameaspan.Enabled = False
            ctxtfhlnameaspan.Enabled = False
            ctxtldnameasperPAN.Enabled = False
            ctxtshfnameaspan.Enabled = False
            ctxtshmnameaspan.Enabled = False
            ctxtshlnameaspan.Enabled = False
            ctxtldshnameasperPAN.Enabled = False
            ctxtthfnameaspan.Enabled = False
            ctxtthmnameaspan.Enabled = False
            ctxtthlnameaspan.Enabled = False
            ctxtldthnameasperPAN.Enabled = False
            ctxtshcdslreold.Enabled = False
            ctxtshcdslresnew.Enabled = True
            ctxtthcdslresnew.Enabled = True
            ctxtththcdslresold.Enabled = False
            ctxtshnsdlresnew.Enabled = True
            ctxtshnsdlresold.Enabled = False
            ctxtthnsdlresnew.Enabled = True
            ctxtthnsdlresold.Enabled = False
            ' The blocks below run after ChangeStatus, so they decide the final state of the four
            ' new-reason fields.
            ChangeStatus(rasoption)
            ' Value 1 also matches the next block, which runs later, so it ends with NSDL enabled
            ' and CDSL disabled. Value 3 ends the opposite way, with CDSL enabled.
            If (rasoption = 2) Or (rasoption = 1) Or (rasoption = 3) Then
                ctxtshnsdlresnew.Enabled = False
                ctxtthnsdlresnew.Enabled = False
                ctxtshcdslresnew.Enabled = True
                ctxtthcdslresnew.Enabled = True
            End If
            ' For 4 or 5 only the NSDL fields are editable; values outside 1 to 5 keep the fields
            ' as set above.
            If (rasoption = 4) Or (rasoption = 5) Or (rasoption = 1) Then
                'Enabling Non -CDSL
                ctxtshcdslresnew.Enabled = False
                ctxtthcdslresnew.Enabled = False
                ctxtshnsdlresnew.Enabled = True
                ctxtthnsdlresnew.Enabled = True
            End If
        Catch ex As Exception
            CCMMessageBox(ex, Nothing)
        End Try
    End Sub

    Private Sub frmNameChangedDetails_pbSearchButClick() Handles Me.pbSearchButClick
        'To search the record based on client code
        Dim osearchform As frmCommonSearch
        osearchform = New frmCommonSearch
        Try
            GC.Collect()
            ' The shared search option must be set before the dialog opens.
            pccommonsearchoption = ONE_PAN_SEARCH
            Dim DgBrowResult As DialogResult = osearchform.ShowDialog(Me)
            If osearchform.pcSearchRetString <> "" Then
                Dim splitString As String = osearchform.pcSearchRetString
                ' The result is split on "##" and its first piece is the entity key, so "A##B"
                ' gives "A".
                Dim stringArr() As String = Split(splitString, "##")
                returnpcEntityString = stringArr(0).ToString
                'Display fetched data by calling Show records procedure
                Call ShowCurrentRecord(returnpcEntityString.ToString())
                DNFillDisplay.Position = osearchform.pnNetPosition
                btnTransmitInLD.Enabled = False
                chkTransmittoDP.Enabled = False
            End If
        Catch ex As Exception
            CCMMessageBox(ex, Nothing)
        End Try
    End Sub

    Private Sub frmNameChangedDetails_pbCloseButClick() Handles Me.pbCloseButClick
        Try
            ' The Close click does anything only when KhatahCancel equals "KC".
            If (KhatahCancel = "KC") Then
                If MessageBox.Show("Do You Want to Stop", msgboxheader + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    pbclosecall = True
                    ' Set before Me.Close so that FormClosing lets the close go through.
                    pbconfirmexit = True
                    ' Turns the main menu items back on before the form goes away.
                    With frmMenu
                        .mnucompparameter.Enabled = True
                        .mnCompany.Enabled = True
                        .mnumandatory.Enabled = True
                        .mnuResetDisplay.Enabled = True
                        .mnuClientnamechange.Enabled = True
                    End With
                    objCommData = Nothing
                    objToolBar = Nothing
                    dtgrid = Nothing
                    GC.Collect()
                    GC.SuppressFinalize(Me)
                    Dispose(True)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            CCMMessageBox(ex, Me)
        End Try
    End Sub

    Private Sub frmNameChangedDetails_pbCancelButClick() Handles Me.pbCancelButClick
        Try
            GC.Collect()
            ' Leaves add mode; every toolbar item except Save is enabled again.
            pcMode = ""
            objCommData.LD_EnableChange(Me, False)
            For Each item In brMainMenu.Items
                If item.Caption = "Sav&e" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            DNFillDisplay.Enabled = True
            ' Reloads the stored record so any unsaved edits are discarded.
            Call ShowCurrentRecord(pcCurrentEntity)
        Catch ex As Exception
            CCMMessageBox(ex, Me)
        End Try
    End Sub
End Class
