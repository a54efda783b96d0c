Option Compare Text

Imports DevExpress.XtraBars

Public Class LDToolBar
    ''======================================================
    ')*  Purpose     : For setup toolbar items.
    ''======================================================

#Region "Public Methods"
    Private Sub FormHandlers(ByVal Frm As DevExpress.XtraEditors.XtraForm, ByVal BarManager As BarManager)
        AddHandler Frm.FormClosing, AddressOf ActionAudit.Instance.frm_FormClosing
        AddHandler BarManager.ItemClick, AddressOf ActionAudit.Instance.BarMgrOperation_ItemClick
        Dim MenuParentFrm As Object = Nothing
        If TypeOf BarManager.Form Is UCMenuBar Then
            MenuParentFrm = TryCast(BarManager.Form, UCMenuBar).mnuParentFrm
        ElseIf TypeOf BarManager.Form Is IMenuDetails Then
            MenuParentFrm = TryCast(BarManager.Form, IMenuDetails).Menu
        End If
        If MenuParentFrm IsNot Nothing Then
            If Not ActionAudit.Instance.BarManagerList.Contains(MenuParentFrm) Then
                ActionAudit.Instance.BarManagerList.Add(MenuParentFrm, BarManager)
            End If
        End If
    End Sub

    Public Sub LD_EnableDisableToolBar(ByVal e As DevExpress.XtraBars.BarManager, ByVal pmenuname As String)
        Dim ToolBrItem As Object
        If pmenuname = "NEW" Or pmenuname = "AddRecord" Then
            For Each ToolBrItem In e.Items
                With ToolBrItem
                    If .Caption = "Cancel" Or .Caption = "Refresh" Or .Caption = "Open" Then
                        ToolBrItem.Enabled = True
                    Else
                        ToolBrItem.Enabled = False
                    End If
                End With
            Next
        ElseIf pmenuname = "Cancel" Then
            For Each ToolBrItem In e.Items
                With ToolBrItem
                    If .Caption = "Cancel" Then
                        ToolBrItem.Enabled = False
                    Else
                        ToolBrItem.Enabled = True
                    End If
                End With
            Next
        End If

    End Sub
#End Region

#Region "Public Methods"
    Public Sub LD_ToolBar(ByVal e As DevExpress.XtraEditors.XtraForm, _
                          ByVal pbarmanager As DevExpress.XtraBars.BarManager, _
                          ByVal pbar As DevExpress.XtraBars.Bar, _
                          ByVal plist As ArrayList)

        FormHandlers(e, pbarmanager)

        Dim plistindex As Integer

        For plistindex = 0 To plist.Count - 1
            pbarmanager.AllowCustomization = False
            With pbar
                .OptionsBar.AllowQuickCustomization = False
                .OptionsBar.DisableClose = True
                .OptionsBar.DisableCustomization = True
                .OptionsBar.UseWholeRow = True
            End With
            Dim sshortcutkey As String = String.Empty
            If InStr(CStr(plist(plistindex)), "~[SC]", CompareMethod.Text) Then
                sshortcutkey = Mid(Replace(CStr(plist(plistindex)), "~[SC]", "", 1, , CompareMethod.Text), _
                                           InStr(CStr(plist(plistindex)), "~[SC]", CompareMethod.Text), 1)
            End If
            Dim vImageIndex As Integer = -1
            If InStr(CStr(plist(plistindex)), "~[II]", CompareMethod.Text) Then
                vImageIndex = CInt(Mid(Replace(CStr(plist(plistindex)), "~[II]", "", 1, , CompareMethod.Text), _
                                           InStr(CStr(plist(plistindex)), "~[II]", CompareMethod.Text), 1))
            End If

            Dim si As String = Replace(CStr(plist(plistindex)), "~[SC]", "", 1, , CompareMethod.Text) '' name
            Dim ci As String = CStr(plist(plistindex)) '' cptn

            If InStr(CStr(plist(plistindex)), "~[II]", CompareMethod.Text) Then
                si = Mid(si, 1, InStr(si, "~[II]", CompareMethod.Text) - 1)
                ci = Mid(CStr(plist(plistindex)), 1, InStr(CStr(plist(plistindex)), "~[II]", CompareMethod.Text) - 1)
            End If

            If Not si = "" Then
                Dim barbtnitem As New DevExpress.XtraBars.BarButtonItem
                Dim itmlink = pbar.AddItem(barbtnitem)
                With barbtnitem
                    .Caption = ci.Trim
                    .Id = 0
                    .Name = si
                    .ImageIndex = vImageIndex
                    .PaintStyle = BarItemPaintStyle.CaptionGlyph
                    If Not String.IsNullOrEmpty(sshortcutkey.Trim) Then
                        Dim pKey As System.Windows.Forms.Keys = CType(System.Enum.Parse(GetType(System.Windows.Forms.Keys), sshortcutkey.ToUpper), System.Windows.Forms.Keys)
                        .ItemShortcut = New BarShortcut(Keys.Control Or pKey)
                    End If
                End With
            End If
        Next
    End Sub
#End Region
End Class
