Imports System.Windows.Forms
Imports Xunit

' The CTCL terminal master (FrmLDCTCLTerminal.2.2/.3.2).
Partial Public Class BranchTerminalTests
    ''' <summary>A new CTCL id activated with its disable and NCFM valid-upto dates left empty is stored with no such dates
    ''' (not the year 0001); it is deleted again.</summary>
    <Fact>
    Public Sub CtclTerminalWithEmptyOptionalDatesIsStoredWithoutThem()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim dates As Object = Nothing
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuLdCTCLTerminal")
                                     Toolbar(screen, "Add")
                                     Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "CmbFirmNumber").EditValue = "1"
                                     For Each box In {"cTxtLeasedLineID", "cTxtUserID", "cTxtAddress1", "cTxtAddress2", "cTxtAddress3", "cTxtContactPerson",
                                                      "cTxtAPSName", "cTxtAPSFatherName", "cTxtAPSResidential", "cTxtAPSAdderess1", "cTxtAPSAddress2",
                                                      "cTxtAPDPermanentAdd1", "cTxtPermanentAdd2", "cTxtAPDPermanentAdd3", "cTxtAPSCity", "cTxtAPDPermCity"}
                                         Field(Of Control)(screen, box).Text = box.Substring(4).ToUpperInvariant()
                                     Next
                                     For Each pin In {"cTxtPinCode", "cTxtAPDPincode", "cTxtAPDPermntPincode"}
                                         Field(Of Control)(screen, pin).Text = "400001"
                                     Next
                                     Field(Of Control)(screen, "cTxtTelephone").Text = "02212345678"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeCity").EditValue = "MUMBAI"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeCTCLState").EditValue = "MAHARASHTRA"
                                     Field(Of DevExpress.XtraEditors.DateEdit)(screen, "DtAPSDOF").DateTime = New Date(1980, 3, 5)
                                     Field(Of Control)(screen, "cTxtODCtclNo").Text = "100000000000003"
                                     Field(Of DevExpress.XtraEditors.DateEdit)(screen, "DtODAlloted").DateTime = New Date(2024, 4, 1)
                                     Toolbar(screen, "Save")
                                     dates = ActivationDates("100000000000003")
                                     ' The saved id is shown; it is deleted from all firms.
                                     Toolbar(screen, "Delete")
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.Equal("/", dates)
        Assert.Contains("Record Deleted Successfully", String.Join(vbLf, shown))
    End Sub

    ''' <summary>The Find dialog closed without a record picked leaves the screen as it was, with no error.</summary>
    <Fact>
    Public Sub CtclTerminalFindClosedWithoutAPickShowsNoError()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim before = "", after = ""
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuLdCTCLTerminal")
                                     before = Field(Of Control)(screen, "cTxtODCtclNo").Text
                                     Toolbar(screen, "Find")
                                     after = Field(Of Control)(screen, "cTxtODCtclNo").Text
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.StartsWith("Find : CTCL Terminal")), String.Join(vbLf, shown))
        Assert.True(shown.All(Function(m) m.StartsWith("Find : CTCL Terminal")), String.Join(vbLf, shown))
        Assert.Equal(before, after)
    End Sub

    ''' <summary>The stored disable and NCFM valid-upto dates of the id's activations, as "disable/validupto" (empty for none).</summary>
    Private Shared Function ActivationDates(id As String) As Object
        Dim table = OtherMastersTests.Rows("select coalesce(to_char(dctcliddisabledate, 'YYYY-MM-DD'), '') || '/' || coalesce(to_char(dncfmvalidupto, 'YYYY-MM-DD'), '') as d " &
                                           "from tblctclactivation where cctclidnoalloted = :p0", id)
        Return If(table.Rows.Count = 0, Nothing, table.Rows(0)("d"))
    End Function
End Class
