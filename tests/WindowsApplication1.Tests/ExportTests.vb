Imports System.Windows.Forms
Imports Xunit
Imports Masters = WindowsApplication1.Tests.OtherMastersTests

' The export screen frmexpdata as frmMenu opens it for the seeded user after the HO login.
' Only its layout and its own pieces (pcImpExpOption, the close and Escape handlers) are built: its load, toolbar and
' export routines are another program's (README), so no option fetches or writes a file here. Needs an X display.
Public Class ExportTests

    ''' <summary>Each export menu item opens the one export screen with its option and disables itself.</summary>
    <Theory>
    <InlineData("mnuPOAExport", "Export POA")>
    <InlineData("mnuexpnsdlmodclpoa", "NSDL POA Modification")>
    <InlineData("mnuRgClResponse", "Client Import Response")>
    <InlineData("mnuRgDPThirdPartyExp", "DP Third Party Export")>
    <InlineData("mnuidbiexport", "NORBENO Export")>
    <InlineData("mnuTestEmailRecordsList", "Test Email Records")>
    <InlineData("mnuUtiProductPermission", "UTI Product Permission")>
    <InlineData("mnucentralKYCexport", "Central KYC Export")>
    <InlineData("mnuRgDPModification", "DP Modified Export")>
    <InlineData("mnuEstamping", "Export E-Stamping")>
    <InlineData("mnuNachReport", "Nach Export")>
    <InlineData("mnuOmenesysPOAExport", "Export Omenesys POA")>
    <InlineData("mnuextrabrokexport", "Export Extra Brokerage")>
    <InlineData("mnuExpCDSLFront", "BO Details for CDSL Front-Office")>
    <InlineData("mnuexpCDSLBack", "BO Details for CDSL Back-Office")>
    <InlineData("mnuexpNSDLClientPoaMapping", "NSDL Client Poa Mapping Front-Office")>
    <InlineData("mnuexpNSDLFront", "BO Details for NSDL Front-Office")>
    <InlineData("mnuutiexport", "Asian CERC Export File")>
    <InlineData("mnuBSEUCCExport", "BSE UCC Export")>
    <InlineData("mnuNACHExportDetails", "NACH Export Details")>
    <InlineData("mnuNSEUCCExport", "NSE UCC Export")>
    <InlineData("mnuSIPclient", "SIP Client Details")>
    <InlineData("mnuSSLClientDetailsExport", "SSL Client Details Export")>
    <InlineData("mnuSSLSMSFileExport", "SMS File Export")>
    <InlineData("mnuStampDutyExport", "Stamp Duty Export")>
    <InlineData("mnuUTIExportUIDDetails", "UTI Aadhar Details")>
    <InlineData("mnuUTIcdslmodification", "UTI CDSL Modification")>
    <InlineData("mnuUTInsdlmodification", "UTI NSDL Modification")>
    Public Sub ExportScreenOpensFromItsMenuItemWithItsOption(item As String, theOption As String)
        Dim opened = Masters.Opened(item, "frmexpdata")
        Try
            Assert.False(opened.Button.Enabled)
            Assert.Equal(theOption, CStr(Masters.Member(opened.Screen, "pcImpExpOption")))
        Finally
            Masters.Leave(opened)
        End Try
    End Sub

    ''' <summary>A Branch login opens it too, its role check answered through the service.</summary>
    <Fact>
    Public Sub ExportScreenOpensForABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = Masters.Opened("mnuExpCDSLFront", "frmexpdata", branch:=True)
                Assert.False(opened.Button.Enabled)
                Assert.Equal("BO Details for CDSL Front-Office", CStr(Masters.Member(opened.Screen, "pcImpExpOption")))
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then Masters.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The KRA exports open only for the companies their handlers list (0002 is one); for the seeded company 0010 the
    ''' item does nothing.
    ''' </summary>
    <Theory>
    <InlineData("mnukraexportincdslformat", "KRA Details File Export")>
    <InlineData("mnukraexportinnsdlformat", "KRA Details File Export in NSDL Format")>
    <InlineData("mnukraexportindotexformat", "KRA Details File Export in DotEx Format")>
    Public Sub KraExportOpensOnlyForTheCompaniesItsHandlerLists(item As String, theOption As String)
        Dim menu = Masters.LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = Masters.Member(menu, item)
        Masters.Doing(Sub() button.PerformClick())
        Assert.True(button.Enabled)
        Assert.DoesNotContain(menu.MdiChildren, Function(f) f.GetType().Name = "frmexpdata" AndAlso Not f.IsDisposed)
        menu = Masters.LoggedInMenu(company:="0002")
        button = Masters.Member(menu, item)
        Masters.Doing(Sub() button.PerformClick())
        Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmexpdata" AndAlso Not f.IsDisposed)
        Assert.False(button.Enabled)
        Assert.Equal(theOption, CStr(Masters.Member(screen, "pcImpExpOption")))
        Masters.Leave((screen, button))
    End Sub

    ''' <summary>
    ''' The screen refuses to close until it is told it may; Escape, answered Yes, empties the grid and the record
    ''' counts, answered No leaves them.
    ''' </summary>
    <Fact>
    Public Sub EscapeAnsweredYesClearsTheGridAndCountsAndClosingIsRefused()
        Dim opened = Masters.Opened("mnuStampDutyExport", "frmexpdata")
        Dim screen = opened.Screen
        Try
            Dim grid As DevExpress.XtraGrid.GridControl = Masters.Member(screen, "grConMain")
            Dim total As Control = Masters.Member(screen, "lblTrec")
            Dim rows As New DataTable
            rows.Columns.Add("CCLIENTCODE")
            rows.Rows.Add("C001")
            Dim escape = Sub(answer As DialogResult) Masters.Doing(Sub() screen.GetType().GetMethod("frmexpdata_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {screen, New KeyEventArgs(Keys.Escape)}), answer)
            grid.DataSource = rows.DefaultView
            total.Text = "Total No. of Records  "
            escape(DialogResult.No)
            Assert.NotNull(grid.DataSource)
            escape(DialogResult.Yes)
            Assert.Null(grid.DataSource)
            Assert.Equal("", total.Text)
            screen.Close()
            Assert.False(screen.IsDisposed)
        Finally
            Masters.Leave(opened)
        End Try
    End Sub
End Class
