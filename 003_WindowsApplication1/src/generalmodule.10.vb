' Two recursive walkers over a late-bound control tree switch DevExpress editors on or off. Each
' call checks the object's type: a listed editor is changed directly, DataTable, DataSet and
' DataRow are left alone, and anything else has its Controls collection walked with the same flag.
' Every call catches and drops its own exceptions, so a failing child stops only its own branch
' while its siblings are still visited.
Option Compare Text
Imports System.Security.Cryptography
Imports LdSchil
Imports CCMService.Authentication
Imports CCMService.Common

Partial Module generalmodule

    ''' <summary>
    ''' TypeOf also matches derived types, so an editor subclass takes the first branch that
    ''' matches. For a form holding a panel with a TextEdit, passing False recurses from the form to
    ''' the panel and then disables the TextEdit.
    ''' </summary>
    Public Sub LD_EnableChange(ByVal e As Object, ByVal p_Enable As Boolean)
        Try
            If TypeOf (e) Is DevExpress.XtraEditors.TextEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DevExpress.XtraEditors.DateEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DevExpress.XtraEditors.CheckEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DevExpress.XtraEditors.LookUpEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DevExpress.XtraEditors.SimpleButton Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DevExpress.XtraEditors.ButtonEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DevExpress.XtraEditors.RadioGroup Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DevExpress.XtraEditors.SpinEdit Then
                e.enabled = p_Enable
            ElseIf TypeOf (e) Is DataTable Or TypeOf (e) Is DataSet Or TypeOf (e) Is DataRow Then
            Else

                ' An object without a Controls member throws here, and the Catch ignores it.
                For Each control As Object In e.controls
                    LD_EnableChange(control, p_Enable)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub LD_ReadOnly(ByVal e As Object, ByVal p_ReadOnly As Boolean)
        Try
            ' FullName must match exactly, though Option Compare Text makes the match
            ' case-insensitive, so subclasses skip these branches and have their Controls walked
            ' instead.
            If e.GetType().FullName = "DevExpress.XtraEditors.TextEdit" Then
                ' Editors here get both Enabled and ReadOnly set, while a LookUpEdit below has
                ' only Enabled toggled.
                e.enabled = Not p_ReadOnly
                e.Properties.ReadOnly = p_ReadOnly

            ElseIf e.GetType().FullName = "DevExpress.XtraEditors.DateEdit" Then
                e.enabled = Not p_ReadOnly
                e.Properties.ReadOnly = p_ReadOnly

            ElseIf e.GetType().FullName = "DevExpress.XtraEditors.CheckEdit" Then
                e.enabled = Not p_ReadOnly
                e.Properties.ReadOnly = p_ReadOnly

            ElseIf e.GetType().FullName = "DevExpress.XtraEditors.ComboBoxEdit" Then
                e.enabled = Not p_ReadOnly
                e.Properties.ReadOnly = p_ReadOnly

            ElseIf e.GetType().FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                If p_ReadOnly = True Then
                    e.Enabled = False
                Else
                    e.Enabled = True
                End If
            ElseIf e.GetType().FullName = "DevExpress.XtraEditors.ComboBoxEdit" Then
                If p_ReadOnly = True Then
                    e.Enabled = False
                Else
                    e.Enabled = True
                End If
            ElseIf TypeOf (e) Is DataTable Or TypeOf (e) Is DataSet Or TypeOf (e) Is DataRow Then
            Else

                For Each control As Object In e.controls
                    LD_ReadOnly(control, p_ReadOnly)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
End Module
