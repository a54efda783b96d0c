' Builds a DevExpress toolbar from text entries and turns its buttons on or off as the form moves
' between editing and saved states. LD_ToolBar first hooks the form and bar manager to the shared
' ActionAudit instance. It then makes one button per list entry, and LD_EnableDisableToolBar later
' matches those buttons by Name. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Partial Public Class LDToolBar
    Public Sub LD_EnableDisableToolBar(e As DevExpress.XtraBars.BarManager, p_MenuName As String)
        ' In New or Edit mode only Save, Exit and Refresh stay usable; any other menu name than
        ' those handled here leaves every button as it is.
        If p_MenuName = "New" Or p_MenuName = "Edit" Then
            For Each item In e.Items
                If (item.name = "Save" Or item.name = "Exit" Or item.name = "Refresh") Then  ' ¾²±â, ÀúÀå, Á¾·á
                    item.enabled = True
                Else
                    item.enabled = False
                End If
            Next
        ElseIf p_MenuName = "Save" Then
            ' After a save, every button except Save is enabled again.
            For Each item In e.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
        End If
    End Sub

    Public Sub LD_ToolBar(e As DevExpress.XtraEditors.XtraForm, p_BarManager As DevExpress.XtraBars.BarManager, p_Bar As DevExpress.XtraBars.Bar, p_List As ArrayList)
        Call AddBarOperationHandler(e, p_BarManager)
        Dim Caption, MenuName, MenuKey As String
        Dim ImageIndex As Integer
        Dim BtnMenu As DevExpress.XtraBars.BarButtonItem
        Dim fix_window_index = 0

        For i = fix_window_index To p_List.Count - 1
            p_BarManager.AllowCustomization = False
            With p_Bar
                .OptionsBar.AllowQuickCustomization = False
                .OptionsBar.DisableClose = True
                .OptionsBar.DisableCustomization = True
                .OptionsBar.UseWholeRow = True
            End With

            Dim key As String = String.Empty

            ' The character after "&" is the shortcut letter and the one character after "$" is
            ' the image index. Removing the marker shifts that character into the marker's
            ' position, which is what Mid reads. Example "Sa&ve$4": key "v", index 4, Name "Save",
            ' shown caption "Sa&ve".
            If InStr(p_List(i), "&") <> 0 Then
                '$2%(&N)ÀúÀå@9562
                key = Mid$(Replace(p_List(i), "&", ""), InStr(p_List(i), "&"), 1)
            End If

            Dim index As Integer = -1

            ' Only one character is read, so the image index is a single digit; without "$" it
            ' stays -1.
            If InStr(p_List(i), "$") <> 0 Then
                index = Mid$(Replace(p_List(i), "$", ""), InStr(p_List(i), "$"), 1)
            End If

            Caption = Replace(p_List(i), "&", "")
            MenuName = p_List(i)
            If InStr(p_List(i), "$") <> 0 Then
                ' Text from "$" onward is cut off; Name also loses the "&", while the shown
                ' caption keeps it.
                Caption = Mid(Caption, 1, InStr(Caption, "$") - 1)
                MenuName = Mid(p_List(i), 1, InStr(p_List(i), "$") - 1)
            End If

            ' An entry with nothing before "$" creates no button.
            If Caption <> "" Then
                BtnMenu = New DevExpress.XtraBars.BarButtonItem
                p_Bar.AddItem(BtnMenu)
                BtnMenu.Caption = MenuName.Trim
                BtnMenu.Id = 0
                BtnMenu.Name = Caption
                BtnMenu.ImageIndex = index
                BtnMenu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph

                ' The shortcut is Ctrl plus the upper-cased letter parsed as a Keys value, so "v"
                ' becomes Ctrl+V; an entry without "&" gets no shortcut.
                If String.IsNullOrEmpty(key.Trim) Then
                Else
                    BtnMenu.ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.Control Or CType([Enum].Parse(GetType(System.Windows.Forms.Keys), key.ToUpper), Keys))
                End If
            End If
        Next
    End Sub
    ' Joined from LDToolBar.Designer.vb (FormHandlers), the other version: the action audit hears the form's
    ' closing and the toolbar's clicks, and keeps the bar manager under the menu item that opened the form.
    Private Sub AddBarOperationHandler(ByVal Frm As DevExpress.XtraEditors.XtraForm, ByVal BarManager As DevExpress.XtraBars.BarManager)
        AddHandler Frm.FormClosing, AddressOf ActionAudit.Instance.frm_FormClosing
        AddHandler BarManager.ItemClick, AddressOf ActionAudit.Instance.BarMgrOperation_ItemClick
        Dim MenuParentFrm As Object = Nothing
        If TypeOf BarManager.Form Is UCMenuBar Then
            MenuParentFrm = TryCast(BarManager.Form, UCMenuBar).mnuParentFrm
        ElseIf TypeOf BarManager.Form Is IMenuDetails Then
            MenuParentFrm = TryCast(BarManager.Form, IMenuDetails).Menu
        End If
        ' A bar manager whose form is neither UCMenuBar nor IMenuDetails is not recorded, and for
        ' a menu already listed the first bar manager is kept.
        If MenuParentFrm IsNot Nothing Then
            If Not ActionAudit.Instance.BarManagerList.Contains(MenuParentFrm) Then
                ActionAudit.Instance.BarManagerList.Add(MenuParentFrm, BarManager)
            End If
        End If
    End Sub
End Class
