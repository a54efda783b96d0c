' Validates the PAN entered on the inward form and adds two small UI behaviours: a window-resize
' handler and an e-mail tooltip. On Validating, the PAN handler first checks its length and
' pattern and the entity character. It then runs NRI and duplicate lookups through queries built
' by pNewClientCode.getInward. It can also fill in the client code and run that field's validator.
' Option Compare Text makes every string comparison here case-insensitive, including the
' StrOprType and entity-type checks.
Option Compare Text

Imports CommonFunction
Imports TorveDor.clsMasterClientsetting
Imports System.Data
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports System.IO.File
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpellChecker
Imports DevExpress.SpellChecker
Imports System.Security
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports System.Windows.Forms
Imports CCMService
Imports CCMService.clsCommonClient
Imports System.ServiceModel
Imports DevExpress.XtraPdfViewer.Localization
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Model
Imports System.Resources
Imports DevExpress.Data.Mask
Imports DevExpress.CodeParser
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraPrinting.Native
Imports CCMService.clsLogin
Imports Oracle.ManagedDataAccess.Client
Imports ZENSATRO.ServiceInward
Imports DevExpress.CodeParser.Diagnostics
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraReports.UI
Imports DevExpress.Pdf.Native
Imports System.Net.Mime.MediaTypeNames
Imports DevExpress.DataProcessing
Imports System.Drawing.Imaging
Imports DevExpress.CodeParser.CodeStyle.Formatting.Rules
Imports System.Runtime.CompilerServices.RuntimeHelpers
Imports System.Data.SqlTypes

