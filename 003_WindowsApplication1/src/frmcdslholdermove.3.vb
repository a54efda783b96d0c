' Sets up a DevExpress form with a toolbar, tab pages holding detail user controls and grid combo
' lookups, then routes toolbar clicks through events that are handled elsewhere in this same
' class. The two browse handlers open a modal browse dialog, read two IDs from the row the user
' focused, and pass them to loaddata. SaveData checks a status through a query, asks for
' confirmation, runs a procedure through CMETHOD.ExecuteProcedure and shows the text it returns.
' SaveData reads ccomclno and ccdslholderid, so they must hold the intended values before a save.
' With Option Compare Text, every string = and Select Case comparison in this file ignores case.
Option Compare Text

Imports A = TORVEDOR.Clibrary
Imports CMODULE = LD_Modulecoll.CommonLibClass
Imports CMETHOD = LD_Modulecoll.Clibrary
Imports TORVEDOR
Imports DevExpress.XtraEditors

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Docks the form at the top-left corner and builds the toolbar, tab contents and lookup items.
    ''' If any step throws, the remaining steps are skipped and the exception goes to the handler.
    ''' </summary>
    Private Sub frmcdslholdermove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        Try
            Me.KeyPreview = True

            Dim gstr_Tooltip As New ArrayList
            Dim gstr_ButtonName As String = ""

            ' Six tooltip entries are added in a fixed order and passed to LD_ToolBar, which
            ' receives them together with the bar manager and the bar.
            With gstr_Tooltip
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1919857))
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1907355))
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992047))
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1919893))
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1897673))
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1331502))
            End With

            loClibrary.LD_ToolBar(Me, BarManagerdata, Bar, gstr_Tooltip)
            loMODLibrary.LD_EnableChange(Me, False)

            ' bt is inferred from an untyped enumerator, so modifiers, enabled and caption are
            ' resolved at run time rather than checked by the compiler.
            For Each bt In BarManagerdata.Items

                ' This is the same expression that the ItemClick handler matches against item
                ' names to raise c987335012d1b5af0fb7369fb67316f35, which DeleteData handles. The
                ' item whose modifiers equal it starts disabled, and every other item is enabled.
                If bt.modifiers = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71280) Then
                    bt.enabled = False
                Else
                    bt.enabled = True
                End If
                ' Each item's caption is overwritten with its modifiers value, whatever LD_ToolBar
                ' set before.
                bt.caption = bt.modifiers

            Next

            ' The detail controls are created on every load. UsrGenInfoMOD is the only one given
            ' the form itself.
            loUsrKRADetails = New UsrKRADetailsMOD
            loUsrNSDLDetails = New UsrNSDLDetailsMOD
            loUsrFATCADet = New UsrFATCADetMOD
            loUsrCDSLDetails = New UsrCDSLDetailsMod
            loUsrGenInfo = New UsrGenInfoMOD(Me)
            ' Each control docked Top fills its own tab page's width and keeps its natural height.
            loUsrCDSLDetails.Dock = DockStyle.Top
            loUsrGenInfo.Dock = DockStyle.Top
            loUsrKRADetails.Dock = DockStyle.Top
            loUsrFATCADet.Dock = DockStyle.Top
            tbpagegeneralinfo.Controls.Add(loUsrGenInfo)
            tbpagecdslinfo.Controls.Add(loUsrCDSLDetails)
            tbpagekra.Controls.Add(loUsrKRADetails)
            tbpagefatca.Controls.Add(loUsrFATCADet)

            ' The ImageComboBoxItem arguments are description, value and image index. Here the
            ' shown text and the stored value are the same expression, and the items use images 0,
            ' 1 and 2.
            rpicboActiveDeactive.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134), 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68899), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68899), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1142953), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1142953), 2)})
            rpiActiveDeactive.NullText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)

            ' Unlike the list above, each item here shows one text but stores a different value. A
            ' grid cell must hold that stored value to display the matching description.
            rpicboHold.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1130612), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1130607), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134), 1)})
            rpiHold.NullText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)

            rpiBenfType.NullText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1596445)
            rpiPrimDleType.NullText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
            rpiClntRegStatus.NullText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
            ' An empty NullText leaves null cells in these two columns blank.
            rpiClsActInact.NullText = ""
            rpiKycVer.NullText = ""
            rpiIncomeSlab.NullText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
            rpiActiveDeactive.NullText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)

            WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Nothing) = False
        Catch ex As Exception
            ex.HandleOnSilentForWebService(Me)
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's name, compared without regard to case. A name that matches
    ''' no case does nothing. Browse handles ToolbarSearchClicked, BrowseEdit handles
    ''' ToolbarBrowseClicked, SaveData handles c6ed30d9fec5dca5b24b4ad16fcded7f1 and DeleteData
    ''' handles c987335012d1b5af0fb7369fb67316f35.
    ''' </summary>
    Private Sub BarManagerdata_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerdata.ItemClick

        Try

            Select Case e.Item.Name
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71262)
                    RaiseEvent ToolbarBrowseClicked()
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71280)
                    RaiseEvent c987335012d1b5af0fb7369fb67316f35()
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992066)
                    RaiseEvent ToolbarSearchClicked()
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1331825)
                    RaiseEvent c6ed30d9fec5dca5b24b4ad16fcded7f1()
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1331838)
                    RaiseEvent ToolItem5Click()
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71289)
                    RaiseEvent ToolItem6Click()

            End Select
        Catch ex As Exception
            ex.HandleOnSilentForWebService(Me)
        End Try

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the browse form is dismissed. Its grid is still readable afterwards
    ''' because the form is disposed only at End Using, so the selected row must be read inside the
    ''' Using block.
    ''' </summary>
    Private Sub Browse() Handles Me.ToolbarSearchClicked

        Try
            Using objBrowse As New FrmCommonBrowse
            With objBrowse
                .pcBrowFormCap = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992079) & Me.Text
                .pcBrowseoption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1916794)
                .pcBrowQuery = CMODULE.getcdslholderdetails(gStrCompanyCode, 1, "", "", "", 0, gObjConnection)
                .Width = 500
                .pcBrowseInputString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992092)
                .ShowDialog(Me)
            End With

            ' An empty return string means no selection. Exit Sub still disposes objBrowse through
            ' Using.
            If objBrowse.pcBrowRetString = String.Empty Then Exit Sub
            ' The three holder checkboxes are disabled only once a row was actually chosen.
            chkdeletefhholder.Enabled = False
            chkdeleteshholder.Enabled = False
            chkdeletethholder.Enabled = False

            Dim strarrselectedvalues() As String
            strarrselectedvalues = Split(objBrowse.pcBrowRetString, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386), , CompareMethod.Text)
            ' Splitting a non-empty string yields at least one element, so this branch runs
            ' whenever the empty check above did not exit. The split parts are not used; both IDs
            ' come from the focused grid row.
            If strarrselectedvalues.Count > 0 Then
                Dim lcCDSLIDCode = objBrowse.grvwBrowse.GetRowCellValue(objBrowse.grvwBrowse.FocusedRowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1812980))
                Dim lcCDSLHOLDERIDValue = objBrowse.grvwBrowse.GetRowCellValue(objBrowse.grvwBrowse.FocusedRowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1374463))

                ' The holder ID value goes first and the ID code second, the reverse of the order
                ' they were read in.
                Call loaddata(lcCDSLHOLDERIDValue, lcCDSLIDCode)
            End If
            End Using
        Catch ex As Exception
            ex.HandleOnSilentForWebService(Me)
        End Try

    End Sub


    ''' <summary>
    ''' The status query uses mode 2 with ccomclno, ccdslholderid and a status value. If the first
    ''' row's status column equals that same value, a message is shown and nothing is saved.
    ''' </summary>
    Private Sub SaveData() Handles Me.c6ed30d9fec5dca5b24b4ad16fcded7f1
        Try
            Dim pcErrDesc As String = ""
            Dim pccomidarray As ArrayList = Nothing
            Dim lcdtCheckDt = CMODULE.getcdslholderdetails(gStrCompanyCode, 2, "", ccomclno, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1726680), ccdslholderid, gObjConnection)
            ' gdtCheckDt is not a local, so the fetched table stays assigned after this method
            ' returns.
            gdtCheckDt = GetDataTable(lcdtCheckDt, gObjConnection)
            If (gdtCheckDt IsNot Nothing) Then
                ' Only row 0 is checked. An empty table makes Rows(0) throw, and the handler
                ' catches it before anything is executed.
                If gdtCheckDt.Rows(0).Item(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2627361)).ToString() = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1726680) Then
                    ShowMessage(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992161), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131420), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                    Exit Sub
                End If
            End If

            ' The DialogResult is stored as its numeric text, and on the next line that text is
            ' converted back for a numeric comparison with DialogResult.Yes.
            Dim lcMsgBoxResult As String = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992274), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) & Me.Text, MessageBoxButtons.YesNo)

            If lcMsgBoxResult = Windows.Forms.DialogResult.Yes Then
                Dim Modulename = ""
                If gBlnBranchBaseCode = BranchBaseCodeEnum.Yes Then
                    Modulename = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1330456)
                Else
                    Modulename = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1649566)
                End If
                ' The five entries are passed in this order. Only the third and fourth carry data,
                ' with ccomclno and ccdslholderid appended to fixed prefixes.
                pccomidarray = New ArrayList
                With pccomidarray
                    .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68702))
                    .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992317))
                    .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1256717) & ccomclno)
                    .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992342) & ccdslholderid)
                    .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992383))
                End With

                pcErrDesc = CMETHOD.ExecuteProcedure(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992426), pccomidarray, trandt, BlnAddMode, usrcode(0), 1)

                ' The first two characters of the result are a status code, and both branches
                ' strip them before display. For example, a 10-character result shows its last 8
                ' characters. The second branch trims first, so leading spaces do not count toward
                ' the two characters removed. A result shorter than two characters makes Substring
                ' throw, and the handler catches it.
                If Mid(pcErrDesc, 1, 2) <> A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2104) Then
                    XtraMessageBox.Show(pcErrDesc.Substring(2), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2702161), MessageBoxButtons.OK)
                Else
                    XtraMessageBox.Show(pcErrDesc.Trim.Substring(2), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1692364), MessageBoxButtons.OK)
                End If
            End If

        Catch ex As Exception
            ex.HandleOnSilentForWebService(Me)
        End Try
    End Sub


    ''' <summary>
    ''' Works the same way as Browse, except for the caption prefix and keeping the dialog result in
    ''' res.
    ''' </summary>
    Private Sub BrowseEdit() Handles Me.ToolbarBrowseClicked

        Try
            Using objBrowse As New FrmCommonBrowse
            With objBrowse
                .pcBrowFormCap = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1919051) & Me.Text
                .pcBrowseoption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1916794)
                .pcBrowQuery = CMODULE.getcdslholderdetails(gStrCompanyCode, 1, "", "", "", 0, gObjConnection)
                .Width = 500
                .pcBrowseInputString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2992092)
                Dim res As System.Windows.Forms.DialogResult = .ShowDialog(Me)
            End With

            If objBrowse.pcBrowRetString = String.Empty Then Exit Sub
            chkdeletefhholder.Enabled = False
            chkdeleteshholder.Enabled = False
            chkdeletethholder.Enabled = False

            Dim strarrselectedvalues() As String
            strarrselectedvalues = Split(objBrowse.pcBrowRetString, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386), , CompareMethod.Text)
            If strarrselectedvalues.Count > 0 Then
                Dim lcCDSLIDCode = objBrowse.grvwBrowse.GetRowCellValue(objBrowse.grvwBrowse.FocusedRowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1812980))
                Dim lcCDSLHOLDERIDValue = objBrowse.grvwBrowse.GetRowCellValue(objBrowse.grvwBrowse.FocusedRowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1374463))

                Call loaddata(lcCDSLHOLDERIDValue, lcCDSLIDCode)
            End If
            End Using
        Catch ex As Exception
            ex.HandleOnSilentForWebService(Me)
        End Try

    End Sub


    ''' <summary>
    ''' Only a Yes answer sets bDeleteMode, releases the three library references, re-enables
    ''' frmMenu.mnuCdslholderchange and closes the form. No record call is made here.
    ''' </summary>
    Private Sub DeleteData() Handles Me.c987335012d1b5af0fb7369fb67316f35
        Try
            If XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1800114), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                bDeleteMode = True

                ' These references are cleared before Close. Any later code on this form that uses
                ' loMODLibrary or loClibrary, as the Load handler does, would need them assigned
                ' again.
                loMODLibrary = Nothing
                loClibrary = Nothing
                loCommonLibrary = Nothing

                frmMenu.mnuCdslholderchange.Enabled = True
                Me.Close()

            End If

        Catch ex As Exception
            ex.HandleOnSilentForWebService(Me)
        End Try
    End Sub
End Class
