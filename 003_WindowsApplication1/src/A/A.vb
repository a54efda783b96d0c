' Switches the child controls of a container between enabled and disabled, recursing into panels,
' layout, tab, split and user controls. Both public entry points rebuild the shared type list,
' then hand each direct child to EnableControl1. That method accepts a control whose own, parent
' or grandparent type is listed, and applies an optional tag filter. It then sets Enabled on
' editors, sets Editable on a grid's main view, or recurses into a container. Option Compare Text
' makes the tag comparison and the Select Case on type names case-insensitive. A separate layout
' visitor sets Enabled on the control hosted by each visited layout item.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraTab

Namespace Global.A
    Class PageControlEnabler
        ''' <summary>
        ''' Read by EnableControl1 on every child, so it must be filled before any recursion starts;
        ''' each public call replaces it with a fresh list.
        ''' </summary>
        Public Shared arrTypeToBeEnableOrDisableByUserCode As ArrayList

        Public Shared Sub EnableDisablePageControl(ByVal ctrl1 As Object, Optional ByVal ClmnName As ColumnNameInfo = Nothing, Optional ByVal EnableGridEditMode As Boolean = True)
            ' The list is rebuilt before recursing so that EnableControl1 never finds it unset.
            Add_ArrTypeToBeEnableOrDisableByUserCode()
            EnableDisablePageControl_Rec(ctrl1, True, ClmnName, EnableGridEditMode)
        End Sub
        Public Shared Sub DisablePageControl(ByVal ctrl1 As Object, Optional ByVal ClmnName As ColumnNameInfo = Nothing, Optional ByVal EnableGridEditMode As Boolean = True)
            Add_ArrTypeToBeEnableOrDisableByUserCode()
            EnableDisablePageControl_Rec(ctrl1, False, ClmnName, EnableGridEditMode)
        End Sub

        Private Shared Sub Add_ArrTypeToBeEnableOrDisableByUserCode()

            arrTypeToBeEnableOrDisableByUserCode = New ArrayList
            arrTypeToBeEnableOrDisableByUserCode.AddRange(New Object() {GetType(TextEdit), _
                GetType(LookUpEdit), GetType(DateEdit), GetType(DevExpress.XtraEditors.CheckEdit), _
                GetType(ComboBoxEdit), GetType(SpinEdit), GetType(CheckedComboBoxEdit), _
                GetType(ButtonEdit), GetType(PictureEdit), GetType(PanelControl), GetType(GroupBox), _
                GetType(LayoutControl), GetType(DevExpress.XtraGrid.GridControl), GetType(XtraTabControl), _
                GetType(XtraTabPage), GetType(DevExpress.XtraEditors.XtraUserControl), _
                GetType(DevExpress.XtraEditors.SplitContainerControl), GetType(SplitGroupPanel)})
        End Sub

        'Can be enabled or disabled all the control in a page
        Private Shared Sub EnableDisablePageControl_Rec(ByVal ctrl1 As Object, ByVal EnableFlag As Boolean, Optional ByVal ClmnName As ColumnNameInfo = Nothing, Optional ByVal EnableGridEditMode As Boolean = True)
            ' ctrl1 must be a Control, otherwise TryCast yields Nothing and reading Controls
            ' throws. Only direct children are visited here; deeper levels are reached through the
            ' container case.
            For Each Ctrl As Object In TryCast(ctrl1, Control).Controls

                EnableControl1(Ctrl, EnableFlag, ClmnName, EnableGridEditMode)


            Next
        End Sub

        Private Shared Sub EnableControl1(ByVal ctrl As Object, ByVal EnableFlag As Boolean, Optional ByVal ClmnName As ColumnNameInfo = Nothing, Optional ByVal EnableGridEditMode As Boolean = True)
            Dim strTypeName As String
            ' Only the exact type matches, not subclasses. Its EnableControl value replaces the
            ' caller's EnableGridEditMode, and only for this control.
            If ctrl.GetType.Equals(GetType(WindowsApplication1.UCNomineeRequest)) Then
                EnableGridEditMode = TryCast(ctrl, WindowsApplication1.UCNomineeRequest).EnableControl
            End If

            ' Unlisted controls are ignored unless one of their two nearest base types is listed.
            ' For example, a class derived directly from TextEdit passes through its BaseType.
            If Not arrTypeToBeEnableOrDisableByUserCode.Contains(ctrl.GetType) AndAlso Not arrTypeToBeEnableOrDisableByUserCode.Contains(ctrl.GetType.BaseType) AndAlso Not arrTypeToBeEnableOrDisableByUserCode.Contains(ctrl.GetType.BaseType.BaseType) Then
                Exit Sub
            End If

            strTypeName = ctrl.GetType.FullName

            ' A type that is not itself listed is matched below by its grandparent type's full
            ' name when its own full name ends in "Edit", otherwise by its listed parent type's.
            If Not arrTypeToBeEnableOrDisableByUserCode.Contains(ctrl.GetType) Then
                If strTypeName.EndsWith("Edit") Then
                    strTypeName = ctrl.GetType.BaseType.BaseType.FullName
                ElseIf arrTypeToBeEnableOrDisableByUserCode.Contains(ctrl.GetType.BaseType) Then
                    strTypeName = ctrl.GetType.BaseType.FullName
                End If
            End If

            ' The filter applies only when a column name is given and the control carries a
            ' non-empty tag. Controls without a tag are always processed, and a tagged control
            ' must match the column name after trimming.
            If Not ClmnName Is Nothing Then
                If Not String.IsNullOrEmpty(ctrl.tag) Then
                    If ClmnName.ColumnName.ToString <> ctrl.tag.ToString.Trim Then
                        Exit Sub
                    End If
                End If
            End If
            ' When false, the control is skipped entirely, so a container in this state is not
            ' recursed into either.
            If Not EnableGridEditMode Then
                Exit Sub
            End If

            Select Case strTypeName
                Case GetType(TextEdit).FullName
                    TryCast(ctrl, DevExpress.XtraEditors.TextEdit).Enabled = EnableFlag

                Case GetType(DevExpress.XtraEditors.LookUpEdit).FullName
                    TryCast(ctrl, LookUpEdit).Enabled = EnableFlag
                Case GetType(DevExpress.XtraEditors.DateEdit).FullName
                    TryCast(ctrl, DateEdit).Enabled = EnableFlag
                Case GetType(DevExpress.XtraEditors.CheckEdit).FullName
                    TryCast(ctrl, DevExpress.XtraEditors.CheckEdit).Enabled = EnableFlag
                Case GetType(DevExpress.XtraEditors.SpinEdit).FullName
                    TryCast(ctrl, SpinEdit).Enabled = EnableFlag
                Case GetType(ComboBoxEdit).FullName
                    TryCast(ctrl, DevExpress.XtraEditors.ComboBoxEdit).Enabled = EnableFlag
                Case GetType(ButtonEdit).FullName
                    TryCast(ctrl, DevExpress.XtraEditors.ButtonEdit).Enabled = EnableFlag
                Case GetType(PictureEdit).FullName
                    TryCast(ctrl, PictureEdit).Enabled = EnableFlag
                Case GetType(CheckedComboBoxEdit).FullName
                    TryCast(ctrl, CheckedComboBoxEdit).Enabled = EnableFlag
                Case GetType(DevExpress.XtraGrid.GridControl).FullName, _
                (GetType(WindowsApplication1.CcmLDMasterGrid).FullName)
                    ' The grid control's own Enabled is left unchanged; only its main view's
                    ' editing is toggled. The main view must be a GridView, otherwise the outer
                    ' TryCast yields Nothing and the assignment throws.
                    TryCast(TryCast(ctrl, DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView).OptionsBehavior.Editable = EnableFlag


                Case GetType(LayoutControl).FullName, GetType(PanelControl).FullName, _
                GetType(GroupBox).FullName, GetType(XtraTabControl).FullName, _
                GetType(XtraTabPage).FullName, GetType(DevExpress.XtraEditors.XtraUserControl).FullName, _
                GetType(SplitContainerControl).FullName, GetType(SplitGroupPanel).FullName
                    If Not TryCast(ctrl, Control).HasChildren Then Exit Sub
                    ' The recursion passes True for EnableGridEditMode, so an EnableControl
                    ' override from a UCNomineeRequest governs only whether that control itself is
                    ' entered. Its children start again from the default.
                    EnableDisablePageControl_Rec(ctrl, EnableFlag, ClmnName, True)


                Case Else

            End Select


        End Sub

    End Class
End Namespace

''' <summary>
''' Used as a layout visitor. For each LayoutControlItem that hosts a control, it sets that
''' control's Enabled to the value given at construction. Other layout items, such as groups, are
''' passed over.
''' </summary>
Public Class ControlEnableHelper
    Inherits DevExpress.XtraLayout.Utils.BaseVisitor
    Private EnableRule As Boolean = False
    Public Sub New(ByVal EnableRule As Boolean)
        Me.EnableRule = EnableRule
    End Sub
    Public Overrides Sub Visit(ByVal item As DevExpress.XtraLayout.BaseLayoutItem)
        Dim item1 As DevExpress.XtraLayout.LayoutControlItem = TryCast(item, DevExpress.XtraLayout.LayoutControlItem)
        If Not item1 Is Nothing Then
            If Not item1.Control Is Nothing Then item1.Control.Enabled = EnableRule
        End If
    End Sub
End Class
