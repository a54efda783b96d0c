Imports System.Windows.Forms
Imports Xunit

' The NSDL SMS message details screen, driven with the POA half's helpers.
Partial Public Class CdslNsdlMastersTests

    ''' <summary>The NSDL SMS message details with "Save in CDSL" ticked: the CDSL procedure gets the edited message,
    ''' not the code's description.</summary>
    <Fact>
    Public Sub NsdlSmsMessageDetailsSavesTheEditedMessageInCdsl()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim original = PoaRows("select csmsmessage from zensatro.tblsmstype where nsmsoutputtype = '2'").Rows(0)(0)
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuNSDLSMSMessageDetails", "FrmNSDLSMSMessageDetails", shown)
            PoaClick(screen, "Browse", "Bank Detail Change")
            PoaClick(screen, "Edit")
            CType(PoaMember(screen, "ChkSaveInCDSL"), DevExpress.XtraEditors.CheckEdit).Checked = True
            PoaMember(screen, "MeMessage").Text = "Dear <CLIENTNAME>, your bank is now <BANKNAME>"
            PoaClick(screen, "Save", "Yes")
            Assert.Equal("Dear <CLIENTNAME>, your bank is now <BANKNAME>", CStr(PoaRows("select csmsmessage from dpcdsl.tblsmstype where nsmsoutputtype = '2'").Rows(0)(0)))
        Finally
            PoaLeave(menu, "mnuNSDLSMSMessageDetails")
            PoaRows("update zensatro.tblsmstype set csmsmessage = " & If(IsDBNull(original), "null", "'" & CStr(original).Replace("'", "''") & "'") & " where nsmsoutputtype = '2'")
        End Try
    End Sub

    ''' <summary>The NSDL SMS message details: while a message is being edited, a click on another row of the grid
    ''' leaves the edited code and the typed message on screen.</summary>
    <Fact>
    Public Sub NsdlSmsMessageDetailsGridClickDuringEditKeepsTheTypedMessage()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuNSDLSMSMessageDetails", "FrmNSDLSMSMessageDetails", shown)
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = PoaMember(screen, "grVwMessageDetails")
            PoaClick(screen, "Browse", "Bank Detail Change")
            PoaClick(screen, "Edit")
            PoaMember(screen, "MeMessage").Text = "Dear <CLIENTNAME>, still typing"
            grid.FocusedRowHandle = 1
            grid.FocusedRowHandle = 0
            Assert.Equal("2", PoaMember(screen, "cTxtSMSCode").Text)
            Assert.Equal("Dear <CLIENTNAME>, still typing", PoaMember(screen, "MeMessage").Text)
        Finally
            PoaLeave(menu, "mnuNSDLSMSMessageDetails")
        End Try
    End Sub

    ''' <summary>The NSDL region master finds a region whose code holds an apostrophe with Browse.</summary>
    <Fact>
    Public Sub NsdlRegionMasterFindsARegionCodeWithAnApostrophe()
        OtherMastersTests.LoggedInMenu()
        OtherMastersTests.Rows("insert into dpnsdl.tblromast (nfirmnumber, czocode, crocode, croname) values (1, 'ZN', 'R''N1', 'Quote Region')")
        Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
        Try
            opened = OtherMastersTests.Opened("mnuNSDLRegionMaster", "FrmNSDLRegionMaster")
            Dim screen = opened.Screen
            OtherMastersTests.Type(screen, "ctxtRegionName", "")
            Dim shown = Press(screen, "Browse", pick:=CStr(OtherMastersTests.Rows("select cdpid from dpnsdl.tblcompany where nfirmnumber = 1").Rows(0)(0)))
            Assert.Equal("R'N1", OtherMastersTests.Member(screen, "ctxtRegionCode").Text)
            Assert.True(OtherMastersTests.Member(screen, "ctxtRegionName").Text = "Quote Region", String.Join(" | ", shown))
        Finally
            If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
            OtherMastersTests.Rows("delete from dpnsdl.tblromast where crocode = 'R''N1'")
        End Try
    End Sub
End Class
