' Switches the client master form's detail grids between editable and read-only from one Boolean
' flag. The method copies the flag into the Editable option of grid views on the form's detail
' user controls, and into one radio group's Enabled state. Some grids follow their own rules. The
' CMID grid is unlocked only when the SMS trust check box is ticked. Three grids are only ever
' locked here. The bank details account type column stays locked under one parameter and account
' type pair. Callers decide when editing is allowed; this method only applies that state.
Option Compare Text
Imports System.Math
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports System.Drawing.Imaging
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Editable on a grid view governs in-cell editing for the whole view, so passing False makes
    ''' every listed grid read-only. The column-level lock at the end runs after the view-level
    ''' flags, so within that one grid it overrides the enable.
    ''' </summary>
    Public Sub EnableDisablegrids(ByVal lbenable As Boolean)

        loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwldjobbingbrokerage.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwlddeliverybrokerage.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwldcarryforbrokerage.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwldturnoverbrokerage.OptionsBehavior.Editable = lbenable

        loUsrLDDetails.grVwldexchsettings.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwextrabrokerage.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwldproductinformation.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grVwldsegmentinformation.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grVwldincome.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwldreportinfo.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grVwldexchbase.OptionsBehavior.Editable = lbenable

        loUsrLDDetails.grvwldreference.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grvwldcommoditydet.OptionsBehavior.Editable = lbenable

        loUsrLDDetails.grVwfirmdetails.OptionsBehavior.Editable = lbenable

        loUsrCDSLDetails.grvwcdslmasterpoa.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslfeesdetails.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslfreeze.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwUCCDetails.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslnominee.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslnmguardian.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grVwcdslsmsinfo.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grvwcdslautoemail.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grVwcdslsharinginfo.OptionsBehavior.Editable = lbenable
        loUsrCDSLDetails.grVwcdslindivbrkup.OptionsBehavior.Editable = lbenable

        loUsrCDSLDetails.grvwCDSLHUFCoparceners.OptionsBehavior.Editable = lbenable
        ' When enabling, the CMID grid is unlocked only if chkCDSLSMSTrust is checked. If it is
        ' unchecked, the grid keeps its previous state, for example False after an earlier disable
        ' call. Disabling always locks it.
        If lbenable = True Then
            If loUsrCDSLDetails.chkCDSLSMSTrust.Checked = True Then
                loUsrCDSLDetails.grvwcdslexchCMID.OptionsBehavior.Editable = lbenable
            End If
        Else
            loUsrCDSLDetails.grvwcdslexchCMID.OptionsBehavior.Editable = lbenable
        End If

        ' This radio group is a plain editor control rather than a grid view, so it is switched
        ' through Enabled, which also greys it out when False.
        loUsrCDSLDetails.rdgcdslDISFlag.Enabled = lbenable

        ' These three grids are locked on disable but never unlocked on enable. After an enable
        ' call they keep whatever editability other code gave them.
        If lbenable = False Then
            loUsrCDSLDetails.grvwcdslmultiplereffornri.OptionsBehavior.Editable = lbenable
            loUsrLDDetails.grVwldnristatus.OptionsBehavior.Editable = lbenable
            loUsrCDSLDetails.grvwcdsldividendbankdetails.OptionsBehavior.Editable = lbenable
        End If

        ' From here to the end of the grid list, every view takes the flag directly with no
        ' condition, so enabling and disabling are symmetric for them.
        loUsrNSDLDetails.grvwnsdlfeesdetails.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlpoadet.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlsmsdetails.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlcoparcener.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlclnomineedt.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlnmguardian.OptionsBehavior.Editable = lbenable
        loUsrNSDLDetails.grvwnsdlholderdt.OptionsBehavior.Editable = lbenable

        loUsrMultiFirm.grVwMFBankDetails.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFCarry.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFDelivery.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFDpDetails.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFExchRelatedsett.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFExtra.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFProduct.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFJobbing.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFSegment.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFTurn.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFExchbase.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior.Editable = lbenable

        loUsrSpecDetails.grvwUTIBankdetails.OptionsBehavior.Editable = lbenable
        loUsrSpecDetails.grVwUTISAdetails.OptionsBehavior.Editable = lbenable

        loUsrNORBENODetails.grvwidbidocumentproof.OptionsBehavior.Editable = lbenable
        loUsrSpecDetails.grvwutiproof.OptionsBehavior.Editable = lbenable
        loUsrSpecDetails.grVwRejectionDetails.OptionsBehavior.Editable = lbenable
        loUsrSpecDetails.grVwRejectionReason.OptionsBehavior.Editable = lbenable

        loUsrJVDetails.grVwVelnedexBankDetails.OptionsBehavior.Editable = lbenable
        loUsrJVDetails.grVwJVfirmexch.OptionsBehavior.Editable = lbenable

        loUsrLDDetails.grVwldsubbrk1and2.OptionsBehavior.Editable = lbenable
        loUsrLDDetails.grVwldsubbrk3and4.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = lbenable
        loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = lbenable

        loUsrMultiFirm.grvwmfotherdet.OptionsBehavior.Editable = lbenable

        loUsrMultiFirm.grVwMFUserDefine.OptionsBehavior.Editable = lbenable

        loUsrSpecDetails.grVwUTISAdetails.OptionsBehavior.Editable = lbenable

        loUsrDalveZoDet.grvwRgrBankDetails.OptionsBehavior.Editable = lbenable
        loUsrStockHolding.GrVwBankChgDet.OptionsBehavior.Editable = lbenable
        ' Under Option Compare Text this string comparison ignores case, so an account type of
        ' "cl" also matches. The RowCount check means the lock is applied only when the bank grid
        ' holds rows; with an empty grid the column keeps its previous AllowEdit.
        If CommonGlobals.gobjParameters(16) = "3001" And CommonGlobals.gstrAccountType = "CL" Then
            If loUsrLDDetails.grVwldbankdetails.RowCount > 0 Then
                ' Only the ACCTYPENAME column stays read-only, while the other bank detail columns
                ' follow lbenable. Nothing in this method sets AllowEdit back to True, so the
                ' column stays locked through later enable calls.
                loUsrLDDetails.grVwldbankdetails.Columns("ACCTYPENAME").OptionsColumn.AllowEdit = False
            End If
        End If
    End Sub
End Class
