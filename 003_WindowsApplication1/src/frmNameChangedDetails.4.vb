' Implements a name-change details form that checks changed name-as-per-PAN values, saves them
' through the shared transaction call and then returns to browse mode. BrMainMenu_ItemClick turns
' toolbar clicks into the Click events, and Save_Details listens to ClickSave. strMode is the
' shared state: Edit or Insert blocks the navigation and help keys, and Client_Transmission_In_LD
' clears it and reloads the navigator's record. Load must run first, since it builds the toolbar
' and fills the dataset the navigator reads. Option Compare Text makes every string comparison
' with = in this file case-insensitive, including the name comparisons.
Option Compare Text
Imports DevExpress.XtraBars
Imports CCMTool.ColdLoadMaster
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.SqlClient
Imports TORVEDOR.CCMController
Imports CCMTool
Imports DevExpress.Pdf.Native
Imports TORVEDOR.ldcc
Imports DevExpress.CodeParser
Imports DevExpress.Office.History.Changes
Imports CCMService.Framework.Security
Imports DevExpress.XtraPdfViewer

Partial Public Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' These are raised only from BrMainMenu_ItemClick, one per toolbar item name; in this file
    ''' only ClickSave has a handler.
    ''' </summary>
    Public Event ClickNew As ClickNewEventHandler
    Public Event ClickEdit As ClickEditEventHandler
    Public Event ClickDelete As ClickDeleteEventHandler
    Public Event ClickUndo As ClickUndoEventHandler
    Public Event ClickSave As ClickSaveEventHandler
    Public Event ClickAudit As ClickAuditEventHandler

    Private Sub Save_Details() Handles Me.ClickSave
        Try

            Dim XTAB As String
            Dim arrSqlcmd As New ArrayList
            Dim arrSqlParm As New ArrayList
            ' Display transactions are refreshed before validation. If either blank check returns
            ' False, the save ends with no further action from this method and the mode is left
            ' unchanged.
            Ld_FillDisplayTransactions()

            If Not LD_CheckBlankDetails(LD_Module, strFormType) Then Exit Sub
            If Not LD_CheckBlankDetails(LD_Module, strClientName) Then Exit Sub
            ' Form types 2, 3, 6 and 7 need a CDSL resolution number for any holder group whose
            ' first, middle or last name differs from its new value. Example: type 7, Sh first
            ' name changed from A to B and the new CDSL box empty shows the prompt, focuses that
            ' box and exits before the NSDL checks run. Because comparison is case-insensitive, a
            ' change of letter case alone needs no number.
            If intFormType = 2 Or intFormType = 3 Or intFormType = 6 Or intFormType = 7 Then
                If (Not ctxtShFnameaspan.Text.ToString.Trim = ctxtShFnameaspannew.Text.ToString.Trim Or Not ctxtShMnameaspan.Text.ToString.Trim = ctxtShMnameaspannew.Text.ToString.Trim Or Not ctxtShLnameaspan.Text.ToString.Trim = ctxtShLnameaspannew.Text.ToString.Trim) And ctxtShcdslresnew.Text.ToString.Trim = "" Then
                    Dim dialogres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the CDSL Resolution Number of Sh " & " ???", "CCMTool-" & Me.Text, MessageBoxButtons.OK)
                    ctxtShcdslresnew.Focus()
                    Exit Sub

                End If
                ' The same rule applies to the Th group, checked only after the Sh group passes,
                ' so at most one prompt appears per save attempt.
                If (Not ctxtThFnameaspan.Text.ToString.Trim = ctxtThFnameaspannew.Text.ToString.Trim Or Not ctxtThMnameaspan.Text.ToString.Trim = ctxtThMnameaspannew.Text.ToString.Trim Or Not ctxtThLnameaspan.Text.ToString.Trim = ctxtThLnameaspannew.Text.ToString.Trim) And ctxtThcdslresnew.Text.ToString.Trim = "" Then
                    Dim dialogres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the CDSL Resolution Number of Th " & " ???", "CCMTool-" & Me.Text, MessageBoxButtons.OK)
                    ctxtThcdslresnew.Focus()
                    Exit Sub

                End If
            End If
            ' Types 4, 5 and 7 need NSDL resolution numbers. Type 7 is in both lists, so it must
            ' pass both the CDSL and the NSDL checks.
            If intFormType = 4 Or intFormType = 5 Or intFormType = 7 Then
                If (Not ctxtShFnameaspan.Text.ToString.Trim = ctxtShFnameaspannew.Text.ToString.Trim Or Not ctxtShMnameaspan.Text.ToString.Trim = ctxtShMnameaspannew.Text.ToString.Trim Or Not ctxtShLnameaspan.Text.ToString.Trim = ctxtShLnameaspannew.Text.ToString.Trim) And ctxtShnsdlresnew.Text.ToString.Trim = "" Then
                    Dim dialogres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the NSDL Resolution Number of Sh " & " ???", "CCMTool-" & Me.Text, MessageBoxButtons.OK)
                    ctxtShnsdlresnew.Focus()
                    Exit Sub

                End If
                If (Not ctxtThFnameaspan.Text.ToString.Trim = ctxtThFnameaspannew.Text.ToString.Trim Or Not ctxtThMnameaspan.Text.ToString.Trim = ctxtThMnameaspannew.Text.ToString.Trim Or Not ctxtThLnameaspan.Text.ToString.Trim = ctxtThLnameaspannew.Text.ToString.Trim) And ctxtThnsdlresnew.Text.ToString.Trim = "" Then
                    Dim dialogres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the NSDL Resolution Number of Th " & " ???", "CCMTool-" & Me.Text, MessageBoxButtons.OK)
                    ctxtThnsdlresnew.Focus()
                    Exit Sub

                End If
            End If
            ' Holds the button result as a string, which is compared with vbYes and with 2, the
            ' numeric value of Cancel.
            Dim dialgres As String
            dialgres = DevExpress.XtraEditors.XtraMessageBox.Show(" Do you want Save", "CCMTool-" & Me.Text, MessageBoxButtons.YesNoCancel)
            If dialgres = vbYes Then

                ' Each entry is a text line describing the change (mode, client, form type, name
                ' and date). The list is sent to the transaction executor against CCM_TRAN with
                ' the current user, PC name and first connection string.
                With arrSqlcmd
                    .Add("Name Change Details")
                    .Add("Forms:" & strMode)
                    .Add("Client Code:" & strClientCode)
                    .Add("Name change after Allotment:" & blnNameChangeAfterAllotment)
                    .Add("Form Type:" & strFormType)
                    .Add("Client Name:" & strClientName)
                    .Add("Modified Date:" & LD_CurrentDate)
                    .Add("Name Changed Details")
                End With
                XTAB = LD_EXECUTESQLStringList("CCM_TRAN", arrSqlcmd, LD_Users, LD_PcName, LD_ConStr(0), 1)

                ' The executor's reply starts with a two-character status, where OK means success,
                ' and the text after it is the message shown in either case. On failure the method
                ' exits with the mode unchanged, so the user can correct the entry and retry.
                If XTAB.Substring(0, 2) <> "OK" Then
                    Dim errorres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(XTAB.Substring(2), "CCMTool-" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim dialogres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(XTAB.Substring(2), "CCMTool-" & Me.Text, MessageBoxButtons.OK)
                arrSqlcmd.Clear()
                ' The order matters: Client_Transmission_In_LD disables chkTransmittoDP, so it
                ' must be enabled after the reset to stay usable after a successful save.
                Call Client_Transmission_In_LD()
                btnTransmitInLD.Enabled = True
                chkTransmittoDP.Enabled = True
            ElseIf dialgres = vbNo Then
                Exit Sub
            ElseIf dialgres = 2 Then
                Call Client_Transmission_In_LD()
            End If

        Catch ex As Exception
            LD_Catch(ex, Me)
        End Try
    End Sub

    Private Sub NameChanged_Details_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyPreview, set in Load, lets the form see keys before the focused control does.
            ' Escape in Edit or Insert asks whether to undo and, on Yes, resets to browse mode.
            If e.KeyCode = Keys.Escape Then
                If strMode = "Edit" Or strMode = "Insert" Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want Undo Change", "CCMTool-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Call Client_Transmission_In_LD()
                    End If
                End If
            End If
            ' While editing, F1, P and N do nothing, so these keys never trigger navigation or
            ' help during an edit.
            If strMode = "Edit" Or strMode = "Insert" Then Exit Sub
            If e.KeyCode = Keys.F1 Then
                If tabMain.SelectedTabPage.Name = "tpMainForm" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\CCM_Help.chm", HelpNavigator.TopicId, "16019")
                Else
                    Help.ShowHelp(Me, Application.StartupPath & "\CCM_Help.chm", HelpNavigator.TopicId, "16020")
                End If
            ElseIf e.KeyCode = Keys.P AndAlso Not ctxtClientcode.ContainsFocus Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N AndAlso Not ctxtClientcode.ContainsFocus Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Catch ex As Exception
            LD_Catch(ex, Me)
        End Try
    End Sub

    Private Sub Client_Transmission_In_LD()
        Try
            ' Clearing strMode is what re-enables the navigation and help keys in the KeyDown
            ' handler.
            strMode = ""
            Call LD_EnableChange(Me, False)
            ' Every toolbar item is enabled except bBN_Edit, which is left as the one disabled
            ' item.
            For Each Item As Object In Me.brMainMenu.Items
                ' Toolbar items are matched by Name. Load copies the caption
                ' into Tag.
                If Item.Name = "bBN_Edit" Then
                    Item.Enabled = False
                Else
                    Item.Enabled = True
                End If
            Next

            ' The current navigator position is stored in intCurrentPosition and assigned back
            ' before the record set named by strTableName is refilled.
            intCurrentPosition = DNFillDisplay.Position
            DNFillDisplay.Position = intCurrentPosition
            Call Client_Transmission_In_DNFill(strTableName)
            DNFillDisplay.Enabled = True
            btnTransmitInLD.Enabled = True
            ' The DP checkbox stays disabled in browse mode; in this file only a successful save
            ' enables it again.
            chkTransmittoDP.Enabled = False

        Catch ex As Exception
            LD_Catch(ex, Me)
        End Try
    End Sub

    Private Sub frmNameChangedDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removes the window's close button and hides the shared splash form before placing the
        ' form at the top-left corner.
        LD_DisableCloseButton(Handle)
        WaitForm.Instance.IsSplashFormVisible = False

        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = imgBankMaster
            Dim Buttonstringarray As New ArrayList
            Dim Buttonname As String = ""
            With Buttonstringarray
                .Add("New")
                .Add("Edit")
                .Add("Delete")
                .Add("Back")
                .Add("Save")
                .Add("Audit")
            End With
            ' The six captions are passed to LD_ToolBar to build the toolbar items that
            ' BrMainMenu_ItemClick later dispatches on by name.
            Call LD_ToolBar(Me, Me.brMainMenu, Me.Bar2, Buttonstringarray)
            Call LD_EnableChange(Me, False)
            ' After editing is turned off, the client code box is enabled again so a client can
            ' still be entered while browsing.
            ctxtClientcode.Enabled = True
            For Each Item As Object In Me.brMainMenu.Items
                ' Unlike the reset routine, this loop matches bBN_Edit against Caption, and it
                ' copies every caption into Tag.
                If Item.Caption = "bBN_Edit" Then
                    Item.Enabled = False
                Else
                    Item.Enabled = True
                End If
                Item.Tag = Item.Caption
            Next

            ' Every name and resolution-number box starts empty before any record is loaded.
            ctxtLDFirstName.Text = ""
            ctxtLDMidleName.Text = ""
            ctxtLDLastName.Text = ""
            ctxtcdslFirstName.Text = ""
            ctxtcdslMiddleName.Text = ""
            ctxtcdslLastName.Text = ""

            ctxtFHFnameAsPan.Text = ""
            ctxtFHMnameAsPan.Text = ""
            ctxtFHLnameAsPan.Text = ""
            ctxtLDnameAsperPAN.Text = ""
            ctxtShFnameAsPan.Text = ""

            ctxtShMnameAsPan.Text = ""
            ctxtShLnameAsPan.Text = ""
            ctxtLDShnameAsperPAN.Text = ""
            ctxtThFnameAsPan.Text = ""
            ctxtThMnameAsPan.Text = ""

            ctxtThLnameAsPan.Text = ""
            ctxtLDThnameAsperPAN.Text = ""
            ctxtShcdslreOld.Text = ""
            ctxtShcdslresNew.Text = ""
            ctxtThThcdslresOld.Text = ""

            ctxtShnsdlresNew.Text = ""
            ctxtShnsdlresOld.Text = ""
            ctxtThnsdlresNew.Text = ""
            ctxtThnsdlresOld.Text = ""


            ' Fills the client dataset. When its first table has rows, the table_name of the first
            ' row decides what the navigator shows; with no rows, the boxes stay empty.
            Call Client_Transmission_In_DS()
            If dsClient_Transmission_In.Tables(0).Rows.Count > 0 Then
                Call Client_Transmission_In_DNFill(dsClient_Transmission_In.Tables(0).Rows(0)("table_name").ToString.Trim)
            End If

        Catch ex As Exception
            LD_Catch(ex, Me)
        End Try
    End Sub

    Private Sub BrMainMenu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatch is by item Name, and any item whose name is not listed raises nothing.
            Select Case e.Item.Name
                Case "bBN_New"
                    RaiseEvent ClickNew()
                Case "bBN_Edit"
                    RaiseEvent ClickEdit()
                Case "bBN_Del"
                    RaiseEvent ClickDelete()
                Case "bBN_Undo"
                    RaiseEvent ClickUndo()
                Case "bBN_Save"
                    RaiseEvent ClickSave()
                Case "bBN_Audit"
                    RaiseEvent ClickAudit()
            End Select
        Catch ex As Exception
            LD_Catch(ex, Me)
        End Try
    End Sub

End Class
