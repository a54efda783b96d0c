' Shared UI helpers for DevExpress WinForms screens: blank-field validation through an error
' provider, recursive enabling and clearing of editor trees, removal of a window's close entries,
' and email, mobile and PAN checks, two of which query the database. Most of the code builds a
' Look And Feel submenu on a DevExpress bar, either as check items per skin or as a skin gallery
' drop-down. Both builders finish by replaying the skin name saved in the VB registry settings.
' Menu clicks go to LD_SkinMenu_Click and gallery clicks to LD_SkinMenu_Click_New, and both write
' the name back so the choice survives a restart. Option Compare Text makes every = and <> string
' comparison in the file case-insensitive, including caption and setting matches, but it does not
' affect the Regex checks.
Option Compare Text
Imports System.Text.RegularExpressions
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Partial Public Class LDcommonFunctions
    ''' <summary>
    ''' Written by LD_ValiDate_Control ("99" after a non-blank check) and by the catch blocks of
    ''' LD_EnableChange and LD_ClearControls. Those catch blocks store an error description with the
    ''' method name and the parsed line number here instead of rethrowing.
    ''' </summary>
    Private mcMessage As String
    Private mbNewMethod As Boolean
    ''' <summary>
    ''' user32 entry points used only by LD_DisableCloseButton to edit and repaint a window's system
    ''' menu; IntPtr keeps the handles pointer-sized in both 32- and 64-bit processes.
    ''' </summary>
    Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Int32, ByVal wFlags As Int32) As IntPtr
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
    Private Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As IntPtr) As Int32
    Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Boolean


    ''' <summary>
    ''' Returns True when the control's text is non-blank after trimming. For a blank control with
    ''' p_Message given, only a message box is shown and the error provider and focus are left
    ''' alone. Without p_Message, the provider marks the control and focus moves to it. If anything
    ''' throws, CatchOperations handles it and the function falls through with Boolean's default
    ''' False.
    ''' </summary>
    Public Function LD_ValiDate_Control(ByRef p_Control As Control, ByRef p_ValidationControl As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider, Optional p_Message As String = "") As Boolean
        Try
            If p_Control.Text.Trim() = "" Then
                If p_Message <> "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(p_Message, "", MessageBoxButtons.OK)
                    Return False
                Else
                    p_ValidationControl.SetError(p_Control, "Can Not Blank ")
                    p_Control.Focus()
                    Return False
                End If
            Else
                ' Setting an empty error string removes the icon that an earlier failed call may
                ' have left on this control.
                p_ValidationControl.SetError(p_Control, "")
                mcMessage = "99"
                Return True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function


    ''' <summary>
    ''' Recursively sets Enabled on the six listed DevExpress editor types. Any other object is
    ''' treated as a container and its Controls are walked, so passing a form or panel toggles every
    ''' listed editor inside it. Matched editors are not descended into. DataTable, DataSet and
    ''' DataRow are skipped explicitly, because the late-bound e.controls access would throw on
    ''' them.
    ''' </summary>
    Public Sub LD_EnableChange(ByVal e As Object, ByVal p_Enable As Boolean)
        Dim lc_Objitem As Object
        Dim lcLine As Integer
        Try
            If TypeOf e Is DevExpress.XtraEditors.TextEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.DateEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.CheckEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.LookUpEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.ToggleSwitch Then
                e.enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.RadioGroup Then
                e.enabled = p_Enable
            ElseIf TypeOf e Is DataTable Or TypeOf e Is DataSet Or TypeOf e Is DataRow Then
            Else
                ' Late-bound access: an object without a Controls member throws here and lands in
                ' its own call's catch, so a parent's loop continues with the next child.
                For Each lc_Objitem In e.controls
                    LD_EnableChange(lc_Objitem, p_Enable)
                Next
            End If
        Catch ex As Exception
            ' Takes the text after ":line " in the stack trace as the line number (index plus 6
            ' skips the five characters of ":line" and the following space); with no line
            ' information lcLine stays 0. The error is only recorded in mcMessage, so the caller
            ' sees no failure.
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lcLine = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6)
                End If
            End If
            Me.mcMessage = "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lcLine
        End Try
    End Sub


    ''' <summary>
    ''' Recursively blanks editors: TextEdit text, LookUpEdit EditValue and CheckedComboBoxEdit
    ''' value are each set to an empty string. The three tests are separate Ifs, so an editor
    ''' matching more than one type is reset by each of them. Unlike LD_EnableChange, the walk also
    ''' descends into the children of every object, editors included.
    ''' </summary>
    Public Sub LD_ClearControls(ByVal e As Object)
        Dim lc_Objitem As Object
        Dim lcLine As Integer
        Try
            If TypeOf e Is DevExpress.XtraEditors.TextEdit Then
                e.text = ""
            End If
            If TypeOf e Is DevExpress.XtraEditors.LookUpEdit Then
                e.EditValue = ""
            End If
            If TypeOf e Is DevExpress.XtraEditors.CheckedComboBoxEdit Then
                e.SetEditValue("")
            End If
            ' Reached for every object, so a leaf without a Controls member throws here; the
            ' resets above have already run by then, and the catch only records the error.
            For Each lc_Objitem In e.controls
                LD_ClearControls(lc_Objitem)
            Next
        Catch ex As Exception
            ' Same line-number extraction as in LD_EnableChange; the error goes to mcMessage and
            ' is not rethrown.
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lcLine = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6)
                End If
            End If
            Me.mcMessage = "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lcLine
        End Try
    End Sub

    Public Sub LD_Filllist(ByVal e As Object, ByVal p_LstBox As DevExpress.XtraEditors.ListBoxControl, ByVal p_LcSqry As String)

    End Sub

    ''' <param name="p_MainMenu">Pass the current menu object</param>
    Public Sub LD_CreateSkinMenu(ByVal p_MainMenu As DevExpress.XtraBars.Bar, ByVal p_BarManager As DevExpress.XtraBars.BarManager, Optional ByVal p_FontName As String = "Tahoma", Optional ByVal p_FontSize As Integer = 8)
        ' Builds the Look And Feel submenu. It holds an independent Allow Form Skin toggle, five
        ' fixed style items, then Skins, Office Skins and Bonus Skins submenus filled from the
        ' skin manager. Every style and skin item shares GroupIndex 2, so checking one unchecks
        ' the others. Each item starts checked when its caption equals the saved SkinName, and the
        ' last step replays that saved name through LD_SkinMenu_Click.
        Dim lcItem1 As DevExpress.XtraBars.BarSubItem
        Dim loOffice2003 As DevExpress.XtraBars.BarButtonItem
        Dim loItem2 As DevExpress.XtraBars.BarSubItem
        Dim loInnerItem As DevExpress.XtraBars.BarSubItem
        Dim skin As DevExpress.Skins.SkinContainer
        ' lcSkin2 holds how many skins earlier submenus already listed; lcSkin1 is the running
        ' position in the current pass over the same collection.
        Dim lcSkin1, lcSkin2 As Long
        Dim loAllowForm As DevExpress.XtraBars.BarButtonItem
        Dim lcSkinName As String
        Try
            'Create section for look and feel of application
            lcItem1 = New DevExpress.XtraBars.BarSubItem
            lcItem1.Caption = "&Look And Feel"
            lcItem1.Name = "mnuLookAndFeel"
            With lcItem1
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
            End With
            ' The submenu is added to the bar first, and the ItemLinks index used near the end
            ' refers to links inside it.
            p_MainMenu.AddItem(lcItem1)
            'End of look and feel
            'Item1 toggle button 
            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Allow Form Skin"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            ' GroupIndex 0 keeps this toggle outside the group 2 set, so checking it never
            ' unchecks the chosen style or skin.
            loAllowForm.GroupIndex = 0
            loAllowForm.Down = False
            ' loAllowForm and loOffice2003 name the same new item; each block below creates a
            ' fresh item and rebinds both names to it.
            loOffice2003 = loAllowForm
            With loOffice2003
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                ' A non-empty saved FormSkin value means the toggle was on at the last run. The
                ' item therefore starts checked and form skinning is switched on at once, rather
                ' than waiting for a click.
                If GetSetting(Application.ProductName, "ChangeSkin", "FormSkin", "") <> "" Then
                    .Down = True
                    DevExpress.Skins.SkinManager.EnableFormSkins()
                    DevExpress.Skins.SkinManager.EnableMdiFormSkins()
                End If
            End With
            ' One handler serves every item in this menu and tells them apart only by the clicked
            ' link's caption.
            AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loOffice2003)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Flat"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loOffice2003 = loAllowForm
            With loOffice2003
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                ' Under Option Compare Text a stored "flat" also checks this item.
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Flat" Then
                    .Down = True
                End If
            End With
            AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loOffice2003)
            'End of toggle button

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Ultra Flat"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loOffice2003 = loAllowForm
            With loOffice2003
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Ultra Flat" Then
                    .Down = True
                End If
            End With
            AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loOffice2003)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Style3D"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loOffice2003 = loAllowForm
            With loOffice2003
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Style3D" Then
                    .Down = True
                End If
            End With
            AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loOffice2003)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Office2003"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loOffice2003 = loAllowForm
            With loOffice2003
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Office2003" Then
                    .Down = True
                End If
            End With
            AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loOffice2003)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Native"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loOffice2003 = loAllowForm
            With loOffice2003
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Native" Then
                    .Down = True
                End If
            End With
            AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loOffice2003)


            loInnerItem = New DevExpress.XtraBars.BarSubItem
            loInnerItem.Caption = "Skins"
            loItem2 = loInnerItem
            With loItem2
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
            End With
            lcItem1.AddItem(loItem2)

            ' Lists every skin registered at this point, which is before the bonus skins are
            ' registered further down.
            For Each skin In DevExpress.Skins.SkinManager.Default.Skins
                loOffice2003 = New DevExpress.XtraBars.BarButtonItem
                loOffice2003.Caption = skin.SkinName
                loOffice2003.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
                loOffice2003.GroupIndex = 2
                With loOffice2003
                    .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                    .Appearance.Options.UseFont = True
                    .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                    .AppearanceDisabled.Options.UseFont = True
                    If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = skin.SkinName Then
                        .Down = True
                    End If
                End With
                AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
                loItem2.AddItem(loOffice2003)
            Next

            lcSkin1 = 0
            ' Remembers how many skins the Skins submenu received, so the next pass can skip that
            ' many.
            lcSkin2 = loItem2.ItemLinks.Count

            loItem2 = New DevExpress.XtraBars.BarSubItem
            loItem2.Caption = "Office Skins"
            With loItem2
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
            End With
            lcItem1.AddItem(loItem2)

            ' The second pass walks the same collection and adds only entries past position
            ' lcSkin2. Nothing is registered between the two passes, so this submenu receives only
            ' skins that sit after the first lcSkin2 entries.
            For Each skin In DevExpress.Skins.SkinManager.Default.Skins
                lcSkin1 = lcSkin1 + 1
                If lcSkin1 > lcSkin2 Then
                    loOffice2003 = New DevExpress.XtraBars.BarButtonItem
                    loOffice2003.Caption = skin.SkinName
                    loOffice2003.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
                    loOffice2003.GroupIndex = 2
                    With loOffice2003
                        .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                        .Appearance.Options.UseFont = True
                        .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                        .AppearanceDisabled.Options.UseFont = True
                        If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = skin.SkinName Then
                            .Down = True
                        End If
                    End With
                    AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
                    loItem2.AddItem(loOffice2003)
                End If
            Next

            ' After the pass, lcSkin1 equals the full count before bonus registration and becomes
            ' the new cut-off. For example, with 20 skins here and 40 after BonusSkins.Register,
            ' the Bonus Skins submenu gets positions 21 to 40.
            lcSkin2 = lcSkin1
            lcSkin1 = 0


            loInnerItem = New DevExpress.XtraBars.BarSubItem
            loInnerItem.Caption = "Bonus Skins"
            loItem2 = loInnerItem
            lcItem1.AddItem(loItem2)
            ' Registration happens after the cut-off is fixed, so the loop below sees the added
            ' bonus skins as positions beyond lcSkin2.
            BonusSkins.Register()
            For Each skin In DevExpress.Skins.SkinManager.Default.Skins


                lcSkin1 = lcSkin1 + 1
                If lcSkin1 > lcSkin2 Then
                    loOffice2003 = New DevExpress.XtraBars.BarButtonItem
                    loOffice2003.Caption = skin.SkinName
                    loOffice2003.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
                    loOffice2003.GroupIndex = 2
                    With loOffice2003
                        .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                        .Appearance.Options.UseFont = True
                        .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                        .AppearanceDisabled.Options.UseFont = True
                        If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = skin.SkinName Then
                            .Down = True
                        End If
                    End With
                    AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
                    loItem2.AddItem(loOffice2003)
                End If
            Next

            ' Index 1 is the Flat item, the link after Allow Form Skin, so the group line
            ' separates the form-skin toggle from the style and skin choices.
            lcItem1.ItemLinks(1).BeginGroup = True
            lcSkinName = GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "")

            ' Replays the saved choice. The first manager item whose caption equals the saved name
            ' gets a synthetic click built from its most recent link, because LD_SkinMenu_Click
            ' reads e.Link.Caption. If no item matches, nothing is applied here.
            For lcNo As Integer = 0 To p_BarManager.Items.Count - 1
                If p_BarManager.Items(lcNo).Caption = lcSkinName Then
                    Dim e As New DevExpress.XtraBars.ItemClickEventArgs(p_BarManager.Items(lcNo), p_BarManager.Items(lcNo).Links.GetRecentLink(0))
                    LD_SkinMenu_Click(Me, e)
                    Exit For
                End If
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ' Joined from the other LDcommonFunctions version: RemoveMenu's flags.
    Const MF_BYPOSITION As Integer = &H400
    ''' <summary>
    ''' MF_BYPOSITION makes RemoveMenu treat nPosition as a zero-based index rather than a command
    ''' id.
    ''' </summary>
    Const MF_REMOVE As Integer = &H1000

    ''' <summary>
    ''' Click on a skin in the gallery: applies it and keeps its name for the next start, as
    ''' LD_SkinMenu_Click does for the menu items.
    ''' </summary>
    Private Sub LD_SkinMenu_Click_New(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs)
        Try
            ' Unlike the menu handler, this neither resets the style nor changes form skinning;
            ' only SkinName changes.
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = e.Item.Caption
            SaveSetting(Application.ProductName, "ChangeSkin", "SkinName", e.Item.Caption)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Click Event For Look and feel
    ''' </summary>
    Private Sub LD_SkinMenu_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim lcSkinName As String
        Try
            ' The caption is the only input. "Allow Form Skin" toggles form skinning, and any
            ' other caption is applied as a skin name, with Flat, Style3D, Ultra Flat and
            ' Office2003 also switching to their look-and-feel style. The resulting name is saved
            ' at the end, so both menu builders can restore it on the next start.
            lcSkinName = e.Link.Caption
            If lcSkinName.Trim = "" Then
                Exit Sub
            End If
            ' Resets the default look and feel before applying the new choice, so a Flat or
            ' Style3D style set by an earlier click does not stay in force.
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetDefaultStyle()
            If lcSkinName = "Allow Form Skin" Then
                ' The toggle flips the saved FormSkin value and ignores the item's own Down state.
                ' Empty means off, so this branch turns skinning on and stores "Y"; any other
                ' value turns it off and stores an empty string.
                If GetSetting(Application.ProductName, "ChangeSkin", "FormSkin", "") = "" Then
                    DevExpress.Skins.SkinManager.EnableFormSkins()
                    DevExpress.Skins.SkinManager.EnableMdiFormSkins()
                    SaveSetting(Application.ProductName, "ChangeSkin", "FormSkin", "Y")
                Else
                    DevExpress.Skins.SkinManager.DisableFormSkins()
                    DevExpress.Skins.SkinManager.DisableMdiFormSkins()
                    SaveSetting(Application.ProductName, "ChangeSkin", "FormSkin", "")
                End If
                ' The reset above cleared the current skin, so the saved skin name is reapplied.
                ' The save at the end then rewrites that same name rather than storing the
                ' toggle's caption.
                lcSkinName = GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "")
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = lcSkinName
            Else
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = lcSkinName

                If lcSkinName = "Flat" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetFlatStyle()
                End If
                If lcSkinName = "Style3D" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle3D()
                End If
                If lcSkinName = "Ultra Flat" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetUltraFlatStyle()
                End If
                If lcSkinName = "Office2003" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetOffice2003Style()
                End If


                ' On every skin change, form skinning follows the saved FormSkin value, so it
                ' stays as the toggle last left it.
                If GetSetting(Application.ProductName, "ChangeSkin", "FormSkin", "") <> "" Then
                    DevExpress.Skins.SkinManager.EnableFormSkins()
                    DevExpress.Skins.SkinManager.EnableMdiFormSkins()
                Else
                    DevExpress.Skins.SkinManager.DisableFormSkins()
                    DevExpress.Skins.SkinManager.DisableMdiFormSkins()
                End If
            End If

            ' Stored under the product name in VB's registry settings, where both menu builders
            ' read it back.
            SaveSetting(Application.ProductName, "ChangeSkin", "SkinName", lcSkinName)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Removes the last two entries of the window's system menu by position, which in the standard
    ''' window menu are Close and the separator above it, then redraws the title bar. The last item
    ''' goes first: with 7 items, position 6 is removed and then 5. The reverse order would shift
    ''' the old last item down to 5 and leave 6 out of range. Return values are ignored, so a menu
    ''' with fewer entries fails without an exception.
    ''' </summary>
    Public Sub LD_DisableCloseButton(ByVal hwnd As IntPtr)
        Try
            Dim hmenu As IntPtr = GetSystemMenu(hwnd, False)
            Dim lcMenu As Integer
            lcMenu = GetMenuItemCount(hmenu)
            RemoveMenu(hmenu, lcMenu - 1, MF_REMOVE Or MF_BYPOSITION)
            RemoveMenu(hmenu, lcMenu - 2, MF_REMOVE Or MF_BYPOSITION)
            DrawMenuBar(hwnd)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Without lbdomaincheck, only the regex result is returned, with no message. With it, a failed
    ''' match shows a message and returns False. A match is then looked up in tbldomain when the
    ''' global gcEmailDomainCheck is "Y"; otherwise the match alone decides.
    ''' </summary>
    Public Function LD_EmailCheck(ByVal p_EmailAddress As String, Optional lbdomaincheck As Boolean = False) As Boolean
        Dim email As Match = Regex.Match(p_EmailAddress, "^([\w\.\-]+)@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$")
        Dim lcSqlQuery As String
        Dim lcCheckError As String
        Dim lcDomainName As String
        Dim lnsubstring As Integer
        Dim lnlength As Integer
        Dim loValidate As clsValidate
        If lbdomaincheck Then
            If email.Success Then
                If gcEmailDomainCheck = "Y" Then
                    lcSqlQuery = ""
                    lcCheckError = ""
                    lnsubstring = InStr(p_EmailAddress, "@")
                    lnlength = p_EmailAddress.Trim.Length - lnsubstring
                    lcDomainName = p_EmailAddress.Trim.Substring(lnsubstring, lnlength)
                    ' Quotes are doubled so the domain stays one SQL string literal; the lookup is
                    ' an exact match on cdomainname.
                    lcSqlQuery = " select cdomainname from tbldomain where cdomainname = '" & lcDomainName.Replace("'", "''") & "'"
                    loValidate = New clsValidate
                    lcCheckError = loValidate.GetRecord(lcSqlQuery)
                    ' An empty result from GetRecord is treated as a domain that is not in the
                    ' table.
                    If lcCheckError = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Email Id Domain", "ZENSATRO -  Email Validation")
                        Return False
                    ElseIf lcCheckError = "notprovided.com" Then
                        If p_EmailAddress.Trim.ToLower <> "notprovided@notprovided.com" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Email Id", "ZENSATRO -  Email Validation")
                            Return False
                        End If
                        Return True
                    Else
                        Return True
                    End If
                Else
                    Return email.Success
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO -  Email Validation")
                Return email.Success
            End If
        Else
            Return email.Success
        End If

    End Function
    ''' <summary>
    ''' Rejects non-numeric input, then asks the database whether the number consists of a single
    ''' repeated digit. Every failure shows the same message and returns False.
    ''' </summary>
    Public Function LD_MobileCheck(ByVal p_Mobilenumber As String) As Boolean
        Dim lcSqlQuery As String = ""
        Dim lcCheckError As String = ""
        Dim loValidate As clsValidate = New clsValidate
        If Not (IsNumeric(p_Mobilenumber)) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Mobile Number", "ZENSATRO -  Mobile Validation")
            Return False
        Else
            Try
                lcSqlQuery = ""
                lcCheckError = ""
                loValidate = New clsValidate
                ' In this Oracle query, to_number drops leading zeros, replace removes every
                ' occurrence of the first digit, and nvl turns the null length of an empty
                ' remainder into 0. So "9999999999" gives 0 and is rejected, while "9876543210"
                ' leaves "876543210" and gives 9. A to_number error or a non-integer result lands
                ' in the catch.
                lcSqlQuery = " select nvl(length(trim(replace(to_number('" & p_Mobilenumber.Replace("'", "''") & "')," & "substr(to_number('" & p_Mobilenumber.Replace("'", "''") & "'),1,1),null))),0) from  dual "
                lcCheckError = loValidate.GetRecord(lcSqlQuery)
                ' The exact string "6666666666" is exempt from the repeated-digit rule.
                If Convert.ToInt32(lcCheckError) = 0 And p_Mobilenumber.Trim <> "6666666666" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Mobile Number", "ZENSATRO -  Mobile Validation")
                    Return False
                End If
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Mobile Number", "ZENSATRO -  Mobile Validation")
                Return False
            End Try
            Return True
        End If

    End Function
    ''' <summary>
    ''' Shared, so it needs no instance. The input must be exactly five capital letters, four digits
    ''' and one capital letter, as in "ABCDE1234F". Regex stays case-sensitive despite Option
    ''' Compare Text, so "abcde1234f" fails, as does any surrounding space.
    ''' </summary>
    Public Shared Function LD_PANCheck(ByVal p_PANNumber As String) As Boolean
        Dim pan As Match = Regex.Match(p_PANNumber, "^[A-Z]{5}\d{4}[A-Z]{1}$")
        Return pan.Success
    End Function


    ''' <param name="p_MainMenu">Pass the current menu object</param>
    Public Sub LD_CreateSkinMenu_New(ByVal p_MainMenu As DevExpress.XtraBars.Bar, ByVal p_BarManager As DevExpress.XtraBars.BarManager, Optional ByVal p_FontName As String = "Tahoma", Optional ByVal p_FontSize As Single = 7.8F)
        ' Builds the same Look And Feel submenu as LD_CreateSkinMenu, but all registered skins,
        ' bonus skins included, go into one gallery drop-down instead of three submenus. The
        ' toggle and the Flat, Ultra Flat, Style3D, Office2003 and Native check items are kept.
        ' After the replay, a saved name that matches no bar item is assigned directly, which
        ' covers skins chosen from the gallery.
        Dim lcItem1 As DevExpress.XtraBars.BarSubItem
        Dim loOffice2003 As DevExpress.XtraBars.BarButtonItem
        Dim loAllowForm As DevExpress.XtraBars.BarButtonItem
        Dim loFirstItem As DevExpress.XtraBars.BarButtonItem
        Dim lcSkinName As String
        Dim lbYes As Boolean
        Try
            'Create section for look and feel of application
            lcItem1 = New DevExpress.XtraBars.BarSubItem
            lcItem1.Caption = "&Look And Feel"
            lcItem1.Name = "mnuLookAndFeel"
            With lcItem1
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
            End With
            p_MainMenu.AddItem(lcItem1)
            'End of look and feel
            'Item1 toggle button 
            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Allow Form Skin"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 0
            loAllowForm.Down = False
            loOffice2003 = loAllowForm
            With loOffice2003
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "FormSkin", "") <> "" Then
                    .Down = True
                    DevExpress.Skins.SkinManager.EnableFormSkins()
                    DevExpress.Skins.SkinManager.EnableMdiFormSkins()
                End If
            End With
            AddHandler loOffice2003.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loOffice2003)


            ' Registered before the gallery is filled, so the bonus skins appear in it.
            BonusSkins.Register()

            ' The drop-down gets its own new RibbonControl, and clicks on gallery items go to
            ' LD_SkinMenu_Click_New, not to the menu handler.
            Dim lcGallDrop As New DevExpress.XtraBars.Ribbon.GalleryDropDown
            AddHandler lcGallDrop.Gallery.ItemClick, AddressOf LD_SkinMenu_Click_New
            lcGallDrop.Ribbon = New DevExpress.XtraBars.Ribbon.RibbonControl
            DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGalleryDropDown(lcGallDrop, True)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Skins"
            loAllowForm.Name = "loSkinGallery"
            ' ActAsDropDown with the DropDown style makes the whole button open the gallery.
            loAllowForm.ActAsDropDown = True
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
            loAllowForm.DropDownControl = lcGallDrop
            loFirstItem = loAllowForm
            lcItem1.AddItem(loFirstItem)


            ' A hidden check item in the style group with no click handler. If it is among the
            ' manager's items, a saved "Apex" matches it in the restore loop and is applied
            ' through LD_SkinMenu_Click.
            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Apex"
            loAllowForm.Name = "loApex"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loAllowForm.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            loFirstItem = loAllowForm
            lcItem1.AddItem(loFirstItem)


            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Flat"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loFirstItem = loAllowForm
            With loFirstItem
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Flat" Then
                    .Down = True
                End If
            End With
            AddHandler loFirstItem.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loFirstItem)
            'End of toggle button

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Ultra Flat"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loFirstItem = loAllowForm
            With loFirstItem
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Ultra Flat" Then
                    .Down = True
                End If
            End With
            AddHandler loFirstItem.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loFirstItem)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Style3D"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loFirstItem = loAllowForm
            With loFirstItem
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Style3D" Then
                    .Down = True
                End If
            End With
            AddHandler loFirstItem.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loFirstItem)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Office2003"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loFirstItem = loAllowForm
            With loFirstItem
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Office2003" Then
                    .Down = True
                End If
            End With
            AddHandler loFirstItem.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loFirstItem)

            loAllowForm = New DevExpress.XtraBars.BarButtonItem
            loAllowForm.Caption = "Native"
            loAllowForm.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
            loAllowForm.GroupIndex = 2
            loFirstItem = loAllowForm
            With loFirstItem
                .Appearance.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .Appearance.Options.UseFont = True
                .AppearanceDisabled.Font = New System.Drawing.Font(p_FontName, p_FontSize)
                .AppearanceDisabled.Options.UseFont = True
                If GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "") = "Native" Then
                    .Down = True
                End If
            End With
            AddHandler loFirstItem.ItemClick, AddressOf LD_SkinMenu_Click
            lcItem1.AddItem(loFirstItem)


            ' Here index 1 is the Skins gallery button, so the separator falls between the
            ' form-skin toggle and the skin choices.
            lcItem1.ItemLinks(1).BeginGroup = True
            lcSkinName = GetSetting(Application.ProductName, "ChangeSkin", "SkinName", "")

            ' lbYes records whether a bar item matched; a match is replayed as a synthetic click,
            ' as in LD_SkinMenu_Click. Gallery skins have no bar item, so for them the saved name
            ' is assigned straight to the default look and feel below.
            For lcNo As Integer = 0 To p_BarManager.Items.Count - 1
                If p_BarManager.Items(lcNo).Caption = lcSkinName Then
                    lbYes = True
                    Dim e As New DevExpress.XtraBars.ItemClickEventArgs(p_BarManager.Items(lcNo), p_BarManager.Items(lcNo).Links.GetRecentLink(0))
                    LD_SkinMenu_Click(Me, e)
                    Exit For
                End If
            Next

            If Not (lbYes) Then
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = lcSkinName
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
