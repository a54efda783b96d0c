' Enables or disables the editors placed in DevExpress layout groups, either by collecting every
' control under the given groups into a shared list or by walking a fixed set of nesting levels.
' EnableDisable fills LstOfControls through the recursive AddControls, toggles Enabled on ordinary
' controls and Editable on grid views, then discards the list. MakeReadlonly works on its own,
' switching only text, date and lookup editors between enabled-editable and disabled-read-only.
' Option Compare Text makes the type-name matches in MakeReadlonly case-insensitive.
Option Compare Text

Imports System.Data
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils

Public Class EnableDisableClientMaster
    ''' <summary>
    ''' Shared scratch list filled by AddControls. It exists only during an EnableDisable call and
    ''' is Nothing before the first call and after each one, so calling AddControls on its own
    ''' throws.
    ''' </summary>
    Public Shared LstOfControls As List(Of Control)

    ''' <summary>
    ''' Appends to LstOfControls depth-first, visiting nested groups before the current group's own
    ''' items. A group holding editor X and subgroup B with editor Y yields Y, then X. Items are not
    ''' deduplicated, so passing both a group and one of its children adds the shared controls
    ''' twice.
    ''' </summary>
    Public Shared Sub AddControls(ByRef layGrp As Object)
        If TypeOf layGrp Is TabbedControlGroup Then
            ' A tabbed group adds nothing itself; each tab page is handled the same way as a plain
            ' group in the branch below.
            For Each subGr As LayoutControlGroup In CType(layGrp, TabbedControlGroup).TabPages
                Dim Codes = From item As BaseLayoutItem In subGr.Items
                            Where TypeOf item Is LayoutControlGroup OrElse TypeOf item Is TabbedControlGroup
                            Select item

                For Each code As BaseLayoutItem In Codes
                    AddControls(code)
                Next

                ' Only items that wrap a control count, and items with no control drop out here.
                Dim strcontrols As Control() = (From item As BaseLayoutItem In subGr.Items
                            Where TypeOf item Is LayoutControlItem AndAlso DirectCast(item, LayoutControlItem).Control IsNot Nothing
                            Select DirectCast(item, LayoutControlItem).Control).Cast(Of Control)().ToArray()

                If strcontrols.Count > 0 Then
                    LstOfControls.AddRange(strcontrols)
                End If
            Next
        ElseIf TypeOf layGrp Is LayoutControlGroup Then
            Dim Codes = From item As BaseLayoutItem In DirectCast(layGrp, LayoutControlGroup).Items
                        Where TypeOf item Is LayoutControlGroup OrElse TypeOf item Is TabbedControlGroup
                        Select item

            For Each code As BaseLayoutItem In Codes
                AddControls(code)
            Next

            Dim strcontrols As Control() = (From item As BaseLayoutItem In DirectCast(layGrp, LayoutControlGroup).Items
                        Where TypeOf item Is LayoutControlItem AndAlso DirectCast(item, LayoutControlItem).Control IsNot Nothing
                        Select DirectCast(item, LayoutControlItem).Control).Cast(Of Control)().ToArray()

            If strcontrols.Count > 0 Then
                LstOfControls.AddRange(strcontrols)
            End If
        ElseIf TypeOf layGrp Is LayoutControlItem AndAlso CType(layGrp, LayoutControlItem).Control IsNot Nothing Then
            LstOfControls.Add(CType(layGrp, LayoutControlItem).Control)
        End If

    End Sub

    ''' <summary>
    ''' The two BeginUpdate calls are matched by the two EndUpdate calls, so the layout redraws once
    ''' after all changes. A fresh list on each call keeps controls from an earlier call from being
    ''' toggled again.
    ''' </summary>
    Public Shared Sub EnableDisable(ByRef layControl As LayoutControl, ByRef LayControls As Object(), Enable As Boolean)
        layControl.BeginUpdate()
        LstOfControls = New List(Of Control)()
        For Each gr As Object In LayControls
            AddControls(gr)
        Next
        ' Both queries are deferred and read LstOfControls only when the loops below run, which is
        ' why the list is cleared after the loops and not before. The test is exact type equality,
        ' so a class derived from GridControl lands in this first set and has Enabled set instead.
        Dim ctrlGrid As IEnumerable(Of Control) = From ctrlgridother As Control In LstOfControls
                                                  Where Not ctrlgridother.[GetType]().Equals(GetType(DevExpress.XtraGrid.GridControl))
                                                  Select ctrlgridother

        Dim ctrlGridView As IEnumerable(Of Control) = From ctrlgridother As Control In LstOfControls
                                                      Where ctrlgridother.[GetType]().Equals(GetType(DevExpress.XtraGrid.GridControl))
                                                      Select ctrlgridother

        layControl.BeginUpdate()
        For Each ctrl As Control In ctrlGrid
            ctrl.Enabled = Enable
        Next
        ' Grids keep their Enabled state; only editing through the main view changes.
        For Each ctrl As Control In ctrlGridView
            ' Each grid's MainView must be a column view (grid, card or layout view). Any other view
            ' makes the cast Nothing and this line throws.
            TryCast(TryCast(ctrl, DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Base.ColumnView).OptionsBehavior.Editable = Enable
        Next
        layControl.EndUpdate()

        ' Dropping the list after use leaves the shared field holding no references to the form's
        ' controls between calls.
        LstOfControls.Clear()
        LstOfControls = Nothing
        layControl.EndUpdate()

    End Sub
    ''' <summary>
    ''' Walks a fixed depth: children of nested groups, or of groups inside tab pages. Items outside
    ''' that depth are not touched. Enable sets Enabled and its opposite sets ReadOnly, so True gives
    ''' an editable editor and False a disabled read-only one.
    ''' </summary>
    Public Shared Sub MakeReadlonly(ByRef layControl As LayoutControl, ByRef LayControls As Object(), Enable As Boolean)
        ' Any exception goes to generalmodule.CatchOperations and stops the walk, so items after
        ' the failing one keep their old state.
        Try
            For Each gr As Object In LayControls
                If TypeOf gr Is LayoutControlGroup Then
                    ' All member access below is late-bound through Object, so items, control and
                    ' Properties are resolved at run time.
                    For Each obreadonlymain As Object In gr.Items
                        If TypeOf obreadonlymain Is LayoutControlGroup Then
                            For Each obreadonly As Object In obreadonlymain.items
                                If Not TypeOf obreadonly Is EmptySpaceItem AndAlso TypeOf obreadonly Is LayoutControlItem AndAlso obreadonly.control IsNot Nothing Then
                                    ' Matching is by exact class name. A subclass of TextEdit with
                                    ' another name, or any other editor type, is left untouched.
                                    Select Case obreadonly.control.GetType().Name
                                        Case "TextEdit", "DateEdit", "LookUpEdit"
                                            obreadonly.control.Enabled = Enable
                                            obreadonly.control.Properties.ReadOnly = Not Enable
                                    End Select
                                End If
                            Next
                        ElseIf TypeOf obreadonlymain Is TabbedControlGroup Then
                            ' Inside a top-level group, a tabbed subgroup is reached through its
                            ' pages, and only groups on those pages are walked. Items placed
                            ' directly on a page are skipped.
                            For Each TabMain As Object In obreadonlymain.TabPages
                                If TypeOf TabMain Is LayoutControlGroup Then
                                    For Each obreadonlysub As Object In TabMain.items
                                        If TypeOf obreadonlysub Is LayoutControlGroup Then
                                            For Each obreadonly As Object In obreadonlysub.items
                                                If Not TypeOf obreadonly Is EmptySpaceItem AndAlso TypeOf obreadonly Is LayoutControlItem AndAlso obreadonly.control IsNot Nothing Then
                                                    Select Case obreadonly.control.GetType().Name
                                                        Case "TextEdit", "DateEdit", "LookUpEdit"
                                                            obreadonly.control.Enabled = Enable
                                                            obreadonly.control.Properties.ReadOnly = Not Enable
                                                    End Select
                                                End If
                                            Next
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                ElseIf TypeOf gr Is TabbedControlGroup Then
                    ' Under a top-level tabbed group, only groups on each page are entered. Within
                    ' them, both direct editors and the items of one further subgroup level are
                    ' handled.
                    For Each main As Object In gr.TabPages
                        For Each subain As Object In main.Items

                            If TypeOf subain Is LayoutControlGroup Then
                                For Each obreadonlymain As Object In subain.items
                                    If TypeOf obreadonlymain Is LayoutControlGroup Then
                                        For Each obreadonly As Object In obreadonlymain.items
                                            If Not TypeOf obreadonly Is EmptySpaceItem AndAlso TypeOf obreadonly Is LayoutControlItem AndAlso obreadonly.control IsNot Nothing Then
                                                Select Case obreadonly.control.GetType().Name
                                                    Case "TextEdit", "DateEdit", "LookUpEdit"
                                                        obreadonly.control.Enabled = Enable
                                                        obreadonly.control.Properties.ReadOnly = Not Enable
                                                End Select
                                            End If
                                        Next
                                    Else
                                        ' This branch handles editors sitting directly in a group
                                        ' on a tab page. The LayoutControlGroup branch above does
                                        ' not reach that level for its own direct children.
                                        If Not TypeOf obreadonlymain Is EmptySpaceItem AndAlso TypeOf obreadonlymain Is LayoutControlItem AndAlso obreadonlymain.control IsNot Nothing Then
                                            Select Case obreadonlymain.control.GetType().Name
                                                Case "TextEdit", "DateEdit", "LookUpEdit"
                                                    obreadonlymain.control.Enabled = Enable
                                                    obreadonlymain.control.Properties.ReadOnly = Not Enable
                                            End Select
                                        End If
                                    End If


                                Next
                            End If
                        Next
                    Next
                End If

            Next
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Nothing)
        End Try
    End Sub

End Class
