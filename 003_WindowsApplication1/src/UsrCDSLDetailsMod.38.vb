' Fills a bank lookup once and keeps each of three "other relation" text boxes in step with its
' nominee relation lookup. Option Compare Text makes string tests here, such as the "OTHERS"
' check, ignore case.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports TORVEDOR.ZENSATROCommission

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leBSDAConsentMode_HandleCreated(sender As Object, e As EventArgs) Handles leBSDAConsentMode.HandleCreated
        Dim errors As String = ""
        Dim strEncryptedvalue As String = ""

        errors = "KEY1"

        With sender
            ' Returning when a data source is already bound means the list and its single column
            ' are set up only once, even if the handle is created again.
            If .Properties.DataSource IsNot Nothing Then Exit Sub
            ' When But2 is 1, the key passed on becomes the encrypted form of "KEY1STEP 1"
            ' followed by a random number; otherwise it stays "KEY1".
            If But2 = 1 Then


                Rdm = Rnd()
                errors = errors & "STEP 1" & Rdm
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Failure, "STEP 1" & errors)
                errors = CCMService.Common.CommonCryptoEngine.EncryptSql(errors, "ENCRYPTION_KEY")

            End If


            ' namebank is shown and searched by autocomplete, codebank is the stored value, and
            ' the list does not pop up while typing.
            .Properties.DataSource =
       DMS.GetLookUpTable(errors, ConnectionString, DbUserName, DbSchemas(0), strEncryptedvalue, But2).DefaultView
            .Properties.DisplayMember = "namebank"
            .Properties.ValueMember = "codebank"
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.PopupSizeable = False
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("namebank", 10, "namebank"))
        End With

    End Sub

    ''' <summary>
    ''' One handler serves all three relation lookups; the late-bound EditMode picks which text box
    ''' to change, and e.Cancel is never set, so focus is never held.
    ''' </summary>
    Private Sub lecdslnomrelation_Validating(sender As Object, e As CancelEventArgs) Handles lecdslnomrelation.Validating,
        lecdslshnomrelation.Validating, lecdslthnomrelation.Validating

        If sender.EditMode = "1" Then
            ' OTHERS unlocks and focuses the matching box; any other value locks it and clears its
            ' text, so switching away from OTHERS discards what was typed.
            If sender.EditValue = "OTHERS" Then
                Ctxtcdslnomotherrelation.ReadOnly = False
                Ctxtcdslnomotherrelation.Enabled = True
                Ctxtcdslnomotherrelation.Focus()
            Else
                Ctxtcdslnomotherrelation.Enabled = False
                Ctxtcdslnomotherrelation.ReadOnly = True
                Ctxtcdslnomotherrelation.Text = ""
            End If
        End If
        ' Modes 2 and 3 apply the same rule to the second and third nominee boxes; any mode
        ' outside 1 to 3 changes nothing.
        If sender.EditMode = "2" Then
            If sender.EditValue = "OTHERS" Then
                ctxt2ndNomOtherRelation.ReadOnly = False
                ctxt2ndNomOtherRelation.Enabled = True
                ctxt2ndNomOtherRelation.Focus()

            Else
                ctxt2ndNomOtherRelation.ReadOnly = True
                ctxt2ndNomOtherRelation.Enabled = False
                ctxt2ndNomOtherRelation.Text = ""
            End If
        End If
        If sender.EditMode = "3" Then
            If sender.EditValue = "OTHERS" Then
                ctxt3rdNomOtherRelation.ReadOnly = False
                ctxt3rdNomOtherRelation.Enabled = True
                ctxt3rdNomOtherRelation.Focus()
            Else
                ctxt3rdNomOtherRelation.ReadOnly = True
                ctxt3rdNomOtherRelation.Enabled = False
                ctxt3rdNomOtherRelation.Text = ""
            End If
        End If
    End Sub
End Class
