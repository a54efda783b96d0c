Imports System.Windows.Forms
Imports Xunit

' CDSL POA Modification (frmPOAmodification, group A2-KYC-modification) as frmMenu opens it for the seeded user after
' the HO login, driven through its own toolbar against the local database (db/start.sh,
' db/152_poa_modification.sql: client POA15201, a transmitted CDSL account with two holders, its first holder's
' master POA 2201000000000001 with that POA's signature). Needs an X display. The login, answering and toolbar
' helpers are OtherMastersTests', the FTP receiver AdminUtilitiesTests'.
Public Class PoaModificationTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase

    Private Shared Function Field(screen As Form, name As String) As Object
        Dim p = screen.GetType().GetProperty(name, Any)
        Return If(p IsNot Nothing, p.GetValue(screen), screen.GetType().GetField(name, Any).GetValue(screen))
    End Function

    Private Shared Function Grid(screen As Form, name As String) As DevExpress.XtraGrid.Views.Grid.GridView
        Return Field(screen, name)
    End Function

    Private Shared Function Cells(view As DevExpress.XtraGrid.Views.Grid.GridView, column As String) As String()
        Return Enumerable.Range(0, view.RowCount).Select(Function(r) CStr(view.GetRowCellValue(r, column)).Trim()).ToArray()
    End Function

    ''' <summary>The screen opened from its menu item, with client POA15201 picked in Browse.</summary>
    Private Shared Function OpenedWithClient() As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Dim opened = OtherMastersTests.Opened("mnuPOAmodification", "frmPOAmodification")
        Assert.Equal({"Browse : POA Modification"}, OtherMastersTests.Click(opened.Screen, "Browse", pick:="POA15201"))
        Return opened
    End Function

    ''' <summary>Browse lists the transmitted depository clients and shows the one picked: its details, its holders with
    ''' their master POAs, the POA fields of the first assignment and that master POA's signature.</summary>
    <Fact>
    Public Sub BrowseShowsTheClientsPoaDetails()
        Dim opened = OpenedWithClient()
        Dim screen = opened.Screen
        Try
            Assert.Equal({"POA15201", "KAVITA JOSHI", "1234567800015201", "1234567800015201"},
                         {Field(screen, "ctxtclientcode").Text, Field(screen, "ctxtClientName").Text, Field(screen, "ctxtCdslBoId").Text, Field(screen, "ctxtcdslpoaid").Text})
            Assert.Equal("CDSL Client", Field(screen, "leAcType").Text)
            Assert.Equal({"1 KAVITA JOSHI", "2 RAHUL M JOSHI"}, Enumerable.Zip(Cells(Grid(screen, "grvwcdslholder"), "NHOLDERNO"), Cells(Grid(screen, "grvwcdslholder"), "CCLIENTNAME"), Function(n, c) n & " " & c).OrderBy(Function(x) x))
            Dim poa = Grid(screen, "grvwcdslmasterpoa")
            Assert.Equal({"2201000000000001"}, Cells(poa, "CMASTERPOAID"))
            Assert.Equal({"Setup"}, Cells(poa, "CCDSLSTATUS"))
            Assert.Equal({"Y", "B", "01/04/2024", "POA GIVEN"},
                         {Field(screen, "ctxtcdslpoaoperatoracflag").Text, Field(screen, "ctxtcdslpoagpabpaflag").Text, Field(screen, "ddpcdslpoasetupdate").Text, Field(screen, "ctxtcdslpoaoremarks").Text})
            Dim sign = CType(Field(screen, "picCDSLPOASign"), DevExpress.XtraEditors.PictureEdit)
            Assert.Equal(Drawing.Color.Red.ToArgb(), New Drawing.Bitmap(sign.Image).GetPixel(0, 0).ToArgb())
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
