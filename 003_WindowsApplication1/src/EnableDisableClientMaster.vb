' Switches controls hosted in a DevExpress layout between an editable and a locked state.
' EnableDisable creates the shared LstOfControls list and has AddControls fill it recursively from
' the passed layout elements. It then sets Enabled on ordinary controls and the view's Editable
' flag on grids, all between BeginUpdate and EndUpdate, and drops the list at the end.
' MakeReadlonly works on its own: it walks the elements to fixed depths and changes ReadOnly and
' ContentVisible only on text, combo and lookup editors.
Option Compare Text
Imports System.Windows.Forms
Public Class EnableDisableClientMaster
    ''' <summary>
    ''' Holds Nothing outside an EnableDisable run, so calling AddControls directly fails with a
    ''' NullReferenceException at its first Add or AddRange. Because the field is Shared,
    ''' overlapping EnableDisable runs would use the same list.
    ''' </summary>
    Public Shared LstOfControls As List(Of Control)

    ''' <summary>
    ''' Walks a layout tree and collects its hosted controls. Tab pages, nested LayoutControlGroups
    ''' and TabbedControlGroups inside a group are visited recursively; a TabbedControlGroup on a tab
    ''' page is not visited. A control reachable from two passed elements is added twice, which only sets
    ''' the same value twice.
    ''' </summary>
    Public Shared Sub AddControls(ByRef layGrp As Object)
        'if type is group
        If (TypeOf (layGrp) Is DevExpress.XtraLayout.TabbedControlGroup) Then
            ' Each tab page is itself a LayoutControlGroup. Its sub-groups are recursed into first
            ' and its own hosted controls are appended afterwards, so nested controls come before
            ' the page's direct ones in the list.
            For Each LayCntrlGrp As DevExpress.XtraLayout.LayoutControlGroup In CType(layGrp, DevExpress.XtraLayout.TabbedControlGroup).TabPages
                Dim objs = From b As DevExpress.XtraLayout.BaseLayoutItem In LayCntrlGrp.Items Where TypeOf CType(b, DevExpress.XtraLayout.BaseLayoutItem) Is DevExpress.XtraLayout.LayoutControlGroup Select CType(b, DevExpress.XtraLayout.BaseLayoutItem)
                For Each ss As DevExpress.XtraLayout.BaseLayoutItem In objs
                    AddControls(ss)
                Next ss

                ' Keeps only LayoutControlItems whose Control is set. Any other BaseLayoutItem,
                ' such as an EmptySpaceItem, is dropped by the Where clause.
                Dim controlarray As Control() = (From b As DevExpress.XtraLayout.BaseLayoutItem In LayCntrlGrp.Items Where TypeOf CType(b, DevExpress.XtraLayout.BaseLayoutItem) Is DevExpress.XtraLayout.LayoutControlItem AndAlso CType(b, DevExpress.XtraLayout.LayoutControlItem).Control IsNot Nothing Select CType(b, DevExpress.XtraLayout.LayoutControlItem).Control).Cast(Of Control).ToArray()

                If controlarray.Count > 0 Then
                    LstOfControls.AddRange(controlarray)
                End If
            Next LayCntrlGrp

        ElseIf (TypeOf (layGrp) Is DevExpress.XtraLayout.LayoutControlGroup) Then
            ' Unlike a tab page, a plain group recurses into both nested groups and tabbed groups,
            ' so chains of groups and tabs of any depth are reached through this branch.
            Dim objs = From b As DevExpress.XtraLayout.BaseLayoutItem In CType(layGrp, DevExpress.XtraLayout.LayoutControlGroup).Items Where TypeOf CType(b, DevExpress.XtraLayout.BaseLayoutItem) Is DevExpress.XtraLayout.LayoutControlGroup OrElse TypeOf CType(b, DevExpress.XtraLayout.BaseLayoutItem) Is DevExpress.XtraLayout.TabbedControlGroup Select CType(b, DevExpress.XtraLayout.BaseLayoutItem)
            For Each ss As DevExpress.XtraLayout.BaseLayoutItem In objs
                AddControls(ss)
            Next ss

            Dim controlarray As Control() = (From b As DevExpress.XtraLayout.BaseLayoutItem In CType(layGrp, DevExpress.XtraLayout.LayoutControlGroup).Items Where TypeOf CType(b, DevExpress.XtraLayout.BaseLayoutItem) Is DevExpress.XtraLayout.LayoutControlItem AndAlso CType(b, DevExpress.XtraLayout.LayoutControlItem).Control IsNot Nothing Select CType(b, DevExpress.XtraLayout.LayoutControlItem).Control).Cast(Of Control).ToArray()

            If controlarray.Count > 0 Then
                LstOfControls.AddRange(controlarray)
            End If

        ElseIf (TypeOf (layGrp) Is DevExpress.XtraLayout.LayoutControlItem AndAlso CType(layGrp, DevExpress.XtraLayout.LayoutControlItem).Control IsNot Nothing) Then
            'if type is item
            Dim cntrl As Control = CType(layGrp, DevExpress.XtraLayout.LayoutControlItem).Control
            ' Reached when a single LayoutControlItem is passed in LayControls. Any other element
            ' type, or an item with no control, adds nothing.
            LstOfControls.Add(cntrl)
        End If

    End Sub
    ''' <summary>
    ''' BeginUpdate here pairs with the final EndUpdate, which also runs when an exception occurs.
    ''' </summary>
    Public Shared Sub EnableDisable(ByRef layControl As DevExpress.XtraLayout.LayoutControl, ByRef LayControls As Object(), Enable As Boolean)
        layControl.BeginUpdate()
        ' Every run gets a new list, so controls collected by an earlier call never carry over.
        LstOfControls = New List(Of Control)
        Try

        For Each layControlgrp As Object In LayControls
            AddControls(layControlgrp)
        Next

        ' Both queries are deferred and read LstOfControls only when their loops run. The test
        ' compares exact runtime types, so a class derived from GridControl goes to allOthers and
        ' has Enabled switched instead.
        Dim allOthers = From s As Control In LstOfControls Where (Not CType(s, Control).GetType().Equals(GetType(DevExpress.XtraGrid.GridControl))) Select CType(s, Control)
        Dim allGrids = From s As Control In LstOfControls Where (CType(s, Control).GetType().Equals(GetType(DevExpress.XtraGrid.GridControl))) Select CType(s, Control)

        ' This nested BeginUpdate is balanced by the inner Finally, so each BeginUpdate in this
        ' method has exactly one EndUpdate on every path.
        layControl.BeginUpdate()
        Try
        For Each O As Control In allOthers
            ' With Enable False, a hosted TextEdit or button becomes disabled, and any child
            ' controls follow through WinForms Enabled inheritance.
            O.Enabled = Enable
        Next
        ' If a grid's MainView is not a ColumnView, the cast throws. Both Finally blocks still run
        ' before the exception reaches the caller, and grids later in the list stay unchanged.
        For Each O1 As Control In allGrids
            ' Grids stay enabled so they can still scroll; only editing is switched. Any
            ' ColumnView-based MainView (grid, card or layout view) is handled.
            CType(CType(CType(O1, Object), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Base.ColumnView).OptionsBehavior.Editable = Enable
        Next

        Finally
        layControl.EndUpdate()
        End Try
        Finally
        ' Clearing and releasing the list on every path means no collected control references are
        ' kept after the call.
        LstOfControls.Clear()
        LstOfControls = Nothing
        layControl.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Walks fixed depths only, with late binding on Object. Enable True clears ReadOnly and shows
    ''' content; Enable False sets ReadOnly and hides content. Any exception is logged, and every
    ''' element after it is left unchanged.
    ''' </summary>
    Public Shared Sub MakeReadlonly(ByRef layControl As DevExpress.XtraLayout.LayoutControl, ByRef LayControls As Object(), Enable As Boolean)
        ' For a LayoutControlGroup element, only items inside its child groups and inside groups
        ' on the tab pages of its child tabbed groups are changed, not its own direct items. For a
        ' TabbedControlGroup element, only items inside groups on each tab page, and one level of
        ' groups below those, are changed.
        Try
            For Each element As Object In LayControls
                'if type is group
                If (TypeOf (element) Is DevExpress.XtraLayout.LayoutControlGroup) Then
                    ' element is typed Object, so Items, TabPages, Control and Properties are
                    ' resolved at run time. An element lacking one of them raises an exception
                    ' that the Catch below logs.
                    For Each LayCntrlGrp As Object In element.Items
                        If TypeOf LayCntrlGrp Is DevExpress.XtraLayout.LayoutControlGroup Then
                            For Each k As Object In LayCntrlGrp.Items
                                If Not TypeOf (k) Is DevExpress.XtraLayout.LayoutControlItem OrElse k.Control Is Nothing Then
                                    Continue For
                                Else
                                    ' Option Compare Text makes this name match case-insensitive.
                                    ' Items with no hosted control are skipped above.
                                    Select Case k.Control.GetType().Name
                                        ' Matching uses the runtime type name, so any other editor
                                        ' type, including ones derived from these three, is left
                                        ' untouched.
                                        Case "LookUpEdit", "ComboBoxEdit", "TextEdit"
                                            k.ContentVisible = Enable
                                            k.Control.Properties.ReadOnly = Not Enable
                                    End Select
                                End If
                            Next
                        ElseIf TypeOf LayCntrlGrp Is DevExpress.XtraLayout.TabbedControlGroup Then
                            ' Only tab pages that are LayoutControlGroups are entered, and only
                            ' their child groups' items are visited, so controls placed directly
                            ' on such a tab page are not changed.
                            For Each tabpage As Object In LayCntrlGrp.TabPages
                                If (TypeOf (tabpage) Is DevExpress.XtraLayout.LayoutControlGroup) Then
                                    For Each LayCntrlGrp1 As Object In tabpage.Items
                                        If TypeOf LayCntrlGrp1 Is DevExpress.XtraLayout.LayoutControlGroup Then
                                            For Each G As Object In LayCntrlGrp1.Items
                                                If Not TypeOf (G) Is DevExpress.XtraLayout.LayoutControlItem OrElse G.Control Is Nothing Then
                                                    Continue For
                                                Else
                                                    Select Case G.Control.GetType().Name
                                                        Case "LookUpEdit", "ComboBoxEdit", "TextEdit"
                                                            G.ContentVisible = Enable
                                                            G.Control.Properties.ReadOnly = Not Enable
                                                    End Select
                                                End If
                                            Next
                                        End If
                                    Next
                                End If
                            Next

                        End If
                    Next
                ElseIf (TypeOf (element) Is DevExpress.XtraLayout.TabbedControlGroup) Then
                    For Each tabpage As Object In element.TabPages
                        For Each LayCntrlGrp As Object In tabpage.Items
                            If TypeOf LayCntrlGrp Is DevExpress.XtraLayout.LayoutControlGroup Then
                                For Each k As Object In LayCntrlGrp.Items
                                    ' Inside a group on a tab page, both one level of nested
                                    ' groups and direct items are handled, unlike the group branch
                                    ' above.
                                    If TypeOf k Is DevExpress.XtraLayout.LayoutControlGroup Then
                                        For Each G As Object In k.Items
                                            If Not TypeOf (G) Is DevExpress.XtraLayout.LayoutControlItem OrElse G.Control Is Nothing Then
                                                Continue For
                                            Else
                                                Select Case G.Control.GetType().Name
                                                    Case "LookUpEdit", "ComboBoxEdit", "TextEdit"
                                                        G.ContentVisible = Enable
                                                        G.Control.Properties.ReadOnly = Not Enable
                                                End Select
                                            End If
                                        Next
                                    Else
                                        If Not TypeOf (k) Is DevExpress.XtraLayout.LayoutControlItem OrElse k.Control Is Nothing Then
                                            Continue For
                                        Else
                                            Select Case k.Control.GetType().Name
                                                Case "LookUpEdit", "ComboBoxEdit", "TextEdit"
                                                    k.ContentVisible = Enable
                                                    k.Control.Properties.ReadOnly = Not Enable
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Next
                End If
            Next
        Catch ex As System.Exception

            CCM.Common.Logger.Log(ex, Nothing)
        End Try
    End Sub

End Class
