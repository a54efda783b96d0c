' Part of the reference master form that loads the FATCA ID type lookup list the first time the
' lookup's handle is created and filters keystrokes in the EID number and citizenship boxes. The
' lookup list comes from clsmaster, is turned into a table by LDColumnName and is bound with KEY
' as value and VALUE as display text. Errors are shown through CCMCommonUT.ShowError.
Imports CCMService.Entity
Imports System.Net.Mail
Imports TORVEDOR
Imports TORVEDOR.mGlobal
Imports DevExpress.XtraCharts
Imports CCMService.Common

Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole


    ''' <summary>
    ''' Master lookup helper whose getFatcaIDtype result feeds the FATCA ID type list.
    ''' </summary>
    Dim clsmaster As TORVEDOR.clsMasterLookup

    Private Sub ctxtUniqueId_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtUniqueId.EditValueChanged

    End Sub


    Private Sub leFatcaIDType_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaIDType.HandleCreated
        Dim fNm As String = ""
        Dim sCAPFs As String = ""
        Try
            ' Loading only while DataSource is empty keeps a recreated handle from fetching again
            ' and adding the two columns a second time.
            If sender.Properties.DataSource Is Nothing Then
                fNm = clsmaster.getFatcaIDtype(CCMCommon.CCMCommonUT.gCompCode, 1, "", CCMCommon.CCMCommonUT.gUserCode)
                With sender
                    .Properties.DataSource = LDColumnName(fNm, CCMCommon.CCMCommonUT.gColumnType, CCMCommon.CCMCommonUT.gColumnFormat, CCMCommon.CCMCommonUT.gColumnFlags(0), sCAPFs, CCMCommon.CCMCommonUT.gUserCode).DefaultView
                    .Properties.PopupSizeable = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.KeyActionPager = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALUE", 20, "Description"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KEY", 20, "ID Type"))
                    .Properties.ValueMember = "KEY"
                    .Properties.DisplayMember = "VALUE"
                    ' The selected KEY is stored and VALUE is shown in the edit box, while the
                    ' popup lists only the ID Type column.
                    .Properties.Columns("VALUE").Visible = False
                End With
            End If
        Catch ex As Exception
            CCMCommon.CCMCommonUT.ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtEIDnumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtEIDnumber.KeyPress, ctxtcitizenship.KeyPress
        Try
            Dim clsValS As New clsValidate.CustomValidationRule
            Dim bValid As Boolean = clsValS.Validate(sender, e.KeyChar, sender.Properties.Mask, "", False)
            ' Setting the character to Chr(0) drops a keystroke that the validator rejects against
            ' the sender's mask.
            If bValid = False Then e.KeyChar = Chr(0)
        Catch ex As Exception
            CCMCommon.CCMCommonUT.ShowError(ex, Me)
        End Try
    End Sub
End Class
