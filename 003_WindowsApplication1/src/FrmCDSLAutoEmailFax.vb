
''' <summary>
''' The CDSL and NSDL automated e-mail screen (menu items mnuCDSLAutomateEmail and mnuNSDLAutomateEmail), which no
''' file declared. The program holds its help texts (CDSLAutomateEmail: DP code, client, name, e-mail) and the L&D
''' automated e-mail screen it is the depository side of, FrmLdAutomateEmail, whose layout, report grid and
''' toolbar it takes; it is written small: the depository the menu item gives names it, its help texts are the
''' CDSL ones, and closing it gives its own menu item back.
''' </summary>
Public Class FrmCDSLAutoEmailFax
    Inherits FrmLdAutomateEmail

    Private ReadOnly moDp As CCMDPBase.DpDetail

    Public Sub New(ByVal pDp As CCMDPBase.DpDetail)
        MyBase.New()
        moDp = pDp
        Text = If(String.IsNullOrEmpty(pDp.DpFormText), If(pDp.DpType = CCMDPBase.Depository.NSDL, "NSDL", "CDSL") & " Automate Email", pDp.DpFormText)
        ControlInfo.AssignControlInfo(Of CDSLAutomateEmail)(Me)
    End Sub

    ''' <summary>The menu item that opened it: the CDSL one, or the NSDL one for the NSDL depository.</summary>
    Private ReadOnly Property DpMenuItem As DevExpress.XtraBars.BarButtonItem
        Get
            Return If(moDp.DpType = CCMDPBase.Depository.NSDL, My.Forms.frmMenu.mnuNSDLAutomateEmail, My.Forms.frmMenu.mnuCDSLAutomateEmail)
        End Get
    End Property

    Private Sub FrmCDSLAutoEmailFax_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        DpMenuItem.Enabled = True
    End Sub
End Class
