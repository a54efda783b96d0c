' Option Compare Text makes the string tests below case-insensitive, so "LEFHPN" matches "lefhpn".
' The form opens modal dialogs and uses their results. VerifyPAN runs the PAN verification dialog
' for one field and then rebuilds a combined code. setcommonbrowse builds a SQL query for customer
' names, encrypts it for one application name, and passes it to a browse dialog. Both methods log
' exceptions and do not rethrow them, so the caller always carries on.
Option Compare Text

Imports DevExpress.Tutorials
Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub VerifyPAN(ByVal lcfieldname As String)
        Try
            ' ShowDialog is modal and returns when the form closes, so the combined code below is
            ' built from the codes held after it is used.
            frmPanverification.SetParam(lcfieldname, lnMainAccount)
            frmPanverification.ShowDialog()

            ' All three branches store the same value: the first, second and third holder codes
            ' joined in that order. Any other field name leaves the text unchanged.
            If lcfieldname = "lefhpn" Then
                loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = goCDSLForm.loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue + goCDSLForm.loUsrCDSLDetails.leshcdslpanverificationcode.EditValue + goCDSLForm.loUsrCDSLDetails.lethcdslpanverificationcode.EditValue

            ElseIf lcfieldname = "lesh" Then
                loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = goCDSLForm.loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue + goCDSLForm.loUsrCDSLDetails.leshcdslpanverificationcode.EditValue + goCDSLForm.loUsrCDSLDetails.lethcdslpanverificationcode.EditValue

            ElseIf lcfieldname = "leth" Then
                loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = goCDSLForm.loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue + goCDSLForm.loUsrCDSLDetails.leshcdslpanverificationcode.EditValue + goCDSLForm.loUsrCDSLDetails.lethcdslpanverificationcode.EditValue
            End If

        Catch ex As Exception
            ' Passing Nothing logs the error without tying it to this form, unlike
            ' setcommonbrowse, which passes Me.
            LogException(ex, Nothing)
        End Try
    End Sub
    Friend Sub setcommonbrowse(Optional ByVal pcfieldname As String = "")   'Sup-230
        Try
            Dim loFrmComBrow As New FrmCommonBrowse
            Dim lcRetValue As String = ""

            lcRetValue = "SELECT CUSTNAME FROM MSAJAG.INVESMASTREMS "
            lcRetValue = lcRetValue & " left outer join tbl_custom_zensatro_udf "
            lcRetValue = lcRetValue & " on INVESMASTREMS.custcd=tbl_custom_zensatro_udf.custcd"
            ' A NULL nominee1, for example from a customer with no row in the joined table, is
            ' treated as an empty string here.
            lcRetValue = lcRetValue & " where COALESCE(tbl_custom_zensatro_udf.nominee1,'')='' and othername=''"
            lcRetValue = lcRetValue & " and othersurname=''"

            ' For EVTARIA, the random number follows a SQL line-comment marker, so it changes the
            ' query text without changing its result. The whole text is then encrypted, and the
            ' browse form receives only the encrypted query.
            If pcApplicationName = "EVTARIA" Then
                pcRandomNo = CStr(Rnd())
                lcRetValue = lcRetValue & " --" & pcRandomNo
                Logger.WriteLog(LogCategory.Debug, "************************* Start to getting Data" & lcRetValue)


                lcRetValue = CommonCryptoEngine.EncryptSql(lcRetValue, pcApplicationName)


                Logger.WriteLog(LogCategory.Debug, "************************* Data Achived " & lcRetValue)

            End If
            loFrmComBrow.pcBrowFormCap = "Common Browse"
            loFrmComBrow.Width = 100
            loFrmComBrow.pcBrowQuery = lcRetValue
            loFrmComBrow.mbmultivalue = True ' Sup-740
            Dim lres As DialogResult
            ' Manual start position is needed for the Location below to take effect.
            loFrmComBrow.StartPosition = FormStartPosition.Manual
            loFrmComBrow.Location = New Point(100, 200)
            lres = loFrmComBrow.ShowDialog(Me)
            ' The returned string is split on character 29, so each selected value becomes its own
            ' array element.
            Dim lcTempStr As String() = Split(loFrmComBrow.pcBrowRetString, ChrW(29), , vbTextCompare)


        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
End Class
