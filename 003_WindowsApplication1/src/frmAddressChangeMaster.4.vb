' Handles the address change form's toolbar requests, raised as private events: browsing to a
' record, switching into change mode ("goto") and closing the form, plus resetting the change-flag
' check boxes and which tabs are enabled. Browse loads the chosen record by clearing fields with
' its key and moving DnFillDisplay, then resets flags and re-applies tab access from
' glngEnableTab. Goto checks user rights and location, then unlocks the editable fields. Closing
' depends on blnDirectTermValidate: FormClosing cancels every close until the close handler sets
' it after the user confirms. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports System.Net.Mail

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These events are private, so only this class can raise them; handlers below attach with
    ''' Handles Me.&lt;event&gt;, so raising an event runs its handler directly.
    ''' </summary>
    Private Event GotoFirstRecordRequested As GotoFirstRecordRequestedEventHandler
    Private Event ToolbarActionA As ToolbarActionAEventHandler
    Private Event ToolbarActionB As ToolbarActionBEventHandler
    Private Event BrowseRequested As BrowseRequestedEventHandler
    Private Event CloseRequested As CloseRequestedEventHandler
    Private Event ToolbarActionC As ToolbarActionCEventHandler

    ''' <summary>
    ''' Replaces objValidate with a fresh clsValidate; a failure is reported through ErrorNotify
    ''' with no owner form passed.
    ''' </summary>
    Private Sub ProcValidateInstance()

        Try
            objValidate = New clsValidate
        Catch ex As Exception
            ErrorNotify(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Any close, including the window's own close box, is cancelled unless blnDirectTermValidate
    ''' is True; ProcCloseForm still runs whether or not the close was cancelled.
    ''' </summary>
    Private Sub frmAddressChangeMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If blnDirectTermValidate = False Then
                e.Cancel = True
            End If
            ProcCloseForm()
        Catch ex As Exception
            ErrorNotify(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unticks the LD, CDSL and NSDL change flags so a newly loaded record starts with nothing
    ''' marked; chkNsdlOtherDetails is disabled instead, and only the goto handler enables it again.
    ''' </summary>
    Private Sub ProcClearFieldValue()

        ' Clear Check Box Value
        chkldAddressFlag.Checked = False
        chkldContactFlag.Checked = False
        chkldEmailFlag.Checked = False
        chkldOtherDetailsFlag.Checked = False

        chkcdslAddressFlag.Checked = False
        chkcdslContactDetails.Checked = False
        chkCDSLForeign.Checked = False

        chkNSDLAddressFlag.Checked = False
        chkNSDLForeignAddFlag.Checked = False
        chkldGSTflag.Checked = False
        chkcdslGSTflag.Checked = False
        chknsdlGSTflag.Checked = False

        chkNsdlOtherDetails.Enabled = False

    End Sub

    ''' <summary>
    ''' glngEnableTab works as a bit mask, 1 for LD, 2 for CDSL and 4 for NSDL; for example 5 = 1 +
    ''' 4 enables LD and NSDL and disables CDSL. Values outside 1 to 7 leave every tab as it was.
    ''' </summary>
    Private Sub ProcEnableTabs()

        If glngEnableTab = 1 Then
            TabLD.Enabled = True
            TabCDSL.Enabled = False
            TabNSDL.Enabled = False
        ElseIf glngEnableTab = 2 Then
            TabLD.Enabled = False
            TabCDSL.Enabled = True
            TabNSDL.Enabled = False
        ElseIf glngEnableTab = 3 Then
            TabLD.Enabled = True
            TabCDSL.Enabled = True
            TabNSDL.Enabled = False
        ElseIf glngEnableTab = 4 Then
            TabLD.Enabled = False
            TabCDSL.Enabled = False
            TabNSDL.Enabled = True
        ElseIf glngEnableTab = 5 Then
            TabLD.Enabled = True
            TabCDSL.Enabled = False
            TabNSDL.Enabled = True
        ElseIf glngEnableTab = 6 Then
            TabLD.Enabled = False
            TabCDSL.Enabled = True
            TabNSDL.Enabled = True
        ElseIf glngEnableTab = 7 Then
            TabLD.Enabled = True
            TabCDSL.Enabled = True
            TabNSDL.Enabled = True
        End If

    End Sub

    Private Sub ItmBrowForm_ItemClick() Handles Me.BrowseRequested

        Dim BrowseForm As FrmCommonBrowse
        Dim strOutValue As String

        Try

            BrowseForm = New FrmCommonBrowse
            With BrowseForm
                .pcBrowFormCap = "Select " & Me.Text
                .pcBrowseoption = "AddresschangeBrowse"
                .Width = 500
                .pcBrowseInputString = String.Empty
                .ShowDialog(Me)
            End With

            ' An empty return string leaves the form untouched; the Finally block still disposes
            ' the dialog.
            If BrowseForm.pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            '------------ Clear Instance and use browse vales for instance key Here------------
            ProcAddressChangeClearAllField(BrowseForm.pcBrowRetString)

            ' The grid position comes from the browse result and is set after the fields are
            ' cleared, so ProFilldatawisePosition fills from the selected record. The flags are
            ' then cleared and tab access is applied after the fill.
            DnFillDisplay.Position = BrowseForm.pnNetPosition
            ProFilldatawisePosition()
            cmdTransmit.Enabled = False
            ProcClearFieldValue()
            ProcEnableTabs()
        Catch ex As Exception
            ErrorNotify(ex, Me)
        Finally
            ' BrowseForm stays Nothing if its constructor throws, which is why disposal is
            ' guarded.
            If BrowseForm IsNot Nothing Then
                BrowseForm.Dispose()
            End If
        End Try
    End Sub

    Private Sub ItmGotoFirstRecord_ItemClick() Handles Me.GotoFirstRecordRequested
        Dim strRetVal As String
        Dim strFuncName As String

        strFuncName = "GOTO"
        strRetVal = ""

        ' Without the GOTO right, the handler returns silently before any state changes.
        If MainModule.UserRight(strFuncName, strRetVal) = False Then
            Exit Sub
        End If

        Try

            blnauthperson = False
            ' The registration check is skipped only for values 2 and 4 (CDSL alone or NSDL
            ' alone); value 6 (CDSL and NSDL) still triggers it.
            If (glngEnableTab <> 2) And (glngEnableTab <> 4) Then
                If clsole = GCONSTCOMPONENTFOUND Then
                    Dim result = XtraMessageBox.Show("Please check component registration", "Error in " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            ' The head-office location rule applies only when parameter 16 equals the client-code
            ' constant.
            If gvarParameters(16) = gcConstClientsecClientCode Then
                If Not IsHOOfficeRights(gstrUserLocation) Then
                    Dim result = XtraMessageBox.Show("Client Master only Accessable through LD HO Location & CC HO Location", "Error in " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If gdstClientMast.Rows.Count > 0 Then
                gstrGoto = "TRUE"
                mClientComm.LD_EnableChange(Me, False)
                mToobarAuth.LD_EnableDisableToolBar(brMainMenu, "VIEWONLY")

                ' BarItems is typed Object, so Tag and Enabled are resolved at run time; with
                ' Option Compare Text a tag of "add" also matches. This loop runs after
                ' LD_EnableDisableToolBar, so it overrides that call for the ADD and UPDATE items.
                Dim BarItems As Object
                For Each BarItems In brMainMenu.Items
                    If BarItems.Tag = "ADD" Or BarItems.Tag = "UPDATE" Then
                        BarItems.Enabled = False
                    End If
                Next

                grpEmailMobileFamily.Enabled = True
                leldEmailFamily.Enabled = True
                leldmobilefamily.Enabled = True
                chkldFamilyFlag.Enabled = True
                ctxtmobileauthperson.Enabled = True
                ctxtemailauthperson.Enabled = True
                ctxtAccountType.Enabled = False
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                DnFillDisplay.Enabled = False

                ' The CDSL foreign address fields stay locked only when both the LD and the CDSL
                ' PAN equal GConstNA; a real PAN in either one unlocks them.
                If CStr(cldpan) = GConstNA And CStr(cCDSLPan) = GConstNA Then
                    ctxtcdslforeignaddress1.Enabled = False
                    ctxtcdslforeignaddress2.Enabled = False
                    ctxtcdslforeignaddress3.Enabled = False
                    ctxtcdslforeigncity.Enabled = False
                    ctxtcdslforeigncountry.Enabled = False
                    ctxtcdslforeignfax.Enabled = False
                    ctxtcdslforeignphone.Enabled = False
                    ctxtcdslforeignzip.Enabled = False
                Else
                    ctxtcdslforeignaddress1.Enabled = True
                    ctxtcdslforeignaddress2.Enabled = True
                    ctxtcdslforeignaddress3.Enabled = True
                    ctxtcdslforeigncity.Enabled = True
                    ctxtcdslforeigncountry.Enabled = True
                    ctxtcdslforeignfax.Enabled = True
                    ctxtcdslforeignphone.Enabled = True
                    ctxtcdslforeignzip.Enabled = True
                End If

                chkldAddressFlag.Enabled = True
                chkldContactFlag.Enabled = True
                chkldEmailFlag.Enabled = True
                chkldOtherDetailsFlag.Enabled = True

                chkcdslAddressFlag.Enabled = True
                chkcdslContactDetails.Enabled = True
                chkCDSLForeign.Enabled = True

                chkNSDLAddressFlag.Enabled = True
                chkNSDLForeignAddFlag.Enabled = True

                chkldGSTflag.Enabled = True
                chkcdslGSTflag.Enabled = True
                chknsdlGSTflag.Enabled = True

                chkPANwiseUpdate.Enabled = True
                chkOtherDetails.Enabled = True
                ctxtcdslfatherhusbandname.Enabled = True
                ctxtGenfathername.Enabled = True
                leFatherSpousePrefix.Enabled = True
                leFatherSpouseFlag.Enabled = True
                ctxtnsdlfatherhusband.Enabled = True

                ctxtmothername.Enabled = True
                chkNsdlOtherDetails.Enabled = True
                ctxtGencorreline1.Focus()
            Else
                ' An empty client master only shows this message, but ProcEnableTabs below still
                ' runs in both branches.
                Dim result = XtraMessageBox.Show("Empty recordset", "Error in " & Me.Text, MessageBoxButtons.OK)
            End If
            ProcEnableTabs()
        Catch ex As Exception
            ErrorNotify(ex, Me)
        End Try
    End Sub

    Private Sub ItmClose_ItemClick() Handles Me.CloseRequested
        Try
            If XtraMessageBox.Show(gcConstCloseOption, "Error in " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' Setting this flag before MyBase.Close lets the FormClosing handler allow the
                ' close instead of cancelling it.
                blnDirectTermValidate = True
                blnResetFlag = True

                ' The module-level helpers and the shared client master table are released before
                ' disposal, and the main menu items are re-enabled.
                mClientComm = Nothing
                mToobarAuth = Nothing
                gdstClientMast = Nothing
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuAddressMast.Enabled = True
                End With

                ' Dispose receives blnResetFlag, which was just set to True. The shared
                ' gclsDBConnection connection is closed last, after the form has been closed.
                Dispose(blnResetFlag)
                MyBase.Close()

                gclsDBConnection.gcConn.Close()

            End If
        Catch ex As Exception
            ErrorNotify(ex, Me)
        End Try
    End Sub

End Class