Imports System.Security.AccessControl
Imports DevExpress.Office.Utils
Imports DevExpress.DataAccess.Excel
Imports DevExpress.XtraRichEdit.Import.OpenDocument.OpenDocumentFormulas
Imports DevExpress.XtraEditors.Controls
Imports GarmeLio

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Current operation mode, compared against EOprType values; when it is empty the PAN validator
    ''' does nothing.
    ''' </summary>
    Dim StrOprType As String
    Dim pNewClientCode As TORVEDOR.clsMasterClientsetting

    ''' <summary>
    ''' Each failed check shows a message, sets e.Cancel and exits, so focus stays on the PAN box.
    ''' Later checks depend on earlier ones: the substrings assume the length test passed.
    ''' </summary>
    Private Sub ctxtInPanCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtInPAN.Validating
        Try
            Dim obj As New clsValidate

            Dim valmsg As String = String.Empty
            ' An unassigned (Nothing) StrOprType also equals "" in VB, so an uninitialised form
            ' skips validation.
            If StrOprType = "" Then
                Exit Sub
            End If
            ' The PAN is mandatory only in Add and AddWithDataCopy modes; other modes can leave it
            ' blank.
            If (StrOprType = EOprType.Add Or StrOprType = EOprType.AddWithDataCopy) AndAlso ctxtInPAN.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please Provide PAN Code ", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtInPAN.Focus()
                e.Cancel = True
                Exit Sub
            End If

            Dim custmvalidation As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule
            Dim responce As Boolean = False
            Dim strCode As String = "PanAlphaNumeric"
            Dim valMsg1 As String = "PanAlphaAlpheb"

            If StrOprType = "" Then Exit Sub

            ' A blank value is skipped unless the sending control is tagged "PAN".
            If sender.Tag <> "PAN" AndAlso sender.EditValue.ToString.Trim = "" Then
                Exit Sub
            End If

            ' Exactly 10 characters are required, which keeps the Substring calls below in range.
            If Len(sender.Text.Trim) < 10 Or Len(sender.Text.Trim) > 10 Then
                Dim a = XtraMessageBox.Show("Document Type Column should be exactly 10 count(PAN Number starts with DOCPANNo ", Me.Text)
                sender.Focus()
                e.Cancel = True
                Exit Sub
            End If

            ' Characters 1 to 5 are checked against the "PanAlphaAlpheb" rule code. For example,
            ' in "ABCDE1234F" that part is "ABCDE".
            responce = custmvalidation.Validate(sender, sender.Text.ToString.Substring(0, 5), valMsg1, "Pan should have AAAAA0000A format ", False)

            If responce Then
            Else
                Dim a = XtraMessageBox.Show("Please Enter Valid PAN Code (AAAAA0000A)", Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' Characters 6 to 9 ("1234" in the example) are checked against the "PanAlphaNumeric"
            ' rule code.
            responce = custmvalidation.Validate(sender, sender.Text.ToString.Substring(5, 4), strCode, "Pan should have AAAAA0000A format ", False)

            If responce Then
            Else
                Dim a = XtraMessageBox.Show("Please Enter Valid PAN Code (AAAAA0000A)", Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' The 10th character ("F" in the example) is checked against the same rule code as the
            ' first five.
            responce = custmvalidation.Validate(sender, sender.Text.ToString.Substring(9, 1), valMsg1, Me.Text, False)

            If responce Then
            Else
                XtraMessageBox.Show("Pan should have AAAAA0000A format", Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            Dim ent_type_new As String

            ' The 4th character (index 3) is taken as the entity-type code. In "ABCDE1234F" it is
            ' "D".
            ent_type_new = ctxtInPAN.Text.Substring(3, 1)

            ' The entity character must match one of the ten TPCODE.Former values; any other value
            ' cancels validation.
            If ent_type_new <> TPCODE.Former.partnership_firm And _
                ent_type_new <> TPCODE.Former.KARTA_huf And _
                ent_type_new <> TPCODE.Former.OTHER_trust_art_jud_order_wakf And _
                ent_type_new <> TPCODE.Former.LOCAL_AUTHORITY_panchayath And _
                ent_type_new <> TPCODE.Former.SOCIETY_registered_society And _
                ent_type_new <> TPCODE.Former.company And _
                ent_type_new <> TPCODE.Former.INDIVIDUAL_person And _
                ent_type_new <> TPCODE.Former.GOVT_government And _
                ent_type_new <> TPCODE.Former.Provident_Fund_Trust And _
                ent_type_new <> TPCODE.Former.JUDICIAL_pompany Then
                Dim a = XtraMessageBox.Show("Please Verify PAN ", Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' This block runs only when the document type's EDocCode column equals 1. A
            ' non-numeric value makes CDbl throw, and the Catch handles it.
            If CDbl(leInDocumentType.GetColumnValue(EDocCode).ToString.Trim) = 1 Then
                Dim strNRIflag2 As String = ""
                Dim dtdup2 As New DataTable
                ' Selector 15 looks the PAN up against the inward number; the first returned row's
                ' EPAN_NRI column drives the NRI warnings.
                strNRIflag2 = pNewClientCode.getInward(LoginUserCode, 15, ntxtInwardNo.Text.Trim, ctxtInPAN.Text.Trim, "", "", LoginCompCode)
                dtdup2 = CCMCOMMON.GetData_Table(strNRIflag2, LoginCompCode)

                If dtdup2.Rows.Count > 0 Then
                    ' A warning is given unless the account type is 2 and the stored NRI value
                    ' already contains CHARNRI.
                    If leInAccountType.EditValue <> 2 Or Not Convert.ToString(dtdup2.Rows(0)(EPAN_NRI)).Contains(CHARNRI) Then
                        ' When the company flag equals ESContrat, the warning only appears while
                        ' chkNRIflag is unchecked. It then exits without setting e.Cancel.
                        ' Otherwise the warning is followed by the NRI popup and validation
                        ' continues.
                        If CCMCOMMON.LoginComp(16) = Common.ESContrat Then
                            If dtdup2.Rows(0)(EPAN_NRI).ToString.Trim <> "" And Not chkNRIflag.Checked Then
                                Dim a = XtraMessageBox.Show("This PAN is Registered in our other company as an NRI PAN," + Convert.ToString(dtdup2.Rows(0)(EPAN_NRI)).Trim, "PAN Entry")
                                ctxtInPAN.Focus()
                                Exit Sub
                            End If
                        Else
                            If dtdup2.Rows(0)(EPAN_NRI).ToString.Trim <> "" Then
                                Dim a = XtraMessageBox.Show("This PAN is Registered in our other company as an NRI PAN," + Convert.ToString(dtdup2.Rows(0)(EPAN_NRI)).Trim, "PAN Entry")
                                DisplayNRIPopup(ctxtInPAN.Text.Trim)
                            End If
                        End If
                    End If
                End If
                ' This second lookup also uses the client code and runs only in plain Add mode,
                ' not in AddWithDataCopy.
                If StrOprType = EOprType.Add Then
                    Dim dtdup3 As New DataTable
                    strNRIflag2 = pNewClientCode.getInward(LoginUserCode, 12, "", ctxtInPAN.Text, ctxtInClientCode.Text.Trim, "", LoginCompCode)
                    dtdup3 = CCMCOMMON.GetData_Table(strNRIflag2, LoginCompCode)
                    If dtdup3 IsNot Nothing Then
                        If dtdup3.Rows.Count > 0 Then


                            If CCMCOMMON.LoginComp(16) = Common.ESContrat Then
                                If dtdup3.Rows(0)(EPAN_NRI).ToString.Trim <> "" And Not chkNRIflag.Checked Then
                                    Dim a = XtraMessageBox.Show("This PAN is Registered in our other company as an NRI PAN," + Convert.ToString(dtdup3.Rows(0)(EPAN_NRI)).Trim, "PAN Entry")
                                    ctxtInPAN.Focus()
                                    Exit Sub
                                End If
                            Else
                                If dtdup3.Rows(0)(EPAN_NRI).ToString.Trim <> "" Then
                                    XtraMessageBox.Show("This PAN is Registered in our other company as an NRI PAN," + Convert.ToString(dtdup3.Rows(0)(EPAN_NRI)).Trim, "PAN Entry")
                                End If
                            End If

                        End If
                    End If

                End If

            End If

            ' Not binds to the comparison before And. So this runs when the document type is not
            ' RAPNMPA and no client code has been entered yet.
            If Not leInDocumentType.Text.Trim = DocType.RAPNMPA And ctxtInClientCode.Text.Trim = "" Then
                Dim [cStr] As String

                [cStr] = pNewClientCode.getInward(LoginUserCode, 14, "", ctxtInPAN.Text.Trim, "", "", LoginCompCode)
                Dim objcls As New clsValidate

                ' The client code found for this PAN is written into the field. That field's
                ' validator then runs with the same sender and e, so a cancel there also cancels
                ' this PAN validation.
                Dim clientcode As String = objcls.GetRecord([cStr], CInt(LoginCompCode))
                ctxtInClientCode.Text = clientcode
                ctxtInClientCode_Validating(sender, e)
            End If

            ' When company flag 16 is "3", any match from selector 5 means the PAN already exists.
            ' The matching client codes are shown one per line and validation stops.
            If CCMCOMMON.LoginComp(16) = "3" Then
                Dim strPanDet As String = ""
                strPanDet = pNewClientCode.getInward(LoginUserCode, 5, "", ctxtInPAN.Text, "", "", LoginCompCode)
                Dim dtdup2 As DataTable
                ' Unlike the lookups above, this query goes straight through DBAccess with the
                ' form's DB credentials. valmsg receives the message output.
                dtdup2 = DBAccess.GetDataTable(strPanDet, DBUserID, DBPassword, DBSource(0), valmsg, LoginCompCode)
                If Not dtdup2 Is Nothing Then
                    If dtdup2.Rows.Count > 0 Then
                        strPanDet = ""

                        strPanDet = ("")
                        Dim strClientCode As String = ""
                        ' Upper bound of the loop: with 3 rows, noofrows is 2 and rows 0, 1 and 2
                        ' are appended.
                        Dim noofrows As Integer = dtdup2.Rows.Count - 1
                        For i As Integer = 0 To noofrows
                            strClientCode = strClientCode + dtdup2.Rows(i)("DUPCLTCODE").ToString() + vbCrLf

                        Next
                        Dim chk = XtraMessageBox.Show("PAN Already Exists" + vbCrLf + strClientCode, "Verfiy PAN")
                        ctxtInPAN.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions are passed to Results; e.Cancel keeps whatever value it had, so
            ' validation normally passes.
            Results(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When this form is maximised, the main form's logo and motto controls are sent behind other
    ''' controls. Normal and minimised states change nothing.
    ''' </summary>
    Private Sub frmInward_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                My.Forms.frmMain.PicApexLogo.SendToBack()
                My.Forms.frmMain.PnlCntrApexlogo.SendToBack()
                My.Forms.frmMain.lblapexMoto.SendToBack()
                My.Forms.frmMain.PnlApexMoto.SendToBack()
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            End If
        Catch ex As Exception
            Results(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' On hover the tooltip shows the full e-mail text, which may be wider than the box.
    ''' </summary>
    Private Sub ctxtInEmailID_MouseHover(sender As Object, e As EventArgs) Handles ctxtInEmailID.MouseHover
        Try
            ctxtInEmailID.ShowToolTips = True
            ctxtInEmailID.ToolTip = ctxtInEmailID.Text
        Catch ex As Exception
            Results(ex, Me)
        End Try
    End Sub
End Class
