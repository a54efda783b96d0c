' Sets up and guards a nominee-details form. The Load handler places the form at the screen's
' top-left corner and builds its toolbar. It then disables the PAN-verify buttons, nominee and
' guardian containers and tabs, and clears every delete checkbox. Next it hides only the menu item
' captioned as the authorise action. Finally it either picks a client from the PAN-verify table or
' shows the PAN selection group, depending on company flag 16. The Closing handler blocks closing
' unless bclosefrm is set, and refreshes configuration on every attempt.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LDToolBar As LDToolBar
    Dim LDcommonFunctions As LDcommonFunctions
    Dim dtpanverify As DataTable
    ''' <summary>
    ''' While this is False, FormClosing cancels every close request, so the form only closes after
    ''' it becomes True.
    ''' </summary>
    Dim bclosefrm As Boolean

    Friend WithEvents btnldshnompanverify As DevExpress.XtraEditors.SimpleButton

    Private Sub frmNomineeDetails_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Cancelling only stops the close; LD_RefreshConfiguration still runs whether the
            ' close went ahead or not.
            If Not bclosefrm Then
                e.Cancel = True
            End If
            LDCMN.LD_RefreshConfiguration()
        Catch ex As Exception
            LDCMN.LD_MessageBox(ex, Me)
        End Try
    End Sub

    Private Sub frmNomineeDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This call sits before the Try, so a failure here is not reported through LD_MessageBox.
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        Dim caption As String
        caption = ""
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = ImgBankMaster

            ' LD_ToolBar receives these six actions together with the menu and Bar2.
            Dim ar = New ArrayList
            Dim view As String = ""
            With ar
                .Add(vbaction.customized)
                .Add(vbaction.viewRigths)
                .Add(vbaction.AddRigths)
                .Add(vbaction.deleteRigths)
                .Add(vbaction.editRigths)
                .Add(vbaction.Renewrigths)
            End With
            LDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, ar)
            LDcommonFunctions.LD_EnableChange(Me, False)
            ' Each control is disabled by name and each delete checkbox is cleared, so the form
            ' opens with nothing marked for deletion.
            ctxtclientcode.Enabled = False
            btncdslnomineepanveri.Enabled = False
            btncdsl2ndnompanveri.Enabled = False
            btnldnomineepanverify.Enabled = False
            btnldshnompanverify.Enabled = False
            btnldthnompanverify.Enabled = False
            btncdsl3rdnompanveri.Enabled = False
            btncdslnmguardianpanveri.Enabled = False
            btncdsl2ndnmguarpanveri.Enabled = False
            btncdsl3rdnmguarpanveri.Enabled = False


            chkldfstnomdelete.Checked = False
            chkldfstnomguardelete.Checked = False
            chkldsndnomdelete.Checked = False
            chkldthnomdelete.Checked = False
            chkldsndnomguardelete.Checked = False
            chkldthnomguardelete.Checked = False
            chkcdslfhnmdelete.Checked = False
            chkcdslfhnmguardelete.Checked = False
            chkcdslshnmdelete.Checked = False
            chkcdslthnmdelete.Checked = False
            chkcdslshnmguardelete.Checked = False
            chkcdslthnmguardelete.Checked = False
            chknsdlfhnomdelete.Checked = False
            chknsdlshnomdelete.Checked = False
            chknsdlthnomdelete.Checked = False
            chknsdlfhnomguardelete.Checked = False
            chknsdlshnmguardelete.Checked = False
            chknsdlthnomguardelete.Checked = False
            grconcdslnominee.Enabled = False
            grconcdslnmguardian.Enabled = False
            ctxtidproofno.Enabled = False
            ctxtidprof2.Enabled = False
            ctxtidproof3.Enabled = False
            GrconnsdlNom.Enabled = False
            grconnsdlguar.Enabled = False
            grconldnom.Enabled = False
            grconldguar.Enabled = False
            tablcdslincap.Enabled = False
            Tabnsdlincap.Enabled = False
            For Each Item In brMainMenu.Items

                ' Option Compare Text makes this comparison ignore case. Only an item whose
                ' caption matches AuthRigths is hidden, and all others are forced visible.
                If Item.Caption = vbaction.AuthRigths Then
                    Item.Visible = False
                Else
                    Item.Visible = True
                End If

                Item.Tag = Item.Caption ' Temp save the original Caption

            Next
            cmdTransmit.Enabled = False
            WaitForm.Instance.TurnOFF = False
            ' If dtpanverify is Nothing, reading Rows throws and the Catch reports it. With rows
            ' present, the first row's first column picks the client, unless flag 16 equals
            ' "True"; because comparison ignores case, "true" counts too.
            If dtpanverify.Rows.Count > 0 Then
                If LDCMN.ldcompcode(16) <> "True" Then
                    LDClccode_select(dtpanverify.Rows(0).Item(0).ToString)
                End If
            End If

            ' The same flag that skipped the client selection above shows the PAN selection group,
            ' so the form takes exactly one of the two paths.
            If LDCMN.ldcompcode(16) = "True" Then
                grpPANselection.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                grpPANselection.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
            LDCMN.LD_RefreshConfiguration()
        Catch ex As Exception
            LDCMN.LD_MessageBox(ex, Me)
        End Try
    End Sub

End Class
