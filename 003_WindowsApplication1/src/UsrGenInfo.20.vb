' Event handlers of the client general-info page that read and drive shared state on
' ClientMasterForm, chiefly its clientmode flag and its loUsrKRADetails page. In edit mode, the
' reload button rebuilds the whole client form from a saved general-info file: it checks that the
' client has a file id and that the file exists, resets every page and grid, deserialises into
' this control, and then reruns the dependent-field logic. The cancel and country handlers adjust
' other controls as the user edits. Option Compare Text makes every string comparison here
' case-insensitive, including the mode and "Others" checks.
Option Compare Text
Imports DevExpress.XtraTreeList
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository.MaskSettings
Imports System.Runtime.InteropServices
Imports Colors = System.Drawing.Color
Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Disable System and Load events & Move Cursor"

    ''' <summary>
    ''' Only in edit mode does cancelling re-enable the confirm button; in any other mode its state
    ''' is left unchanged.
    ''' </summary>
    Private Sub Btncanceldummyrecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btncanceldummyrecord.Click
        If (ClientMasterForm.clientmode = "E") Then
            Btnconfirmdummyrecord.Enabled = True
        End If
    End Sub

#End Region

#Region "BUTTON EVENTS"

    Private Sub btngenreloaddata_Click(sender As Object, e As EventArgs) Handles btngenreloaddata.Click
        Try
            ' Reload works only in edit mode; an empty mode and every other mode return before
            ' anything on the form is touched.
            If ClientMasterForm.clientmode = "" Then
                Exit Sub
            ElseIf ClientMasterForm.clientmode <> "E" Then
                Exit Sub
            End If
            Dim filepath As String = String.Empty
            ' FileUid returns an Object: a Boolean False means the client's details are
            ' incomplete, and any other value is used as the file id.
            Dim flag As Object = ClientMasterForm.FileUid()
            If flag.Equals(False) Then
                Dim msgResult As DialogResult = ShowMessage("Incomplete Information In Client", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, ClientMasterForm)
                Exit Sub
            End If
            ' The path is StartupPath, then the backup folder, then the uid directly followed by
            ' the GenInfo suffix, so a uid of 123 gives a file named 123 plus that suffix.
            filepath = Application.StartupPath & "\" & GetFolderName(StringConstants.IntBackup) & "\" & ClientMasterForm.FileUid() & StringConstants.GenInfo
            ' The existence check comes before any clearing, so a missing backup leaves the
            ' current entries untouched.
            If Not IO.File.Exists(filepath) Then
                XtraMessageBox.Show("No Record Found!", StringConstants.Caption)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Every page and the CDSL and NSDL grids are reset before DeSerialise, so loading
            ' starts from the state these calls leave rather than from the current entries.
            ClientMasterForm.ClearGrids()
            ClientMasterForm.setcontrol(StringConstants.GenInfoPage1)
            ClientMasterForm.setcontrol(StringConstants.GenInfoPage2)
            ClientMasterForm.setcontrol(StringConstants.FamilyTree)
            ClientMasterForm.setcontrol(StringConstants.PhysicallyHandicapped)
            ClientMasterForm.setcontrol(StringConstants.Assets)
            ClientMasterForm.setcontrol(StringConstants.MemberOfExchange)
            ClientMasterForm.setcontrol(StringConstants.IncomeDetails)
            ClientMasterForm.setcontrol(StringConstants.OtherInfo)
            ClientMasterForm.setcontrol(StringConstants.RiskDisclosure)
            ClientMasterForm.setcontrol(StringConstants.BankDetails)
            ClientMasterForm.setcontrol(StringConstants.DPDetails)
            ClientMasterForm.setcontrol(StringConstants.BroBrnachDetails)
            ClientMasterForm.setcontrol(StringConstants.TradingAcc)
            ClientMasterForm.setcontrol(StringConstants.StockBroking)
            ClientMasterForm.setcontrol(StringConstants.Fno)
            ClientMasterForm.setcontrol(StringConstants.ComCurrecy)
            ClientMasterForm.setcontrol(StringConstants.Debudtit)

            ClientMasterForm.setCDSLGrids(StringConstants.Account)
            ClientMasterForm.setCDSLGrids(StringConstants.bank)
            ClientMasterForm.setCDSLGrids(StringConstants.ClntBnk)
            ClientMasterForm.setCDSLGrids(StringConstants.DP)
            ClientMasterForm.setCDSLGrids(StringConstants.ClntDP)
            ClientMasterForm.setCDSLGrids(StringConstants.IdDet)
            ClientMasterForm.setCDSLGrids(StringConstants.NomineeInfo)
            ClientMasterForm.setCDSLGrids(StringConstants.Nominee)
            ClientMasterForm.setCDSLGrids(StringConstants.NomTrustDet)
            ClientMasterForm.setCDSLGrids(StringConstants.ClntAuthPerson)

            ClientMasterForm.setNSDLGrids(StringConstants.TradingSlots)
            ClientMasterForm.setNSDLGrids(MasterNames.Nominee)
            ClientMasterForm.setNSDLGrids(MasterNames.NomineeDetails)
            ClientMasterForm.setNSDLGrids(StringConstants.AssetsHoldType)

            ' The uid Object is converted with CStr to name the saved data under the startup path
            ' that fills this control.
            CCMFormSerialise.DeSerialise(Me, Application.StartupPath, CStr(ClientMasterForm.FileUid()))
            ' Values set in code do not raise Validated, so these handlers are called directly to
            ' apply their dependent logic to the loaded values.
            ctxtGenfirstname_Validated(ctxtGenfirstname, e)
            ClientMasterForm.loUsrLDDetails.CLDCCM_validatedate(ClientMasterForm.loUsrLDDetails.ddpldsubbrokvaliddate, e)
            ClientMasterForm.loUsrKRADetails.lefhkracorraddresscountry.Enabled = False
            ClientMasterForm.loUsrKRADetails.lefhkrapfrcountry.Enabled = False
            ' RTrim drops trailing spaces before comparing, so a padded "Others" still enables the
            ' free-text state; any other state clears and locks it.
            If (RTrim(ClientMasterForm.loUsrKRADetails.lefhkrapfrstate.Text) = StringConstants.Others) Then

                ClientMasterForm.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = True

            Else

                ClientMasterForm.loUsrKRADetails.ctxtfhkrapfrstateother.Text = ""

                ClientMasterForm.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = False

            End If

            If (RTrim(ClientMasterForm.loUsrKRADetails.lefhkracorraddressstate.Text) = StringConstants.Others) Then

                ClientMasterForm.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = True

            Else

                ClientMasterForm.loUsrKRADetails.ctxtfhkracorrstateother.Text = ""

                ClientMasterForm.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = False

            End If
            Me.Cursor = Cursors.Arrow
            ' The reload button stays disabled after a successful load, so the backup cannot be
            ' loaded twice in a row.
            btngenreloaddata.Enabled = False

        Catch ex As Exception
            ' The cursor is restored here too, because an exception skips the reset on the success
            ' path.
            Me.Cursor = Cursors.Arrow
            ErrorLogger(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtGencorrecountry_Validated(sender As Object, e As EventArgs) Handles ctxtGencorrecountry.Validated
        If ClientMasterForm.clientmode = "" Then Exit Sub

        ' sender is used late-bound, so this handler relies on the raising control exposing
        ' Cells.Key and Label.
        If Not ClientMasterForm.ValidateEntry("GenInfoPage2.corrcountry.Text", CStr(sender.Cells.Key), sender.Label, "", "") Then
            Exit Sub
        ElseIf chkInstitutionClient.Checked = False Then
            ' A key equal to StringConstants.Zero sets the KRA correspondence country to India and
            ' locks it; any other key unlocks the country and resets nationality to "0" with the
            ' text Others.
            If sender.Cells.Key = StringConstants.Zero Then
                ClientMasterForm.loUsrKRADetails.lefhkracorraddresscountry.EditValue = StringConstants.Katex91
                ClientMasterForm.loUsrKRADetails.lefhkracorraddresscountry.Text = StringConstants.India

                ClientMasterForm.loUsrKRADetails.lefhkracorraddresscountry.Enabled = False
            Else
                ClientMasterForm.loUsrKRADetails.lefhkracorraddresscountry.Enabled = True
                ClientMasterForm.loUsrKRADetails.lefhkranationality.EditValue = "0"
                ClientMasterForm.loUsrKRADetails.lefhkranationality.Text = StringConstants.Others
            End If
        End If
    End Sub
#End Region

End Class
