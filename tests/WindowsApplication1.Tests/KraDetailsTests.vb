Imports System.Windows.Forms
Imports Xunit

' The KRA modification screen (FrmKRADetails) as frmMenu opens it for the seeded user
' after the HO login, driven through its own toolbar. Needs an X display and the local database (db/start.sh).
Public Class KraDetailsTests

    Private Shared Function Opened() As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Return OtherMastersTests.Opened("mnuKRADetails", "FrmKRADetails")
    End Function

    Private Shared Sub Leave(opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem))
        If Not opened.Screen.IsDisposed Then OtherMastersTests.Leave(opened)
    End Sub

    ''' <summary>KRA Modification opens the screen, with no message, with the generated KRA tabs (disabled until Edit),
    ''' and disables its menu item.</summary>
    <Fact>
    Public Sub KraModificationOpensFromItsMenuItem()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = OtherMastersTests.Member(menu, "mnuKRADetails")
        Assert.Empty(OtherMastersTests.Doing(Sub() button.PerformClick()))
        Dim opened = (Screen:=menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmKRADetails"), Button:=button)
        Try
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
            Dim tabs = CType(OtherMastersTests.Member(opened.Screen, "XtraTabControl2"), DevExpress.XtraTab.XtraTabControl)
            Assert.Contains("Additional KRA Details", tabs.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage).Select(Function(p) p.Text))
            Assert.False(tabs.Enabled)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>Close asks first: No keeps the screen; Yes closes it and gives the menu item back.</summary>
    <Fact>
    Public Sub KraModificationClosesOnYesAndGivesItsMenuItemBack()
        Dim opened = KraDetailsTests.Opened()
        Try
            Assert.Equal({"Do You Want To Close ?"}, OtherMastersTests.Click(opened.Screen, "barbtnClose", DialogResult.No).ToArray())
            Assert.False(opened.Screen.IsDisposed)
            Assert.False(opened.Button.Enabled)
            Assert.Equal({"Do You Want To Close ?"}, OtherMastersTests.Click(opened.Screen, "barbtnClose", DialogResult.Yes).ToArray())
            Assert.True(opened.Screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>Delete (.2) needs the second or third holder ticked: with neither it says so.</summary>
    <Fact>
    Public Sub KraModificationDeleteAsksForAHolderFirst()
        Dim opened = KraDetailsTests.Opened()
        Try
            Dim delete = opened.Screen.GetType().GetMethod("BtnDelete_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Assert.Equal({"Please select atleat one option SH/TH"}, OtherMastersTests.Doing(Sub() delete.Invoke(opened.Screen, Nothing)).ToArray())
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>The KYC application's date and number are required: leaving either empty keeps the user in it; given,
    ''' the user may leave.</summary>
    <Fact>
    Public Sub KraModificationRequiresTheApplicationDateAndNumber()
        Dim opened = KraDetailsTests.Opened()
        Try
            For Each field In {"ddpfhkraappldt", "ctxtfhkraapplno"}
                Dim check = opened.Screen.GetType().GetMethod(field & "_Validating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Dim box = CType(OtherMastersTests.Member(opened.Screen, field), DevExpress.XtraEditors.BaseEdit)
                Dim leaving As New System.ComponentModel.CancelEventArgs()
                check.Invoke(opened.Screen, {box, leaving})
                Assert.True(leaving.Cancel, field)
                box.Text = If(field.StartsWith("ddp"), "01/04/2024", "KYC1001")
                leaving = New System.ComponentModel.CancelEventArgs()
                check.Invoke(opened.Screen, {box, leaving})
                Assert.False(leaving.Cancel, field)
            Next
        Finally
            Leave(opened)
        End Try
    End Sub
    ''' <summary>The holders' look-ups fill themselves as they are made, from the builders' queries (.8 to .13):
    ''' nationality, other nationality, PAN exemption category, company status, state, residence and document proofs,
    ''' political connection, PAN exemption, residential status and PAN copy.</summary>
    <Fact>
    Public Sub KraModificationLookupsListTheirChoices()
        Dim opened = KraDetailsTests.Opened()
        Try
            For Each pick In {"lefhkranationality=INDIAN", "leshkraothernationality=UNITED STATES OF AMERICA", "lefhkrapancategory=SIKKIM RESIDENT", "lefhkracompanystatus=PUBLIC LIMITED",
                             "lefhkrapfrstate=KARNATAKA", "lefhkraresproof=VOTER ID", "lefhkradocsubmproof=UTILITY BILL", "lefhkrapoliticalconn=POLITICALLY EXPOSED PERSON", "lefhkrapanID=PAN EXEMPTED",
                             "lefhkraresstatus=NON RESIDENT INDIAN", "lefhkrapancopyattached=Y"}
                Dim box = CType(OtherMastersTests.Member(opened.Screen, pick.Split("="c)(0)), DevExpress.XtraEditors.LookUpEdit)
                Dim unused = box.Handle
                Dim rows = CType(box.Properties.DataSource, DataView)
                Assert.True(rows IsNot Nothing AndAlso box.Properties.DisplayMember <> "", pick)
                Assert.Contains(pick.Split("="c)(1), rows.Cast(Of DataRowView).Select(Function(r) CStr(r(box.Properties.DisplayMember))))
            Next
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>The other nationality is for a holder without a nationality: leaving the nationality blank opens it,
    ''' choosing one closes it (.19).</summary>
    <Fact>
    Public Sub KraModificationOtherNationalityOnlyWithoutNationality()
        Dim opened = KraDetailsTests.Opened()
        Try
            Dim check = opened.Screen.GetType().GetMethod("lefhkranationality_Validating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim nationality = CType(OtherMastersTests.Member(opened.Screen, "lefhkranationality"), DevExpress.XtraEditors.LookUpEdit)
            Dim other = CType(OtherMastersTests.Member(opened.Screen, "lefhkraothernationality"), Control)
            check.Invoke(opened.Screen, {nationality, New System.ComponentModel.CancelEventArgs()})
            Assert.True(other.Enabled)
            nationality.Text = "INDIAN"
            check.Invoke(opened.Screen, {nationality, New System.ComponentModel.CancelEventArgs()})
            Assert.False(other.Enabled)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>Escape asks before it cancels a change; on OK the screen is read-only again, with the SH/TH delete
    ''' choices left open.</summary>
    <Fact>
    Public Sub KraModificationEscapeCancelsAChangeOnOk()
        Dim opened = KraDetailsTests.Opened()
        Try
            Dim keys = opened.Screen.GetType().GetMethod("FrmKRADetails_KeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim applNo = CType(OtherMastersTests.Member(opened.Screen, "ctxtfhkraapplno"), Control)
            applNo.Enabled = True
            Dim shown = OtherMastersTests.Doing(Sub() keys.Invoke(opened.Screen, {opened.Screen, New KeyEventArgs(Windows.Forms.Keys.Escape)}), DialogResult.OK)
            Assert.Equal({"Are you sure, You want to Cancel..."}, shown.ToArray())
            Assert.False(applNo.Enabled)
            Assert.True(CType(OtherMastersTests.Member(opened.Screen, "ChkSHDelete"), Control).Enabled)
        Finally
            Leave(opened)
        End Try
    End Sub
End Class
