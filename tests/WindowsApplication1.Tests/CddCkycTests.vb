Imports System.Windows.Forms
Imports Xunit

' CDD Document Master, CDD Modification, CKYC Consent Setting and CKYC Data Reconcile as
' frmMenu opens them for the seeded user after the HO login, against the local database (db/start.sh,
' db/155_cdd_ckyc.sql). Needs an X display.
Public Class CddCkycTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' CDD Document Master through its toolbar: add two documents, find the first with Browse and change its
    ''' description, delete the second (sp_CDDDocumentMaster); Exit gives the menu item back.
    ''' </summary>
    <Fact>
    Public Sub DocumentMasterAddsFindsModifiesAndDeletes()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuCDDDocMaster", "frmCDDDocMaster", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            For Each doc In {("VOTER", "VOTER ID"), ("DL", "DRIVING LICENCE")}
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "ctxtDocCode", doc.Item1)
                OtherMastersTests.Type(screen, "ctxtDocDesc", doc.Item2)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, OtherMastersTests.Click(screen, "Save"))
            Next
            Dim stored = OtherMastersTests.Rows("select cdocdesc from tblclcdddocmast where cdoccode in (:a, :b) order by cdoccode", "VOTER", "DL")
            Assert.Equal({"DRIVING LICENCE", "VOTER ID"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

            Assert.Equal({"Browse : CDD Document Master Details"}, OtherMastersTests.Click(screen, "Browse", pick:="VOTER"))
            Assert.Equal("VOTER ID", OtherMastersTests.Member(Of Control)(screen, "ctxtDocDesc").Text)
            OtherMastersTests.Click(screen, "Edit")
            Assert.False(OtherMastersTests.Member(Of Control)(screen, "ctxtDocCode").Enabled)
            OtherMastersTests.Type(screen, "ctxtDocDesc", "ELECTION CARD")
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("ELECTION CARD", CStr(OtherMastersTests.Rows("select cdocdesc from tblclcdddocmast where cdoccode = :a", "VOTER").Rows(0)(0)))

            OtherMastersTests.Click(screen, "Browse", pick:="DL")
            Assert.Equal({"Do You Want To Delete", "Master Details Deleted Successfully"}, OtherMastersTests.Click(screen, "Delete"))
            Assert.Equal(0, OtherMastersTests.Rows("select 1 from tblclcdddocmast where cdoccode = :a", "DL").Rows.Count)

            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Click(screen, "Exit"))
            Assert.True(screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>On a Branch login CDD Document Master adds, finds and deletes a document through the service's host.</summary>
    <Fact>
    Public Sub DocumentMasterWorksThroughTheServiceOnABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuCDDDocMaster", "frmCDDDocMaster", branch:=True)
                Dim screen = opened.Screen
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "ctxtDocCode", "NREGA")
                OtherMastersTests.Type(screen, "ctxtDocDesc", "NREGA JOB CARD")
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, OtherMastersTests.Click(screen, "Save"))
                Assert.Equal({"Browse : CDD Document Master Details"}, OtherMastersTests.Click(screen, "Browse", pick:="NREGA"))
                Assert.Equal("NREGA JOB CARD", OtherMastersTests.Member(Of Control)(screen, "ctxtDocDesc").Text)
                Assert.Equal({"Do You Want To Delete", "Master Details Deleted Successfully"}, OtherMastersTests.Click(screen, "Delete"))
                Assert.Equal(0, OtherMastersTests.Rows("select 1 from tblclcdddocmast where cdoccode = 'NREGA'").Rows.Count)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>A code the master holds already is refused with the procedure's reason, and nothing is changed.</summary>
    <Fact>
    Public Sub DocumentMasterRefusesACodeItHolds()
        Dim opened = OtherMastersTests.Opened("mnuCDDDocMaster", "frmCDDDocMaster")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Add")
            OtherMastersTests.Type(screen, "ctxtDocCode", "PAN")
            OtherMastersTests.Type(screen, "ctxtDocDesc", "PERMANENT ACCOUNT")
            Assert.Equal({"Do You Want To Save", "Error: the code PAN already exists"}, OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("PAN CARD", CStr(OtherMastersTests.Rows("select cdocdesc from tblclcdddocmast where cdoccode = :a", "PAN").Rows(0)(0)))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>While a document is changed, a click on another document's row in the grid leaves the boxes alone: Save
    ''' keeps the typed description for the document being changed, and the other keeps its own.</summary>
    <Fact>
    Public Sub DocumentMasterKeepsTheChangedDocumentWhenAnotherRowIsClicked()
        Dim opened = OtherMastersTests.Opened("mnuCDDDocMaster", "frmCDDDocMaster")
        Dim screen = opened.Screen
        Try
            For Each doc In {("CDDEDIT1", "FIRST"), ("CDDEDIT2", "SECOND")}
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "ctxtDocCode", doc.Item1)
                OtherMastersTests.Type(screen, "ctxtDocDesc", doc.Item2)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, OtherMastersTests.Click(screen, "Save"))
            Next
            OtherMastersTests.Click(screen, "Browse", pick:="CDDEDIT1")
            OtherMastersTests.Click(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtDocDesc", "FIRST CHANGED")
            Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCDDDocMaster")
            ClickRow(grid, grid.LocateByValue("CDOCCODE", "CDDEDIT2"), 0)
            Assert.Equal("CDDEDIT1", OtherMastersTests.Member(Of Control)(screen, "ctxtDocCode").Text)
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, OtherMastersTests.Click(screen, "Save"))
            Dim stored = OtherMastersTests.Rows("select cdoccode || ':' || cdocdesc from tblclcdddocmast where cdoccode in (:a, :b) order by 1", "CDDEDIT1", "CDDEDIT2")
            Assert.Equal({"CDDEDIT1:FIRST CHANGED", "CDDEDIT2:SECOND"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Finally
            OtherMastersTests.Rows("delete from tblclcdddocmast where cdoccode in (:a, :b)", "CDDEDIT1", "CDDEDIT2")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' CKYC Consent Setting lists the fields with those needing consent ticked, and no other (the first row, stored N, too):
    ''' Save with no change keeps every consent as stored; a tick and an untick by a click on the rows' check boxes are
    ''' what Save keeps as Y and N.
    ''' </summary>
    <Fact>
    Public Sub ConsentSettingKeepsTheTickedFields()
        Dim consents = Function() OtherMastersTests.Rows("select ccolumncaption || ':' || cconsent from tblckycconsent order by 1").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
        OtherMastersTests.LoggedInMenu()
        OtherMastersTests.Rows("update tblckycconsent set cconsent = :a where ccolumncaption = :b", "N", "Applicant First Name")
        Dim stored = consents()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuCKYCConsentsetting", "frmCKYCConsentSetting", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            Assert.Equal({"Do You Want to Save", "Consent Setting Save Successfully"}, OtherMastersTests.Press(screen, "btnSave"))
            Assert.Equal(stored, consents())
            Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwConsent")
            For Each field In {"Mobile", "Gender"}
                ClickRow(grid, grid.LocateByValue("Field Name", field))
            Next
            Assert.Equal({"Do You Want to Save", "Consent Setting Save Successfully"}, OtherMastersTests.Press(screen, "btnSave"))
            Assert.Equal(stored.Select(Function(c) If(c = "Mobile:Y", "Mobile:N", If(c = "Gender:N", "Gender:Y", c))), consents())
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Press(screen, "btnExit"))
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Rows("update tblckycconsent set cconsent = case ccolumncaption when :a then 'N' else 'Y' end where ccolumncaption in (:b, :c, :d)", "Gender", "Gender", "Mobile", "Applicant First Name")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
    ''' <summary>Clicks a grid's row as the user does: on its check box (in the row's indicator), or in the cell of that shown column.</summary>
    Friend Shared Sub ClickRow(grid As DevExpress.XtraGrid.Views.Grid.GridView, rowHandle As Integer, Optional column As Integer = -1)
        Dim rows = grid.GridControl.Controls.OfType(Of DataGridView)().Single()
        Dim box = rows.GetCellDisplayRectangle(column, rowHandle, False)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, box.Right - 10, box.Top + box.Height \ 2, 0)
        For Each stage In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(stage, Any).Invoke(rows, {click})
        Next
    End Sub

    ''' <summary>Raises the editor's Validating, as leaving it after choosing a value does (the popup opened first, as the user opens it).</summary>
    Private Shared Function Choose(screen As Form, editor As String, value As Object, Optional answer As DialogResult = DialogResult.Yes) As List(Of String)
        Dim box = OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, editor)
        box.ShowPopup()
        box.ClosePopup()
        box.EditValue = value
        Return OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnValidating", Any).Invoke(box, {New System.ComponentModel.CancelEventArgs()}), answer)
    End Function

    ''' <summary>
    ''' CDD Modification: Refresh lists every CDD row linked to the PAN through common client numbers, however far; the
    ''' risk type chosen for the ticked rows records the category change and the next review (the seeded MED's 18 months for
    ''' an individual, 9 for a non-individual), PEP Y marks the PAN's own rows Y and the others C; Save sends the file by FTP and
    ''' sp_cmcddmodification keeps it.
    ''' </summary>
    <Fact>
    Public Sub CddModificationChangesTheRiskOfEveryLinkedPan()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuCddModification", "FrmCDDModification", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            OtherMastersTests.Type(screen, "cTxtPANNo", "AAAPC1551A")
            OtherMastersTests.Click(screen, "Refresh")
            Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "GrVwMain")
            Dim listed = Function(column As String) Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, column))).ToArray()
            Assert.Equal({"CD1551:AAAPC1551A", "CD1552:AAAPC1551A", "CD1552:AAAPC1552B", "CD1553:AAAPC1552B"},
                         Enumerable.Range(0, grid.RowCount).Select(Function(r) grid.GetRowCellValue(r, "ClientCode") & ":" & grid.GetRowCellValue(r, "PanNo")).OrderBy(Function(x) x).ToArray())
            OtherMastersTests.Click(screen, "Edit")
            OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkselectall").Checked = True
            Assert.Empty(Choose(screen, "LeRiskType", "MED"))
            Assert.Empty(Choose(screen, "LePEP", "Y"))
            Assert.All(listed("RiskType"), Sub(v) Assert.Equal("MED", v))
            Assert.All(listed("Old Risk Type"), Sub(v) Assert.Equal("CDDLOW", v))
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Click(screen, "Save")
                Assert.Single(ftp.Received)
            End Using
            Assert.Equal({"Do You Want To Save", "4 CDD Record(s) Modified"}, shown)
            Dim kept = OtherMastersTests.Rows("select ncommonclientnumber || ':' || cpannumber || ':' || crisktype || ':' || cpepflag || ':' || cpeppan || ':' || ccategorychangepanflag || ':' || coldrisktype || ':' || to_char(dnextreviewdate, 'YYYY-MM-DD') from tblclcdddetails where ncommonclientnumber between :a and :b order by 1", 1551, 1553)
            Dim due = Function(months As Integer) Today.AddMonths(months).ToString("yyyy-MM-dd")
            Assert.Equal({"1551:AAAPC1551A:MED:Y:AAAPC1551A:Y:CDDLOW:" & due(18), "1552:AAAPC1551A:MED:Y:AAAPC1551A:Y:CDDLOW:" & due(18),
                          "1552:AAAPC1552B:MED:C:AAAPC1551A:Y:CDDLOW:" & due(18), "1553:AAAPC1552B:MED:C:AAAPC1551A:Y:CDDLOW:" & due(9)},
                         kept.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
            Assert.Equal("CDDLOW", CStr(OtherMastersTests.Rows("select crisktype from tblclcdddetails where ncommonclientnumber = :a", 1554).Rows(0)(0)))
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Click(screen, "Exit"))
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' CDD Modification's checks: Refresh without a PAN says so; a risk type of a lower level than the PAN (typed with spaces
    ''' around it) holds asks first and, refused, leaves the rows as they are; with no row ticked a risk type is not applied.
    ''' </summary>
    <Fact>
    Public Sub CddModificationChecksThePanTheTicksAndALowerRisk()
        Dim opened = OtherMastersTests.Opened("mnuCddModification", "FrmCDDModification")
        Dim screen = opened.Screen
        Try
            Assert.Equal({"Pan No Cannot Be Blank"}, OtherMastersTests.Click(screen, "Refresh"))
            OtherMastersTests.Rows("update tblclcdddetails set crisktype = :a where ncommonclientnumber = :b", "CDDHIGH", 1554)
            ' The PAN typed with a space around it, as Refresh and the risk check both take it.
            OtherMastersTests.Type(screen, "cTxtPANNo", " AAAPC1554D ")
            OtherMastersTests.Click(screen, "Refresh")
            Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "GrVwMain")
            Assert.Equal(1, grid.RowCount)
            Assert.Equal({"Please select the client "}, Choose(screen, "LeRiskType", "CDDLOW"))
            OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkselectall").Checked = True
            Assert.Equal({"Risk Level You have Selcted is lesser than Current , Do you want to change"}, Choose(screen, "LeRiskType", "CDDLOW", DialogResult.No))
            Assert.Equal("CDDHIGH", CStr(grid.GetRowCellValue(0, "RiskType")))
            Choose(screen, "LeRiskType", "CDDLOW")
            Assert.Equal("CDDLOW", CStr(grid.GetRowCellValue(0, "RiskType")))
            Assert.Equal("CDDHIGH", CStr(grid.GetRowCellValue(0, "Old Risk Type")))
        Finally
            OtherMastersTests.Rows("update tblclcdddetails set crisktype = :a where ncommonclientnumber = :b", "CDDLOW", 1554)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
    ''' <summary>
    ''' CKYC Data Reconcile: Import sends the registry's response file by FTP and reads it (sp_readckycEODfile); the
    ''' client's fields that differ from the registry's are listed under Without Consent or With Consent as the consent
    ''' setting gives, none of those with consent ticked; Save keeps every field without consent and the one with it
    ''' ticked by a click on its check box (sp_readckycdata), not the other (the first row showed ticked); Transmit
    ''' sends them to the back office and, ticked, to CDSL.
    ''' </summary>
    <Fact>
    Public Sub ReconcileListsTheDifferencesAndKeepsTheChosenOnes()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuCKYCDataReconcile", "frmCKYCResponseFile", shown:=shown)
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "ckycresponse1555.txt")
        Try
            Assert.Empty(shown)
            IO.File.WriteAllLines(file, {
                "cclientcode|cconstitutiontype|nacctholdertype|nckycrefno|capplicantprefix|capplicantfirstname|capplicantlastname|capplicantname|cfatherspouseflag|cfatherspousename|cmothername|cgender|cmaritalstatus|cnationality|ddateofbirth|cresidentialstatus|cpermanentaddress1|cpermanentaddress2|cpermanentcity|cpermanentstate|cpermanentcountry|cpermanentpin|ccorrespondenceaddcountry|nmobile|cemailid",
                "CK1555|01|1|50015500000001|MRS|ASHA|RAO|ASHA RAO|01|RAMESH RAO|SITA RAO|F|01|IN|1985-03-01|01|14 LAKE ROAD|ANDHERI|MUMBAI|MH|IN|400053|IN|9800009999|asha.r@localhost"})
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Press(screen, "btnImport", file)
                Assert.Equal({"Do You Want To Import File", "1 CKYC Record(s) Imported"}, shown.Where(Function(m) m.Trim() <> ""))
                Dim main = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwCKYC")
                Assert.Equal(1, main.RowCount)
                Dim differences = Function(view As String)
                                      Dim g = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, view)
                                      Return Enumerable.Range(0, g.RowCount).Select(Function(r) String.Join(":", {"CCLIENTCODE", "CFIELDNAME", "CCCMDATA", "CCKYCDATA"}.Select(Function(c) CStr(g.GetRowCellValue(r, c))))).ToArray()
                                  End Function
                Assert.Equal({"CK1555:PERMANENTADDRESS1:12 LAKE ROAD:14 LAKE ROAD"}, differences("GrvwDataWithoutConcent"))
                Assert.Equal({"CK1555:MOBILE:9800001555:9800009999", "CK1555:EMAILID:asha.rao@localhost:asha.r@localhost"}, differences("GrvwDataWithConcent"))
                Dim withConsent = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "GrvwDataWithConcent")
                Assert.Empty(withConsent.GetSelectedRows())
                ClickRow(withConsent, 0)
                OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkTransmittoCDSL").Checked = True
                Assert.Equal({"Do You Want To Save", "2 Correction(s) Saved"}, OtherMastersTests.Press(screen, "btnSave"))
            End Using
            Dim kept = Function() OtherMastersTests.Rows("select cfieldname || ':' || cccmdata || ':' || cckycdata || ':' || ccdslupdateflag || ':' || (dldtransmit is not null) || ':' || (dcdsltransmit is not null) from tblckycreconcile where cckycfilename = :a order by 1", "ckycresponse1555.txt").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
            Assert.Equal({"MOBILE:9800001555:9800009999:Y:false:false", "PERMANENTADDRESS1:12 LAKE ROAD:14 LAKE ROAD:Y:false:false"}, kept())
            Assert.Equal({"Updated Sucessfully to LD And CDSL"}, OtherMastersTests.Press(screen, "btnTransmit"))
            Assert.Equal({"MOBILE:9800001555:9800009999:Y:true:true", "PERMANENTADDRESS1:12 LAKE ROAD:14 LAKE ROAD:Y:true:true"}, kept())
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Press(screen, "btnExit"))
        Finally
            IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
