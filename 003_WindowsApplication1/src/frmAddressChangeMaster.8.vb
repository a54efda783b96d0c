' Handles part of a client address-change master form: it checks a client's branch through a
' parameterized query, loads the client list into a hidden navigator, routes toolbar clicks to
' form events, and handles keyboard navigation, cancel and quick search. Load builds the toolbar,
' fills the navigator table and, when a setting is non-empty, shows the first client.
' GarvivelCancel reloads that table and restores the navigator position before it shows the
' current client again. The mode field mcobjectmode decides which keys act, and tblfilldisplay is
' the client table behind DnFillDisplay. Option Compare Text makes the string comparisons here,
' including the toolbar caption checks, case-insensitive.
Option Compare Text
Imports System.ServiceModel
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs the branch lookup with the ledger parameter and the client id prefixed by the company
    ''' number. The first two characters of the result act as a status: when they differ from
    ''' clspk.intone, everything from index 2 on is shown as the message and False is returned. A
    ''' result shorter than two characters makes Substring throw, and the handler then lets the
    ''' function end with the Boolean default, False.
    ''' </summary>
    Private Function CheckEmptyBranch(ByVal pstrclientid As String) As Boolean
        Try
            Dim arlParameters As New ArrayList()
            Dim strbranchname As String
            'Fund Release
            With arlParameters
                .Add(clspk.mcallledgerino)
                .Add(asgnmodifycommon.mccompanynumber & pstrclientid)
            End With
            strbranchname = CType(fcommon.Skalmf_QueriesExecute(clspk.Odbc_update_clientmaster_fillbranchname, arlParameters, clspk.msgEmptyValue, clspk.fldparam, clspk.mcindikeys(0), 1), String)

            If Not strbranchname.Substring(0, 2) = clspk.intone Then
                Dim dlgresult As DialogResult
                dlgresult = DevExpress.XtraEditors.XtraMessageBox.Show(strbranchname.Substring(2), "Client Master - " & Me.Text, MessageBoxButtons.OK)
                Return False

            End If
            Return True
        Catch ex As Exception
            Call clspk.MyGarvivel_GeneralException(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Leaves edit mode by clearing mcobjectmode, locking the controls and enabling every toolbar
    ''' item except Cancel. It then reloads the client list, shows the client held in mcclientid
    ''' again, and resets the copy checkboxes and the father, spouse and mother fields to the state
    ''' that Load gives them.
    ''' </summary>
    Private Sub GarvivelCancel()
        Try
            '%CancelDetails 
            mcobjectmode = ""
            clsmnu.LD_EnableDisableToolBar(brMainMenu, "Cancel")
            clsdlgmodify.LD_EnableChange(Me, False)

            Dim ctrlitem As Object
            For Each ctrlitem In brMainMenu.Items
                If ctrlitem.Caption = "Cancel" Then
                    ctrlitem.Enabled = False
                Else
                    ctrlitem.Enabled = True
                End If
            Next

            ' The reload binds a new table to the navigator, so its position is saved first and
            ' put back afterwards to stay on the same row.
            intmainidentry = DnFillDisplay.Position
            Call getfilldnanddisplay()
            DnFillDisplay.Position = intmainidentry
            DnFillDisplay.Enabled = True
            Call SearchDetailsOnId(mcclientid.ToString())

            '%ChkNriAddrCrop 
            chksameascorreaddrflagcdsl.Checked = False
            chksameascorreaddrflag.Checked = False
            chknsdladdresssameascorre.Checked = False
            chknsdladdresssameaspermanent.Checked = False
            chknsdlforcorrsameascorre.Checked = False
            chknsdlforcorrsameasperm.Checked = False
            chkcdslsameasldcontact.Checked = False
            chkNsdlOtherDetails.Checked = False
            '26/08/2014
            ctxtcdslfatherhusbandname.Enabled = False
            ctxtGenfathername.Enabled = False
            leFatherSpousePrefix.Enabled = False
            leFatherSpouseFlag.Enabled = False
            ctxtnsdlfatherhusband.Enabled = False
            ctxtmothername.Enabled = False
            chkNsdlOtherDetails.Enabled = False
        Catch ex As Exception
            Call clspk.MyGarvivel_GeneralException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Load sets KeyPreview, so this handler sees keys before the focused control does. In add or
    ''' modify mode only Escape acts: it asks before discarding changes, and any other key falls to
    ''' the second mode check and exits.
    ''' </summary>
    Private Sub MyGarvivel_KeyDown_13610(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            If ((mcobjectmode = clspk.msgm) Or (mcobjectmode = clspk.msgadd)) Then
                Select Case e.KeyCode
                    Case Keys.Escape
                        Dim intresult As Integer
                        intresult = DevExpress.XtraEditors.XtraMessageBox.Show(clspk.messagelosechanges, "Client Master - " & Me.Text, MessageBoxButtons.YesNo)
                        If intresult = DialogResult.Yes Then
                            Select Case e.KeyCode
                                Case Keys.Escape
                                    GarvivelCancel()
                            End Select
                        Else
                            Exit Sub
                        End If
                End Select


            End If
            ' After a confirmed Escape, GarvivelCancel has set the mode to "", so this check
            ' passes, but Escape matches no case below and nothing else happens.
            If ((mcobjectmode = clspk.msgm) Or (mcobjectmode = clspk.msgadd)) Then
                Exit Sub
            End If
            Select Case e.KeyCode
                ' KeyCode ignores modifier keys, so Shift+P also steps back, and N steps forward,
                ' through the hidden navigator.
                Case Keys.P
                    DnFillDisplay.Buttons.DoClick(DnFillDisplay.Buttons.Prev)
                Case Keys.N
                    DnFillDisplay.Buttons.DoClick(DnFillDisplay.Buttons.Next)
                Case Keys.F10
                    clspk.rewardTestSearchOption = mcobjectmode
                    Using mccompactsearchbox As New frmQuickSearch
                    mccompactsearchbox.SendToBack()
                    mccompactsearchbox.mcloption = "A"
                    mccompactsearchbox.MdiParent = Nothing
                    mccompactsearchbox.StartPosition = FormStartPosition.Manual
                    Dim cntWidth, cntHeight As Integer
                    ' "/" yields a Double that is rounded into the Integer, so a width of 1001
                    ' gives 500.5, which becomes 500. The dialog's top-left corner is placed at
                    ' half the form's width and height.
                    cntWidth = (Me.Width) / 2
                    cntHeight = Me.Height / 2
                    mccompactsearchbox.Location = New Point(cntWidth, cntHeight)
                    Dim response As DialogResult = mccompactsearchbox.ShowDialog(Me)
                    ' An empty client number means no client was picked. Exit Sub inside Using
                    ' still disposes the dialog.
                    If mccompactsearchbox.mccomclno = "" Then
                        Exit Sub
                    Else
                        SearchDetailsOnId(mccompactsearchbox.mccomclno)
                        Call DetailsDisplay()
                        cmdTransmit.Enabled = False
                    End If
                    End Using
                Case Keys.F1
                    ' Opens the help file in the application's startup folder at a fixed topic id.
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\Communicator.chm", HelpNavigator.TopicId, "1078")
            End Select
        Catch ex As Exception
            Call clspk.MyGarvivel_GeneralException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' The close button is disabled and the form is moved to the top-left corner before the guarded
    ''' block, so a failure in these steps is not caught by its handler.
    ''' </summary>
    Private Sub frmAddressChangeMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clsdlgmodify.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Dim arlToolbar As ArrayList
        Dim strvalue As String
        Try
            Me.KeyPreview = True
            arlToolbar = New ArrayList()
            strvalue = ""
            With arlToolbar
                .Add(clspk.strAdd)
                .Add(clspk.strSave)
                .Add(clspk.strCancel)
                .Add(clspk.strRefresh)
                .Add(clspk.strExit)
            End With
            clsmnu.LD_ToolBar(Me, brMainMenu, Bar2, arlToolbar)
            clsdlgmodify.LD_EnableChange(Me, False)

            Dim ctrlitem As Object
            ' Each toolbar item gets its caption as its hint, and every item except Cancel starts
            ' out enabled.
            For Each ctrlitem In brMainMenu.Items
                If ctrlitem.Caption = "Cancel" Then
                    ctrlitem.Enabled = False
                Else
                    ctrlitem.Enabled = True
                End If
                ctrlitem.Hint = ctrlitem.Caption
            Next

            Call getfilldnanddisplay()
            If tblfilldisplay.Rows.Count > 0 Then
                ' The first client is shown only when setting 16 is non-empty. When it is empty,
                ' the PAN-wise panel is shown instead and the tabs move down 28 pixels, from y 100
                ' to y 128, to make room for it.
                If clspk.mcsettings(16) <> "" Then
                    Call SearchDetailsOnId(tblfilldisplay.Rows(0)(0).ToString())
                End If
            End If
            If clspk.mcsettings(16) = "" Then
                pnlPANWiseModify.Visible = True
                TabControl1.Location = New Size(6, 128)
            Else
                pnlPANWiseModify.Visible = False
                TabControl1.Location = New Size(6, 100)
            End If
            ctxtcdslfatherhusbandname.Enabled = False
            leFatherSpousePrefix.Enabled = False
            leFatherSpouseFlag.Enabled = False
            ctxtnsdlfatherhusband.Enabled = False
            ctxtmothername.Enabled = False
            chkNsdlOtherDetails.Enabled = False
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            Call clspk.MyGarvivel_GeneralException(ex, Me)
        End Try
    End Sub
    ' Menu Function : Menu Click Function
    ' Description   : Changes are made so that all Modify Master forms have similar list of events
    '               : Each ToolBar Button Click / Menu Button Click Events are covered
    Private Sub MyGarvivel_ItemClick_13610(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try
            ' Dispatches on the clicked item's name, not its caption. A name that matches no case
            ' does nothing.
            Select Case e.Item.Name
                Case clspk.strAdd
                    ' Add Button Click
                    RaiseEvent cmdAdd_Click()
                Case clspk.strSave
                    RaiseEvent SaveClick()
                Case clspk.strCancel
                    ' Cancel Button Click
                    RaiseEvent cmdCancel_Click()
                Case clspk.strRefresh
                    ' Refresh Button Click
                    RaiseEvent cmdRefresh_Click()
                Case clspk.strPreview
                    ' Preview Button Click
                    RaiseEvent CmdPreview_Click()
                Case clspk.strExit
                    ' Exit Button Click
                    RaiseEvent cmdexit_Click()
            End Select
        Catch ex As Exception
            Call clspk.MyGarvivel_GeneralException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the client-master query keyed on the client id field, fetches the table and binds it
    ''' to the navigator, which stays hidden; rows are reached through the P and N keys and
    ''' searches.
    ''' </summary>
    Private Sub getfilldnanddisplay()
        Try
            ' Because the field is cleared first, a failed retrieval leaves it Nothing rather than
            ' holding the old table.
            tblfilldisplay = Nothing

            Dim additionalcolumns As String = ""
            Dim strsql1 As String = clscom.getfilldnanddisplay(clspk.mcclientmst_table, 1, clspk.fldclientid)
            tblfilldisplay = clspk.dataretrieve(strsql1, clspk.fldclientid)

            'CMP5103
            DnFillDisplay.DataSource = tblfilldisplay
            DnFillDisplay.Visible = False
        Catch ex As Exception
            Call clspk.MyGarvivel_GeneralException(ex, Me)
        End Try
    End Sub
    ''To clear the controls
    Private Sub mksetblankvalues()
        ' Lookup editors have both Text and EditValue cleared so that no stored key stays selected
        ' behind an empty display.
        ctxtGenpermline1.Text = clspk.blank
        ctxtGenpermline2.Text = clspk.blank
        ctxtGenpermline3.Text = clspk.blank
        leGenpermstate.Text = clspk.blank
        leGenpermstate.EditValue = clspk.blank
        ctxtGenpermcity.Text = clspk.blank
        ctxtGenpermcountry.Text = clspk.blank
        ctxtGenpermpin.Text = clspk.blank
        ctxtGencorreline1.Text = clspk.blank
        ctxtGencorreline2.Text = clspk.blank
        ctxtGencorreline3.Text = clspk.blank
        leGencorrestate.Text = clspk.blank
        leGencorrestate.EditValue = clspk.blank
        ctxtGencorrecity.Text = clspk.blank
        ctxtGencorrecountry.Text = clspk.blank
        ctxtGencorrepin.Text = clspk.blank
        ctxtGenResno.Text = clspk.blank
        ctxtGenMobileNo.Text = clspk.blank
        ctxtGenOfficeno.Text = clspk.blank
        ctxtGenisdstdno.Text = clspk.blank
        ctxtGenFax.Text = clspk.blank
        ctxtGenReferredby.Text = clspk.blank
        ctxtGencorreemail.Text = clspk.blank
        ctxtldccemailaddress.Text = clspk.blank
        ctxtldbccemailaddress.Text = clspk.blank
        leldEmailFamily.Text = clspk.blank
        leldEmailFamily.EditValue = clspk.blank
        leldmobilefamily.Text = clspk.blank
        leldmobilefamily.EditValue = clspk.blank
        ddpfhkranetworthdt.Text = clspk.blank
        lefhkraAnnualIncome.Text = clspk.blank
        lefhkraAnnualIncome.EditValue = clspk.blank
        'STS-33344: GST Number Changes
        ctxtgstnumber.Text = clspk.blank
        ' STS-20018
        leservicebranch.EditValue = clspk.blank
        ctxtnetworth.Text = clspk.blank
        ddincomedate.Text = clspk.blank
        ctxtGenfathername.Text = clspk.blank
        ' Disposing the table means getfilldnanddisplay must run again before navigation or
        ' lookups use it.
        tblfilldisplay.Dispose()
    End Sub
End Class
