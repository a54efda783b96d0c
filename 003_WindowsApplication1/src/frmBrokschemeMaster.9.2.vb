' Handles part of a brokerage scheme master form: filtering keys typed into the ACOP charges box,
' exposing the form's menu item, deleting the current scheme through a stored procedure, and
' checking that a reversal scheme code exists in tblbrokscheme. Deletion runs as a role check,
' then a row check, a confirmation, a parameter list built from the on-screen fields, a procedure
' call, and a reset of the form and its four brokerage grids on success. Option Compare Text makes
' the string comparisons in this file, such as the "99" result check, case-insensitive.
Option Compare Text
Imports CCMSTD
Imports SonoraDigitizingSetup
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports System.ComponentModel
Imports ITUtility
Imports DevExpress.XtraCharts
Imports System.Net.Mail
Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Variable Declaration

    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmSaveEventHandler()

#Region "Form Events"
    ''' <summary>
    ''' Each typed character goes to a clsValidate custom rule along with the editor's
    ''' Properties.Tag; a rejected character is replaced with ChrW(0) so it is dropped. sender is
    ''' used late-bound, so it must be an editor that has a Properties member.
    ''' </summary>
    Private Sub ctxtACOPcharges_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtACOPcharges.KeyPress

        Try
            Dim isvalid As Boolean
            Dim oValidate As New clsValidate.CustomValidationRule
            isvalid = oValidate.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation", False)
            If isvalid = False Then
                e.KeyChar = ChrW(0)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Toolbar Events"

    ''' <summary>
    ''' Returns the menu button for this form, as required by IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuBrokSchemeMaster
        End Get
    End Property

#End Region

#Region "Common Functions"

    ''' <summary>
    ''' Runs when the form's frmDelete event is raised, and stops early if the BROKSCHEMEMASTDEL
    ''' role check fails or moDataTable has no rows.
    ''' </summary>
    Private Sub frmBrokschemeMaster_frmDelete() Handles Me.frmDelete
        If Checkrole("BROKSCHEMEMASTDEL", "Brokerage Scheme Master") = False Then Exit Sub
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", String.Concat("ZENSATRO - ", Me.Text), MessageBoxButtons.OK)
            Exit Sub
        Else
            If XtraMessageBox.Show("Do You Want To Delete", String.Concat("ZENSATRO - ", Me.Text), MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' mcUact is sent as the icuact parameter and checked again after the call, so "D"
                ' tells the procedure that this is a delete.
                mcUact = "D"
                WaitForm.Instance("Saving...", Me) = True

                Dim Orecord As String
                Dim gcError() As String
                Dim larrInputTable As New ArrayList
                ' Entries take the form name¥direction¥type¥value; oresult is the only one marked
                ' O, and numeric values are marked N.
                larrInputTable.Add("oresult¥O¥C¥")
                larrInputTable.Add("icuact¥I¥C¥" & mcUact)
                larrInputTable.Add("icschemecode¥I¥C¥" & ctxtSchemeCode.Text.Trim)
                larrInputTable.Add("icschemedesc¥I¥C¥" & ctxtSchemeDesc.Text.Trim)
                larrInputTable.Add("icfirmnumber¥I¥C¥" & leFirm.EditValue.ToString)

                ' The four file-name parameters are sent empty, while the directory parameter
                ' carries gcOutputfolder.
                larrInputTable.Add("icfilejobbing¥I¥C¥")
                larrInputTable.Add("icfiledelivery¥I¥C¥")
                larrInputTable.Add("icfileturnover¥I¥C¥")
                larrInputTable.Add("icfileextra¥I¥C¥")
                larrInputTable.Add("icfiledir¥I¥C¥" & gcOutputfolder)

                ' A blank numeric box is sent as 0, so for example an empty ACOP box becomes
                ' "inacopcharges¥I¥N¥0".
                larrInputTable.Add("inacopcharges¥I¥N¥" & IIf(ctxtACOPcharges.Text.Trim() <> "", ctxtACOPcharges.Text.Trim(), 0))

                larrInputTable.Add("icmarginmoney¥I¥C¥")
                larrInputTable.Add("icStartDate¥I¥C¥" & ddpStartDate.Text)
                larrInputTable.Add("icEndDate¥I¥C¥" & ddpEndDate.Text)
                larrInputTable.Add("icSEBI10000Retain¥I¥C¥" & IIf(chkSEBI10000Retain.Checked, "Y", "N"))

                larrInputTable.Add("inmarginmoneymin¥I¥N¥" & IIf(ntxtmarginmoneymin.Text.Trim <> "", ntxtmarginmoneymin.Text.Trim, 0))
                larrInputTable.Add("inmarginmoneymax¥I¥N¥" & IIf(ntxtmarginmoneymax.Text.Trim <> "", ntxtmarginmoneymax.Text.Trim, 0))
                larrInputTable.Add("icusername¥I¥C¥" & gcUserId)

                WaitForm.Instance("Loading...", Nothing) = False

                ' A result that starts with "99" means success. Otherwise the text before the
                ' first "~", minus its two leading characters, is shown; for example "01Scheme in
                ' use~x" displays "Scheme in use".
                Orecord = LD_ExecProcedure("ZENSATRO.sp_brokschememaster", larrInputTable, gcUserId, gcUserPass, gcDataString(0), 1)
                gcError = Split(Orecord, "~")
                If Not Orecord.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(gcError(0).Substring(2), String.Concat("ZENSATRO - ", Me.Text), MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' After a successful delete, the display is refilled and the toolbar is reset.
                    ' The controls are then cleared and made read-only, and all four brokerage
                    ' grids are unbound.
                    FillDNFillDisplay()
                    If mcUact = "D" Then
                        XtraMessageBox.Show("Master Details Deleted Successfully", String.Concat("ZENSATRO - ", Me.Text), MessageBoxButtons.OK)
                    End If

                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    Me.moLdcommFunc.LD_ClearControls(Me)
                    Me.moLdcommFunc.LD_EnableChange(Me, False)
                    Call refreshForm()
                    Call EnableDisablegrids(False)
                    grconldjobbingbrokerage.DataSource = Nothing
                    grconlddeliverybrokerage.DataSource = Nothing
                    grconldextrabrokerage.DataSource = Nothing
                    grconldturnoverbrokerage.DataSource = Nothing

                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' The blank check runs only when margin money min is exactly "0" and max is exactly "9999".
    ''' e.Cancel is not set, so focus can still leave after the message.
    ''' </summary>
    Private Sub ctxtACOPcharges_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtACOPcharges.Validating

        'Check if Margin money=0, then ACOP charges not to be left blank or <>0

        If ntxtmarginmoneymin.Text.Trim = "0" And ntxtmarginmoneymax.Text.Trim = "9999" Then
            If ctxtACOPcharges.Text.Trim = "" Then
                XtraMessageBox.Show("ACOP Charges can not be left blank.", "ZENSATRO- " & Text)
                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns True when the reversal code is blank or found. When the code is not found, it clears
    ''' the box, refocuses it and returns False.
    ''' </summary>
    Private Function checkSchemecode()
        Dim lcSelect As String = ""
        Dim lcError As String = ""
        Dim loData As New DataTable

        Try

            If ctxtReversalSchemeCode.Text.Trim() <> "" Then
                lcSelect = ""
                lcSelect = lcSelect & " SELECT tblbrokscheme.CSCHEMECODE "
                lcSelect = lcSelect & " FROM tblbrokscheme "
                ' Both sides are trimmed and uppercased, and quotes are doubled; for example "
                ' ab'c " is compared as 'AB''C'.
                lcSelect = lcSelect & " where upper(trim(tblbrokscheme.CSCHEMECODE)) = '" + ctxtReversalSchemeCode.Text.Trim().ToUpper.Replace("'", "''") + "' "
                loData = LD_DataTable(lcSelect, gcUserId, gcUserPass, gcDataString(0), lcError)
                If loData.Rows.Count = 0 Then

                    XtraMessageBox.Show(" Reversal Scheme Code not exist in Scheme master ", "ZENSATRO- " & Text)
                    ctxtReversalSchemeCode.Text = ""
                    ctxtReversalSchemeCode.Focus()
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Function

    ''' <summary>
    ''' The check's result only controls the early exit; e.Cancel is never set here.
    ''' </summary>
    Private Sub ctxtReversalSchemeCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtReversalSchemeCode.Validating

        If checkSchemecode() = False Then
            Exit Sub
        End If
    End Sub
#End Region

End Class
