''' <summary>
''' User Profile Setting (mnuUtiuserprofile): no file held this screen, and no piece names what it saves. CCMOracleProfile
''' holds its help texts, one per input, under the inputs' names: the profile name, the failed login attempts, the
''' password life, reuse time, reuse count, lock and grace times ('DEFAULT', 'UNLIMITED' or a number), the minimum
''' password length and whether concurrent sessions are allowed. The screen lays out those inputs, shows each one's help
''' text as the user enters it (ClsControlInfo joins CCMOracleProfile's fields to the controls by name), and on closing
''' gives back the menu items its handler disabled.
''' </summary>
Public Class FrmOracleProfile
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The inputs' captions and names, in CCMOracleProfile's order.</summary>
    Private Shared ReadOnly Inputs As String(,) = {{"Profile Name", "ctxtProfileNm"}, {"Failed Login Attempts", "cboeditFailLogAttempt"},
        {"Password Life Time", "cboeditPwdLifetime"}, {"Password Reuse Time", "cboeditPwdReusetime"}, {"Password Reuse Max", "cboeditPwdReuseMax"},
        {"Password Lock Time", "cboeditPwdLockTime"}, {"Password Grace Time", "cboeditPwdGraceTime"}, {"Minimum Password Length", "seMinPwdLength"},
        {"Concurrent Session", "togSwConcurrentSession"}}

    Private ReadOnly moControlInfo As New ClsControlInfo

    Public Sub New()
        Text = "User Profile Setting"
        Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        For i = 0 To Inputs.GetLength(0) - 1
            Dim input As Control
            Select Case Inputs(i, 1).Substring(0, 3)
                Case "cbo"
                    Dim combo As New DevExpress.XtraEditors.ComboBoxEdit
                    combo.Properties.Items.AddRange({"DEFAULT", "UNLIMITED"})
                    input = combo
                Case "seM" : input = New DevExpress.XtraEditors.SpinEdit
                Case "tog" : input = New DevExpress.XtraEditors.ToggleSwitch
                Case Else : input = New DevExpress.XtraEditors.TextEdit
            End Select
            input.Name = Inputs(i, 1)
            input.Width = 220
            table.Controls.Add(New DevExpress.XtraEditors.LabelControl With {.Text = Inputs(i, 0)}, 0, i)
            table.Controls.Add(input, 1, i)
        Next
        Controls.Add(table)
        ClientSize = New Size(420, 300)
    End Sub

    Private Sub FrmOracleProfile_Load(sender As Object, e As EventArgs) Handles Me.Load
        moControlInfo.SetControlInfo(Of CCMOracleProfile, CCMOracleProfile)(Me)
    End Sub

    Private Sub FrmOracleProfile_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        With DirectCast(MdiParent, frmMenu)
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuUtiuserprofile.Enabled = True
        End With
    End Sub
End Class
