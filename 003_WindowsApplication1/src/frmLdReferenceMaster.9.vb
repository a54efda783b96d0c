' Partial form code that lazily fills the address-type and FATCA tax-residence lookup editors,
' limits name keys to letters, resets the grid font on focus and warns about future birth dates.
' Both lookup loaders read the shared oMaster field, so it must be set before their editors create
' handles; otherwise the error is caught, shown, and the editor stays empty. Option Compare Text
' makes the file's string comparisons case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.Utils.Serializing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

#Region "Variable Declaration"

    REM Database Layer
    Dim oMaster As clsMasterLookup

#End Region
    REM LOAD ADDRESS TYPE
    Private Sub leAddressType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAddressType.HandleCreated
        Dim msValueMember As String = ""
        Dim msDisplayMember As String = ""
        Try
            With sender
                ' The Nothing check makes setup run once; HandleCreated can fire again when a
                ' handle is recreated, and without it the two columns would be added twice.
                If .Properties.DataSource Is Nothing Then
                    msValueMember = oMaster.getAddresstype(gs_LanguageId, 1, gs_Type)
                    ' msDisplayMember is still empty here and is passed as is; the editor binds to
                    ' the DefaultView of the returned table.
                    .Properties.DataSource = clsGeneral.LoadLookUpMessages(msValueMember, Sch_Master, RefMaster_Code_Ref_No, RefMaster_Rsn_Cd_Ref_No(0), msDisplayMember, gs_Type).DefaultView
                    .Properties.PopupSizeable = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo(cValueMember, 8, LOOKUP_CODE))
                    .Properties.Columns.Add(New LookUpColumnInfo(cDisplayMember, 8, LOOKUP_MESSAGE))
                    .Properties.ValueMember = cValueMember
                    .Properties.DisplayMember = cDisplayMember
                    ' Only the code column shows in the popup, while DisplayMember still supplies
                    ' the text for the selected row.
                    .Properties.Columns(cDisplayMember).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End If
            End With
        Catch ex As Exception
            ' On failure the DataSource stays Nothing, so the next HandleCreated tries the whole
            ' setup again.
            clsLDCDC.ShowError(ex, Nothing)
        End Try
    End Sub


    REM KEYPRESS EVENT FOR ONLY ALPHABETS SPACE IN FIRST NAME , MIDDLE NAME AND LAST NAME
    Private Sub txtFirstName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' With no Handles clause, this runs only for controls attached by AddHandler. Letters,
        ' Backspace and Space pass; a key such as "3" or "-" gets Handled = True and is dropped.
        If Not Char.IsLetter(e.KeyChar) AndAlso Not e.KeyChar = Chr(Keys.Back) AndAlso Not e.KeyChar = Chr(Keys.Space) Then
            e.Handled = True
        End If
    End Sub


    REM SET DEFAULT FONT IN GRVWFIRMDETAILS
    Private Sub grVwFirmDetails_GotFocus(sender As Object, e As EventArgs) Handles grVwFirmDetails.GotFocus
        ' DefaultFont is shared by all appearance objects, so each focus resets the default for
        ' every control, not just this grid.
        AppearanceObject.DefaultFont = New System.Drawing.Font(FontName, 7.8!)
    End Sub


    Private Sub dtxtDateOfBirth_Validating(sender As Object, e As CancelEventArgs) Handles dtxtDateOfBirth.Validating
        Dim msgDOBerror As DialogResult
        Dim tday As Date
        tday = Today
        ' Today has no time part, so a date equal to today passes and only a later date, such as
        ' tomorrow, warns.
        If dtxtDateOfBirth.DateTime > tday Then
            ' OK keeps the date and lets focus move on; Cancel keeps focus in the field.
            msgDOBerror = XtraMessageBox.Show("Caution DOB Field Greater Than Today's Date.", "LD CCM - " & Text, MessageBoxButtons.OKCancel)
            If msgDOBerror = DialogResult.Cancel Then e.Cancel = True
            Exit Sub
        Else
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all five tax-residence editors; sender is whichever editor just got its
    ''' handle, and each is filled separately.
    ''' </summary>
    Private Sub leFatcaTaxResidence1_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaTaxResidence1.HandleCreated, leFatcaTaxResidence5.HandleCreated, leFatcaTaxResidence4.HandleCreated, leFatcaTaxResidence3.HandleCreated, leFatcaTaxResidence2.HandleCreated
        ' For the CDSC depository type all setup is skipped, so these editors stay without a
        ' DataSource.
        If gs_DpType = RefTypeCDSC Then GoTo LastPart
        Dim msValueMember, msDisplayMember As String
        msValueMember = "" : msDisplayMember = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                ' Unlike the address-type call, this passes an empty string as the third argument.
                msValueMember = oMaster.getFatcaIDtype(gs_LanguageId, 1, "", gs_Type)

                With sender
                    .Properties.DataSource = _
                    clsGeneral.LoadLookUpMessages( _
                    msValueMember, _
                    Sch_Master, _
                    RefMaster_Code_Ref_No, _
                    RefMaster_Rsn_Cd_Ref_No(0), _
                    msDisplayMember, gs_Type).DefaultView()

                    REM REM --- SET EDIT PROPERTIES ---
                    .Properties.PopupSizeable = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    REM   ADD COLUMNS AND CAPTIONS ---
                    .Properties.Columns.Add(New LookUpColumnInfo(cValueMember, 20, LOOKUP_CODE))
                    .Properties.Columns.Add(New LookUpColumnInfo(cDisplayMember, 20, LOOKUP_MESSAGE))
                    REM  SET KEY FIELDS ---
                    .Properties.ValueMember = cValueMember
                    .Properties.DisplayMember = cDisplayMember
                    REM  SET PROPERTIES ----
                    .Properties.Columns(cDisplayMember).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            clsLDCDC.ShowError(ex, Nothing)
        End Try
' Jump target for the CDSC skip; no code runs after it.
LastPart:
    End Sub

End Class
