' Gathers the editor controls of a DevExpress form into FormControls by walking its control tree.
' AddAllControls adds the form itself first and then hands each child to FindAllControls.
' FindAllControls keeps editors and recurses back into AddAllControls for container types. The
' constructor must run first because it fills the type list that both steps rely on, and Option
' Compare Text makes the type-name Select Case case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTab

Public Class ClsControlInfoBase
    Public ControlForm As XtraForm
    Public FormControls As List(Of Control)
    Public Info As List(Of FieldAndInfo)
    Private moReqTypeCtrls As ArrayList
    Public moClassInstance As Object = Nothing


    Public Sub New()
        FormControls = New List(Of Control)
        Info = New List(Of FieldAndInfo)
        AddRequiredCtrlType()
    End Sub

    Public Sub AddAllControls(ByVal ctrl As Object)

        If TypeOf (ctrl) Is XtraForm Then
            FormControls.Add(ctrl)
        End If

        For Each c In CType(ctrl, Control).Controls
            FindAllControls(c)
        Next
    End Sub
    Private Sub AddRequiredCtrlType()
        moReqTypeCtrls = New ArrayList
        moReqTypeCtrls.AddRange({GetType(TextEdit), GetType(LookUpEdit), GetType(DateEdit), GetType(CheckEdit), _
                                  GetType(ComboBoxEdit), GetType(SpinEdit), GetType(CheckedComboBoxEdit), _
                                 GetType(PanelControl), GetType(GroupBox), GetType(LayoutControl), _
                                 GetType(XtraTabControl), GetType(XtraTabPage)})

    End Sub
    Private Sub FindAllControls(ByVal ctrl As Object)

        Dim lCtrlName2 As String
        ' ArrayList.Contains compares Type objects by equality, so only exactly listed types pass.
        ' A subclass of TextEdit is skipped, and the children of any unlisted container are never
        ' reached.
        If moReqTypeCtrls.Contains(ctrl.GetType) = False Then
            Exit Sub
        End If

        lCtrlName2 = ctrl.GetType.FullName
        Select Case lCtrlName2

            Case GetType(TextEdit).FullName, GetType(LookUpEdit).FullName, GetType(DateEdit).FullName, GetType(CheckEdit).FullName, _
                GetType(SpinEdit).FullName, GetType(ComboBoxEdit).FullName, GetType(CheckedComboBoxEdit).FullName
                FormControls.Add(ctrl)

            ' Containers are walked but not added themselves; for example, a LayoutControl holding
            ' a TextEdit and a label yields only the TextEdit.
            Case GetType(LayoutControl).FullName, GetType(PanelControl).FullName, GetType(GroupBox).FullName, GetType(XtraTabControl).FullName, GetType(XtraTabPage).FullName
                If CType(ctrl, Control).HasChildren = False Then Exit Sub
                AddAllControls(ctrl)

        End Select


    End Sub


End Class
