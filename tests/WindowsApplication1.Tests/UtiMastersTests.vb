Imports System.Windows.Forms
Imports Xunit
Imports Masters = WindowsApplication1.Tests.OtherMastersTests

' The UTI masters (group B-IDBI-UTI-masters) as frmMenu opens them for the seeded user after the HO login, driven
' through their own toolbars against the local database (db/start.sh, db/127_uti_masters.sql). Needs an X display.
Public Class UtiMastersTests

    ''' <summary>
    ''' One UTI master through its toolbar: add two records (each name one of its look-up's) and save each, find the
    ''' first again with Browse, change its name and save, export the grid to the spreadsheet window, delete the
    ''' second, exit.
    ''' </summary>
    <Theory>
    <InlineData("mnuutibank", "frmUtiBankMast", "ntxtBankCode", "ctxtBankName", "tblutibankmast", "nbankcode", "cbankname", "HDFC", "CANARA", "AXIS")>
    <InlineData("mnuuticitymast", "frmUtiCityMast", "ntxtUTICityCode", "ctxtUTICityName", "tbluticitymast", "ncitycode", "ccityname", "MUMBAI", "PUNE", "CHENNAI")>
    <InlineData("mnuuticountrymaster", "frmUtiCountryMast", "ntxtCountryCode", "ctxtCountryName", "tbluticountrymast", "ncountrycode", "ccountryname", "INDIA", "SINGAPORE", "JAPAN")>
    <InlineData("mnuutioccupation", "frmUtiOccuMast", "ntxtOccupationCode", "ctxtOccupationName", "tblutioccupationmast", "noccupationcode", "coccupationname", "SERVICE", "BUSINESS", "PROFESSIONAL")>
    <InlineData("mnuutistatemaster", "frmUtiStateMast", "ntxtStateCode", "ctxtStateName", "tblutistatemast", "nstatecode", "cstatename", "MAHARASHTRA", "KARNATAKA", "GOA")>
    <InlineData("mnuutitaxsubstatus", "frmUtiTaxStMast", "ntxtStatusCode", "ctxtStatusName", "tblutitaxstatusmast", "ntaxstatuscode", "ctaxstatusname", "INDIVIDUAL", "HUF", "PARTNERSHIP")>
    <InlineData("mnuUTISuspensionMaster", "frmUTISuspensionMaster", "ctxtSuspensionCode", "ctxtReason", "tblutisuspension", "csuspensioncode", "creason", "Death of holder", "Court order", "Death of sole holder")>
    Public Sub MasterAddsFindsModifiesExportsAndDeletesThroughItsToolbar(item As String, screenName As String, codeBox As String, nameBox As String, table As String,
                                                                      codeColumn As String, nameColumn As String, firstName As String, secondName As String, changedName As String)
        Dim opened = Masters.Opened(item, screenName)
        Dim screen = opened.Screen
        Try
            For Each row In {("11", firstName), ("12", secondName)}
                Masters.Click(screen, "Add")
                Masters.Type(screen, codeBox, row.Item1)
                Masters.Type(screen, nameBox, row.Item2)
                Dim saved = Masters.Click(screen, "Save")
                Assert.True(saved.Count = 2 AndAlso saved(1).Contains("Saved"), String.Join("|", saved))
            Next
            Dim stored = Masters.Rows($"select {nameColumn} from {table} where {codeColumn} in ('11', '12') order by {codeColumn}")
            Assert.Equal({firstName, secondName}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

            Masters.Click(screen, "Browse", pick:="11")
            Assert.Equal("11", CStr(Masters.Member(screen, codeBox).Text))
            Assert.Equal(firstName, CStr(Masters.Member(screen, nameBox).Text).Trim())

            Masters.Click(screen, "Edit")
            Masters.Type(screen, nameBox, changedName)
            Dim changed = Masters.Click(screen, "Save")
            Assert.True(changed.Count = 2 AndAlso changed(1).Contains("Updated"), String.Join("|", changed))
            Assert.Equal(changedName, CStr(Masters.Rows($"select {nameColumn} from {table} where {codeColumn} = '11'").Rows(0)(0)))

            Dim exported = Masters.Click(screen, "Excel")
            Assert.Contains(changedName, exported)

            Masters.Click(screen, "Browse", pick:="12")
            Masters.Click(screen, "Delete")
            Assert.Equal(0, Masters.Rows($"select 1 from {table} where {codeColumn} = '12'").Rows.Count)

            Masters.Click(screen, "Exit")
            Assert.True(screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            Masters.Leave(opened)
        End Try
    End Sub

End Class
