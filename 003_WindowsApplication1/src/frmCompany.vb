''' <summary>
''' Company Information (mnCompany): no file held this screen. It shows the signed-in company's details that the
''' login read from TBLCOMPANY into gCompanyinfo, and on closing gives back the menu items its handler disabled.
''' </summary>
Public Class frmCompany
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The captions of gCompanyinfo's values, in the order frmLogin's SetCompany adds them.</summary>
    Private Shared ReadOnly Captions As String() = {"Company Name", "Address 1", "Address 2", "Address 3", "State", "City", "Pin",
        "Telephone", "Fax", "E-mail", "SEBI Number", "IT PAN Number", "ST Reg. Number", "ST Reg. Date", "Website", "Company Code"}

    Public Sub New()
        Text = "Company Information"
        Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        For i = 0 To Captions.Length - 1
            table.Controls.Add(New DevExpress.XtraEditors.LabelControl With {.Text = Captions(i)}, 0, i)
            table.Controls.Add(New DevExpress.XtraEditors.TextEdit With {.Name = "txt" & i, .Width = 320,
                .Text = If(gCompanyinfo.Count > i, CStr(gCompanyinfo(i + 1)), ""), .ReadOnly = True}, 1, i)
        Next
        Controls.Add(table)
        ClientSize = New Size(480, 460)
    End Sub

    Private Sub frmCompany_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        With DirectCast(MdiParent, frmMenu)
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
        End With
    End Sub
End Class
