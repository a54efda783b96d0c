' Menu click handlers on the MDI parent form, each opening one child form. Every handler first
' returns at once when the global user level equals "U02". Most then call formClosing, make this
' form the child's MdiParent, show the child, and disable the menu item that opened it. The four
' company setup items skip formClosing and instead disable one another, so only one of them can be
' started at a time. Some handlers require CheckPasswordMandatory to return True, and the import
' handlers set frmImpExp.pcImpexpOption before Show to pick the job.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.VisualBasic
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Security
Imports Microsoft.Win32
Imports System.DirectoryServices.AccountManagement

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuNorbenoTeamleaderdst_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoTeamleaderdst.ItemClick
        ' Option Compare Text makes this comparison case-insensitive, so "u02" is also stopped; a
        ' stopped click changes no menu state and opens nothing.
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        ' formClosing runs before the new child is attached, so its effects are finished before
        ' the new form appears; the same order is kept in every handler that calls it.
        formClosing()
        frmteamleader.MdiParent = Me
        frmteamleader.Show()
        ' Disabled only after Show succeeds, so the item cannot open the same form twice until
        ' something enables it again.
        Me.mnuNorbenoTeamleaderdst.Enabled = False
    End Sub
    ''' <summary>
    ''' Same sequence as the team leader handler: level check, formClosing, attach, show, disable
    ''' the item.
    ''' </summary>
    Private Sub mnuNorbenoAgent_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoAgent.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmagent.MdiParent = Me
        frmagent.Show()
        Me.mnuNorbenoAgent.Enabled = False
    End Sub

    Private Sub mnuNorbenoDealer_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoDealer.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmdealer.MdiParent = Me
        frmdealer.Show()
        Me.mnuNorbenoDealer.Enabled = False
    End Sub

    Private Sub mnuNorbenoOccupation_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutioccupation.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmUtilOccupation.MdiParent = Me
        frmUtilOccupation.Show()
        Me.mnuutioccupation.Enabled = False
    End Sub

    Private Sub mnuNorbenoState_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoState.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmUtilState.MdiParent = Me
        frmUtilState.Show()
        Me.mnuNorbenoState.Enabled = False
    End Sub

    Private Sub ProfileInfo_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProfileInfo.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmProfileInfo.MdiParent = Me
        frmProfileInfo.Show()
        Me.ProfileInfo.Enabled = False
    End Sub
    ''' <summary>
    ''' Does not call formClosing; disabling the other three setup items keeps the four setup forms
    ''' from being opened together.
    ''' </summary>
    Private Sub mnCompany_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnCompany.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        Me.mnuCompParameter.Enabled = False
        Me.mnuMandatory.Enabled = False
        Me.mnuResetDisplay.Enabled = False
        frmCompany.MdiParent = Me
        frmCompany.Show()
        Me.mnCompany.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirrors the company handler with the roles swapped: the other three setup items are disabled
    ''' and this one last.
    ''' </summary>
    Private Sub mnucompparameter_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCompParameter.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        Me.mnCompany.Enabled = False
        Me.mnuMandatory.Enabled = False
        Me.mnuResetDisplay.Enabled = False
        frmCompParameter.MdiParent = Me
        frmCompParameter.Show()
        Me.mnuCompParameter.Enabled = False

    End Sub

    Private Sub mnumandatory_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMandatory.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If

        ' A False result ends the handler before any item is disabled, so a failed check leaves
        ' the menu unchanged.
        If CheckPasswordMandatory("CLIENT", "") = False Then Exit Sub

        Me.mnuCompParameter.Enabled = False
        Me.mnCompany.Enabled = False
        Me.mnuMandatory.Enabled = False
        Me.mnuResetDisplay.Enabled = False
        frmmandatory.MdiParent = Me
        frmmandatory.Show()
        ' mnuMandatory itself is already disabled by the step a few lines above.
        Me.mnuCompParameter.Enabled = False

    End Sub

    Private Sub mnuResetDisplay_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuResetDisplay.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If

        ' Unlike the other handlers, all four setup items, including this one, are disabled before
        ' Show rather than after.
        If CheckPasswordMandatory("CLIENT", "") = False Then Exit Sub
        Me.mnuCompParameter.Enabled = False
        Me.mnCompany.Enabled = False
        Me.mnuMandatory.Enabled = False
        Me.mnuResetDisplay.Enabled = False
        frmResetDisplay.MdiParent = Me
        frmResetDisplay.Show()

    End Sub

    ''' <summary>
    ''' The CDSL and NSDL company handlers follow the plain pattern with no password check.
    ''' </summary>
    Private Sub mnuCDSLComp_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLComp.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmmstcdslcomp.MdiParent = Me
        frmmstcdslcomp.Show()
        Me.mnuCDSLComp.Enabled = False
    End Sub

    Private Sub mnunsdlcomp_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlcomp.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmmstnsdlcomp.MdiParent = Me
        frmmstnsdlcomp.Show()
        Me.mnunsdlcomp.Enabled = False
    End Sub

    Private Sub mnuChgPassword_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuChgPassword.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If

        ' The password check comes before formClosing, so a refused check leaves the open child
        ' forms untouched.
        If CheckPasswordMandatory("CLIENT", "") = False Then Exit Sub

        formClosing()
        ' The shared flag is reset before the registration form is shown, so the form starts with
        ' it cleared on every opening from this item.
        GlobalVariables.Flag_Change = False
        frmRegistration.MdiParent = Me
        frmRegistration.Show()
        Me.mnuChgPassword.Enabled = False

    End Sub

    Private Sub mnusubproduct_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnusubproduct.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmSubProduct.MdiParent = Me
        frmSubProduct.Show()
        Me.mnusubproduct.Enabled = False
    End Sub


    Private Sub mnubractivation_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubractivation.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If

        ' The only check here that passes a non-empty second argument, "BRACTIVATION", alongside
        ' "CLIENT".
        If CheckPasswordMandatory("CLIENT", "BRACTIVATION") = False Then Exit Sub

        formClosing()
        frmbractivation.MdiParent = Me
        frmbractivation.Show()
        Me.mnubractivation.Enabled = False
    End Sub

    ''' <summary>
    ''' The bank, tax status and sub-broker handlers use the plain pattern with no password check.
    ''' </summary>
    Private Sub mnuutibank_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutibank.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmbank.MdiParent = Me
        frmbank.Show()
        Me.mnuutibank.Enabled = False


    End Sub

    Private Sub mnuutitaxsubstatus_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutitaxsubstatus.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmTaxStatus.MdiParent = Me
        frmTaxStatus.Show()
        Me.mnuutitaxsubstatus.Enabled = False
    End Sub

    Private Sub mnuutisubbrok_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutisubbrok.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        formClosing()
        frmUtiSubBrok.MdiParent = Me
        frmUtiSubBrok.Show()
        Me.mnuutisubbrok.Enabled = False
    End Sub


    Private Sub mnuSendFranking_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSendFranking.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If

        If CheckPasswordMandatory("CLIENT", "") = False Then Exit Sub

        ' The global company code is set before formClosing and Show, so it already holds "CLIENT"
        ' when the child form loads.
        gv_BSE_Company = "CLIENT"
        formClosing()
        frmPGKYCRECV.MdiParent = Me
        frmPGKYCRECV.Show()
        Me.mnuSendFranking.Enabled = False


    End Sub

    Private Sub mnuCDSLImpBank_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLImpBank.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If
        If CheckPasswordMandatory("CLIENT", "") = False Then Exit Sub

        formClosing()

        frmImpExp.MdiParent = Me
        ' The option is written after MdiParent and before Show, so frmImpExp has its job selected
        ' when it appears; the same frmImpExp object is reused by the handlers below, each
        ' overwriting this option.
        frmImpExp.pcImpexpOption = "NSDL_BANK_IMPORT"
        frmImpExp.Show()
        Me.mnuCDSLImpBank.Enabled = False


    End Sub

    Private Sub mnuMasterPOADPA5_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMasterPOADPA5.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If


        ' This handler has no password check, unlike the bank import handler above.
        formClosing()
        frmImpExp.MdiParent = Me
        ' Selects the POA data insert job on the shared import form.
        frmImpExp.pcImpexpOption = "POADPA5_DATA_INSERT_DATABASE"
        frmImpExp.Show()
        Me.mnuMasterPOADPA5.Enabled = False


    End Sub

    Private Sub mnuMasterPOADPE4_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMasterPOADPE4.ItemClick
        If GlobalVariables.gv_usrlvl = "U02" Then
            Exit Sub
        End If

        formClosing()

        frmImpExp.MdiParent = Me
        ' Passes the same option string as the POADPA5 handler, so both menu items start the same
        ' import job and differ only in which item is disabled.
        frmImpExp.pcImpexpOption = "POADPA5_DATA_INSERT_DATABASE"
        frmImpExp.Show()
        Me.mnuMasterPOADPE4.Enabled = False


    End Sub
End Class
