' A user control that, on load, fills its lookup editors and shows any earlier rejection reason
' for the profile group. Nationality, occupation and residential status come from the ekycdata
' object over the connection held by frmEKYCVerification, each inside a
' checkconnection(True)/checkconnection(False) pair. Flag, gender, prefix and marital status lists
' come from fixed dictionaries. It then locks the control except for the reject checkbox, builds
' the LocationTrio reason editor, and copies in the reason from rejection rows whose group is
' "01". Option Compare Text makes string "=" case-insensitive here.
Option Compare Text
Imports LDCCMLIB.WindowsApplication1.CustomControls

Public Class usrAcEkycProfile
    ''' <summary>
    ''' Stays Nothing until Load creates it, so callers that use TxtEditReason before the control
    ''' loads get Nothing.
    ''' </summary>
    Public moLocCombo As LocationTrio = Nothing
    Dim loEKyc_Entity As New newekyc.newekycdata()
    ''' <summary>
    ''' Supplies the three database-backed lookup tables used in Load.
    ''' </summary>
    Dim loEkyc_data As New ekyc.ekycdata
    Private Sub usrAcEkycProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim loDt_temp As New DataTable
        ' Binding and column setup run only while no data source is set, so the columns are not
        ' added a second time.
        If leKycNationality.Properties.DataSource Is Nothing Then
            With leKycNationality
                ' The fetch sits between checkconnection(True) and checkconnection(False); keep
                ' new queries inside such a pair.
                checkconnection(True)
                loDt_temp = loEkyc_data.getNationality(frmEKYCVerification.oLdcon, True)
                checkconnection(False)
                .Properties.DataSource = loDt_temp
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim loLuColumn_location As Integer
                ' The "Key" and "value" field names must match the columns of the returned table.
                ' DisplayMember and ValueMember below refer to these same names.
                loLuColumn_location = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Key", 20, "Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("value", 20, "Nationality"))
                .Properties.DisplayMember = "value"
                .Properties.ValueMember = "Key"
                ' The code column stays hidden, so the popup lists only names while EditValue
                ' holds the code.
                .Properties.Columns.Item("Key").Visible = False
                ' The text box is hidden, so a value is picked from the popup, which opens on one
                ' click and closes on Space, rather than typed.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If
        ' The table already handed to the editor stays bound; only the local reference is cleared.
        loDt_temp = Nothing
        If leOccupation.Properties.DataSource Is Nothing Then
            With leOccupation
                checkconnection(True)
                loDt_temp = loEkyc_data.getKraOccupation(frmEKYCVerification.oLdcon, "", True, True)
                checkconnection(False)
                .Properties.DataSource = loDt_temp
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim loLuColumn_location As Integer
                ' Here the fields are "codeKey" and "codeValue", and the "" argument is passed to
                ' getKraOccupation as is.
                loLuColumn_location = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codeKey", 20, "Code"))
                loLuColumn_location = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codeValue", 20, "Occupation Classification"))
                .Properties.DisplayMember = "codeValue"
                .Properties.ValueMember = "codeKey"
                .Properties.Columns.Item("codeKey").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If
        loDt_temp = Nothing

        If leResidentialStatus.Properties.DataSource Is Nothing Then
            With leResidentialStatus
                checkconnection(True)
                loDt_temp = loEkyc_data.getResidentialstatus(frmEKYCVerification.oLdcon, True)
                checkconnection(False)
                .Properties.DataSource = loDt_temp
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' This table uses "Code" and "CodeValue" as its field names.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 20, "Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CodeValue", 20, "Status"))
                .Properties.DisplayMember = "CodeValue"
                .Properties.ValueMember = "Code"
                .Properties.Columns.Item("Code").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If

        ' A dictionary binds as key/value pairs, so "Key" and "Value" name the pair properties.
        ' Choosing FATHER sets EditValue to "F". Add throws if a key is repeated.
        Dim loDcfatherSpouseflag As New Dictionary(Of String, String)
        loDcfatherSpouseflag.Add("F", "FATHER")
        loDcfatherSpouseflag.Add("S", "SPOUSE")
        leFatherSpouseFlag.Properties.DisplayMember = "Value"
        leFatherSpouseFlag.Properties.ValueMember = "Key"
        leFatherSpouseFlag.Properties.DataSource = loDcfatherSpouseflag

        Dim loDcgender As New Dictionary(Of String, String)
        loDcgender.Add("F", "FEMALE")
        loDcgender.Add("M", "MALE")
        loDcgender.Add("T", "TRANSGENDER")
        leGender.Properties.DisplayMember = "Value"
        leGender.Properties.ValueMember = "Key"
        leGender.Properties.DataSource = loDcgender

        ' The father/spouse prefix and the name prefix each get their own dictionary with the same
        ' five entries.
        Dim loDcprefix As New Dictionary(Of String, String)
        loDcprefix.Add("CAPT.", "CAPT.")
        loDcprefix.Add("DR.", "DR.")
        loDcprefix.Add("M/S.", "M/S.")
        loDcprefix.Add("MR.", "MR.")
        loDcprefix.Add("MRS.", "MRS.")
        lefatherspouseprefix.Properties.DisplayMember = "Value"
        lefatherspouseprefix.Properties.ValueMember = "Key"
        lefatherspouseprefix.Properties.DataSource = loDcprefix


        Dim loDcprefix_1 As New Dictionary(Of String, String) ' Name prefix begin
        loDcprefix_1.Add("CAPT.", "CAPT.")
        loDcprefix_1.Add("DR.", "DR.")
        loDcprefix_1.Add("M/S.", "M/S.")
        loDcprefix_1.Add("MR.", "MR.")
        loDcprefix_1.Add("MRS.", "MRS.")
        leNamePrefix.Properties.DisplayMember = "Value"
        leNamePrefix.Properties.ValueMember = "Key"
        leNamePrefix.Properties.DataSource = loDcprefix_1

        ' Only single and married are offered, stored as "S" or "M".
        Dim loDtMaritalStatus As New Dictionary(Of String, String)
        loDtMaritalStatus.Add("S", "SINGLE")
        loDtMaritalStatus.Add("M", "MARRIED")

        leMaritalStatus.Properties.DisplayMember = "Value"
        leMaritalStatus.Properties.ValueMember = "Key"
        leMaritalStatus.Properties.DataSource = loDtMaritalStatus

        ' The checkbox is re-enabled after this call, so it stays editable even if the call locks
        ' it along with the rest of the control.
        LD_ReadOnly_ekyc(Me, True)
        chkRejectprofile.Enabled = True
        chkRejectprofile.ReadOnly = False
        ' The reason editor is created inside the reject layout controls, and the loop below
        ' writes into it.
        moLocCombo = New LocationTrio(LayCtrlProfileReject, LatCtrlItemRemark)
        If frmEKYCVerification.lorejectiondetail.Rows.Count > 0 Then
            ' Every matching row overwrites the text, so the last match wins. With groups "01",
            ' "02", "01", the reason comes from the third row. With no match, the text is left as
            ' it was.
            For i_Reject As Integer = 0 To frmEKYCVerification.lorejectiondetail.Rows.Count - 1
                If frmEKYCVerification.lorejectiondetail.Rows(i_Reject)("CDPREJ_CTLGRP").ToString.Trim = "01" Then
                    moLocCombo.TxtEditReason.Text = frmEKYCVerification.lorejectiondetail.Rows(i_Reject)("CDPREJ_DESC").ToString.Trim
                End If
            Next
        End If

    End Sub

End Class
