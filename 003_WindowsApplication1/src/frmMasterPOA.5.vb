' Handles a form's edit, cancel and close toolbar events, and all three share the table dt, the
' mode string foption and the helpers LDcon and BtnBar. Edit and cancel both rely on dt and LDcon
' being assigned before the events fire. Edit switches to an editable mode, while cancel and close
' first ask for confirmation. Option Compare Text makes every string comparison here, including
' the Tag checks, case-insensitive.
Option Compare Text

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim BtnBar As LDToolBar
    Dim dt As DataTable
    Dim LDcon As LDcommonFunctions
    Dim foption As String
    Private MENU_NEW As Boolean

    Private Sub EditRecord() Handles Me.MenuEdit
        Dim menuKey, message As String
        Try
            menuKey = EncryptedText.Decode(5886100)
            message = ""
            ' When HasMenuAccess returns False the handler exits and leaves mode and controls
            ' unchanged.
            If Not HasMenuAccess(menuKey, message) Then
                Exit Sub
            End If

            ' Editing needs at least one loaded row; otherwise only a message box is shown.
            If dt.Rows.Count > 0 Then
                foption = EncryptedText.Decode(149407)
                LDcon.LD_EnableChange(Me, True)
                BtnBar.LD_EnableDisableToolBar(brMainMenu, EncryptedText.Decode(71262))
                For Each ocl As Object In brMainMenu.Items
                    ' Items whose tag matches neither value keep the state LD_EnableDisableToolBar
                    ' just gave them.
                    If ocl.Tag = EncryptedText.Decode(71298) Or ocl.Tag = EncryptedText.Decode(71289) Then ocl.Enabled = False
                Next
                ' These identifying fields stay disabled even though LD_EnableChange enabled the
                ' rest of the form.
                leDP.Enabled = False
                ctxtUniqueRef.Enabled = False
                ctxtMasterPOAID.Enabled = False
                chkConfWaived.Focus()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(EncryptedText.Decode(5886135), EncryptedText.Decode(1127371) & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub CloseForm() Handles Me.MenuClose
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(EncryptedText.Decode(1800114), EncryptedText.Decode(1127371) & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                MENU_NEW = True
                ' My.Forms returns the default frmMenu instance, creating it if none exists yet.
                With My.Forms.frmMenu
                    CType(.mnucompparameter, DevExpress.XtraBars.BarItem).Enabled = True
                    CType(.mnCompany, DevExpress.XtraBars.BarItem).Enabled = True
                    CType(.mnumandatory, DevExpress.XtraBars.BarItem).Enabled = True
                    CType(.mnuResetDisplay, DevExpress.XtraBars.BarItem).Enabled = True
                    CType(.cdslpoa, DevExpress.XtraBars.BarItem).Enabled = True
                End With

                Me.Close()
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub CancelEdit() Handles Me.MenuCancel
        Dim ocl As Object, tag As String
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(EncryptedText.Decode(1814868), EncryptedText.Decode(1127371) & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                foption = EncryptedText.Decode(68896)
                LDcon.LD_ClearControls(Me)
                LDcon.LD_EnableChange(Me, False)
                ' Every item is enabled except the one whose tag matches, which is disabled.
                For Each ocl In brMainMenu.Items
                    If ocl.Tag = EncryptedText.Decode(71280) Then
                        ocl.Enabled = False
                    Else
                        ocl.Enabled = True
                    End If
                Next
                ReccntAYS()

                ' When dt has no rows, the cleared form stays empty; otherwise the second column
                ' of the first row becomes the key for DisplayDetail.
                If dt.Rows.Count > 0 Then
                    DNFillDisplay.Enabled = True

                    tag = dt.Rows(0).Item(1).ToString
                    DisplayDetail(tag)
                End If
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
