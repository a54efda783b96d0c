' Fills the firm selection on this form: setFirmName looks up firm numbers for the current tag,
' loads the active firms for that tag group and financial year, and binds one result set to both
' the grid control and the firm lookup combo. It also declares the form's private action events.
Imports CCMService.Entity
Imports TORVEDOR
Imports GOauth.Classes
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub setFirmName()

        Try
            Dim strMaxCustomer As String = ""
            Dim strFirmNumber As String = ""
            ' The firm numbers returned here are the filter passed into the active-firm load
            ' below.
            strMaxCustomer = clsFirmMaster.getALLFirmnumber(GTagValue, 1, glConfirmData)
            dsLoadFirm = TagFirmGroupData_Active(strMaxCustomer, GTagGroup, glFinyear, iptValue(0), strFirmNumber, glConfirmData)
            ' The same dsLoadFirm object feeds the grid and the combo, so both show the same rows.
            grConFirmNumber.DataSource = dsLoadFirm
            With CmbFirmName
                .Properties.DataSource = dsLoadFirm
                ' The combo displays FIRMNAME, but its selected value is the TAGFIRM column.
                .Properties.DisplayMember = "FIRMNAME"
                .Properties.ValueMember = "TAGFIRM"

            End With



        Catch ex As Exception
            ' A failure partway can leave the grid bound while the combo still holds its old
            ' source.
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Event Insert As InsertEventHandler
    Private Event Update As UpdateEventHandler
    Private Event Cancel As CancelEventHandler
    Private Event Delete As DeleteEventHandler
    Private Event Exit_Form As Exit_FormEventHandler
    Private Event AddGrid As AddGridEventHandler
    Private Event RemoveGrid As RemoveGridEventHandler
    Private Event Print As PrintEventHandler
End Class
