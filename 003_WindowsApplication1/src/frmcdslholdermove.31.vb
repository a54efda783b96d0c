' Support code for the CDSL holder form. ClearGrids unbinds the grids on the general-info, CDSL
' and NSDL user controls, and Setmandatory and Resetmandatory add or remove a not-blank rule on
' the validation provider of the control chosen by name. clearkradetails puts the KRA editors back
' to their defaults. FileUid joins lnAccounttype with lsFileUid into one key. The close handler
' uses bCloseCtrlWClient to decide whether the form may close, and sFormType decides whether
' ClearGrids also unbinds grConDummy.
Option Compare Text

Imports DevExpress.XtraLayout
Imports LdSchil
Imports CCMService.Common
Imports CCMService.Entity
Imports System.Drawing.Printing
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.ServiceModel
Imports System.Environment
Imports CCMService

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only read in the close handler here; while it keeps its default False, every close attempt
    ''' is cancelled.
    ''' </summary>
    Dim bCloseCtrlWClient As Boolean
    ''' <summary>
    ''' Friend so other code in the assembly can set it; ClearGrids treats both "" and Nothing as
    ''' empty, because VB string equality treats Nothing as "".
    ''' </summary>
    Friend sFormType As String
    ''' <summary>
    ''' Must hold a value before FileUid is called, since FileUid calls Trim on it.
    ''' </summary>
    Dim lsFileUid As String
    ''' <summary>
    ''' Any exception is handed to Common.ProcessError with no owner form, so one failing control
    ''' leaves the grids after it still bound.
    ''' </summary>
    Public Sub ClearGrids()
        Try
            If sFormType = "" Then
                loUsrGenInfo.grConDummy.DataSource = Nothing
            End If
            If sFormType = "" Then loUsrGenInfo.grConDummy.DataSource = Nothing
            ' The CDSL and NSDL grids are unbound whatever sFormType holds; only grConDummy
            ' depends on it.
            loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = Nothing
            loUsrCDSLDetails.grConcdsldividendbankdetails.DataSource = Nothing
            loUsrCDSLDetails.grConcdslfeesdetails.DataSource = Nothing
            loUsrCDSLDetails.grconUCCDetails.DataSource = Nothing
            loUsrCDSLDetails.grconcdslsmsoptions.DataSource = Nothing
            loUsrCDSLDetails.grConcdslboasnames.DataSource = Nothing
            loUsrCDSLDetails.grConcdslmasterpoa.DataSource = Nothing
            loUsrCDSLDetails.grConcdslholder.DataSource = Nothing
            'nsdl details
            loUsrNSDLDetails.grconnsdlfeesdetails.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlcoparcener.DataSource = Nothing
            loUsrNSDLDetails.grConnsdlpoadet.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlsmsdetails.DataSource = Nothing
        Catch ex As Exception
            Common.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only the general-info control is handled, so any other name falls through and no rule is
    ''' removed; passing Nothing as the rule detaches any rule on lccontrol.
    ''' </summary>
    Public Sub Resetmandatory(ByVal usrcontrolname As String, ByRef lccontrol As Object)
        Try
            Select Case usrcontrolname.Trim()
                Case Common.ControlType.generalinfousercontrol
                    loUsrGenInfo.DxValidationProvider1.SetValidationRule(lccontrol, Nothing)
            End Select
        Catch ex As Exception
            Common.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A new IsNotBlank rule is built on each call and attached to the provider of the matching
    ''' user control; a name matching no case leaves every provider unchanged.
    ''' </summary>
    Public Sub Setmandatory(ByVal usrcontrolname As String, ByRef lccontrol As Object)
        Try
            Dim lcConditionValidationRule As New ConditionValidationRule()
            lcConditionValidationRule.ConditionOperator = ConditionOperator.IsNotBlank
            lcConditionValidationRule.ErrorText = " This value is not valid or missing!"
            ' Under Option Compare Text, Select Case ignores case, and Trim strips surrounding
            ' spaces, so " CDSLUserControl " would still match a lower-case constant.
            Select Case usrcontrolname.Trim()
                Case Common.ControlType.generalinfousercontrol
                    loUsrGenInfo.DxValidationProvider1.SetValidationRule(lccontrol, lcConditionValidationRule)
                Case Common.ControlType.cdslusercontrol
                    loUsrCDSLDetails.DxValidationProvider1.SetValidationRule(lccontrol, lcConditionValidationRule)
                Case Common.ControlType.nsdlusercontrol
                    loUsrNSDLDetails.DxValidationProvider1.SetValidationRule(lccontrol, lcConditionValidationRule)
            End Select
        Catch ex As Exception
            Common.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try here, so any exception goes to the caller; date editors are emptied, and
    ''' lookups get "N" for flags and "NONE" for the rest.
    ''' </summary>
    Public Sub clearkradetails()
        Logger.WriteLog(LogCategory.Info, "Clear details called for : ")

        loUsrKRADetails.ddpshkrapfraddproofdt.Text = ""
        loUsrKRADetails.ddpshkracorraddproofdt.Text = ""
        loUsrKRADetails.ddpthkrapfraddproofdt.Text = ""
        loUsrKRADetails.ddpthkracorraddproofdt.Text = ""
        loUsrKRADetails.ddpFHIncomedate.Text = ""

        ' EditValue and Text are both set so the stored value and the shown text of each lookup
        ' agree.
        loUsrKRADetails.lefhkraipvflag.EditValue = "N" : loUsrKRADetails.lefhkraipvflag.Text = "N"
        loUsrKRADetails.lefhkraAnnualIncome.EditValue = "NONE" : loUsrKRADetails.lefhkraAnnualIncome.Text = "NONE"
        loUsrKRADetails.lefhkraMaritalstatus.EditValue = "NONE" : loUsrKRADetails.lefhkraMaritalstatus.Text = "NONE"
        loUsrKRADetails.lefhkraresstatus.EditValue = "NONE" : loUsrKRADetails.lefhkraresstatus.Text = "NONE"
        loUsrKRADetails.lefhkrapoliticalconn.EditValue = "NONE" : loUsrKRADetails.lefhkrapoliticalconn.Text = "NONE"
        loUsrKRADetails.lefhkradocsubmproof.EditValue = "NONE" : loUsrKRADetails.lefhkradocsubmproof.Text = "NONE"
        loUsrKRADetails.lefhkragender.EditValue = "NONE" : loUsrKRADetails.lefhkragender.Text = "NONE"
        loUsrKRADetails.lefhkranationality.EditValue = "NONE" : loUsrKRADetails.lefhkranationality.Text = "NONE"
        loUsrKRADetails.leshkraipvflag.EditValue = "N" : loUsrKRADetails.leshkraipvflag.Text = "N"
        loUsrKRADetails.lethkraipvflag.EditValue = "N" : loUsrKRADetails.lethkraipvflag.Text = "N"
        'correspondance address
        loUsrKRADetails.lefhkracorraddressstate.EditValue = "NONE" : loUsrKRADetails.lefhkracorraddressstate.Text = "NONE"
        loUsrKRADetails.lefhkracorraddresscountry.EditValue = "NONE" : loUsrKRADetails.lefhkracorraddresscountry.Text = "NONE"
        loUsrKRADetails.lefhkranationality.EditValue = "NONE" : loUsrKRADetails.lefhkranationality.Text = "NONE"
        loUsrKRADetails.lefhkrapfrstate.EditValue = "NONE" : loUsrKRADetails.lefhkrapfrstate.Text = "NONE"
        loUsrKRADetails.lefhkrapfrcountry.EditValue = "NONE" : loUsrKRADetails.lefhkrapfrcountry.Text = "NONE"

        loUsrKRADetails.lefhkranationality.EditValue = "NONE" : loUsrKRADetails.lefhkranationality.Text = "NONE"
        loUsrKRADetails.lefhkrapancopyattached.EditValue = "N" : loUsrKRADetails.lefhkrapancopyattached.Text = "N"
        loUsrKRADetails.leshkracorrcountry.EditValue = "NONE" : loUsrKRADetails.leshkracorrcountry.Text = "NONE"
        loUsrKRADetails.leshkranationality.EditValue = "NONE" : loUsrKRADetails.leshkranationality.Text = "NONE"
        loUsrKRADetails.leshkrapanattached.EditValue = "NONE" : loUsrKRADetails.leshkrapanattached.Text = "NONE"
        loUsrKRADetails.lethkracorrcountry.EditValue = "NONE" : loUsrKRADetails.lethkracorrcountry.Text = "NONE"
        loUsrKRADetails.lethkranationality.EditValue = "NONE" : loUsrKRADetails.lethkranationality.Text = "NONE"
        loUsrKRADetails.lethkrapancopyattached.EditValue = "NONE" : loUsrKRADetails.lethkrapancopyattached.Text = "NONE"


    End Sub
    ''' <summary>
    ''' Returns Object: the Boolean False when lnAccounttype is 0 or lsFileUid is blank, otherwise a
    ''' String, so callers must check the type before using it.
    ''' </summary>
    Public Function FileUid() As Object

        Dim sAccoutnypeValue As String = String.Empty
        Dim sInstaUID As String = String.Empty
        If lnAccounttype = 0 Then
            sAccoutnypeValue = String.Empty
            Return False
        End If
        ' The number becomes text by implicit conversion, so account type 3 with file uid "ABC"
        ' yields "3ABC".
        sAccoutnypeValue = lnAccounttype
        ' Trim is used only for this test; the untrimmed value is joined below, so " ABC" gives "3
        ' ABC".
        If lsFileUid.Trim.Equals(String.Empty) Then Return False
        sInstaUID = lsFileUid
        FileUid = sAccoutnypeValue & sInstaUID

    End Function
    ''' <summary>
    ''' The MDI menu item is re-enabled and Insta_Refresh runs even when the close is cancelled;
    ''' errors are reported with this form as owner.
    ''' </summary>
    Private Sub frmcdslholder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not bCloseCtrlWClient Then
                e.Cancel = True
            End If
            frmMDI.mnuCdslholderchange.Enabled = True
            Common.Insta_Refresh()
        Catch ex As Exception
            Common.ProcessError(ex, Me)
        End Try
    End Sub
End Class
