' Partial DevExpress form that keeps save-name, caption and worksheet fields, runs component setup
' and then a second initialization step when constructed, and releases its component container
' when disposed.
Imports WindowsApplication1
Namespace Global.A
Partial Friend Class FrmSpreadsheetExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Owns the form's components; Dispose releases it.
    ''' </summary>
    Private componentContainer As System.ComponentModel.IContainer
    Private mcSaveFileName As String = String.Empty
    Private mcFormCaption As String = String.Empty
    Private c50a03fb68caa3265fe8536521111b878 As Boolean = False
    Private moCurrentSheet As DevExpress.Spreadsheet.Worksheet = Nothing
    Private moColumnLetters As SpreadsheetColumnLetters = Nothing

    Public Sub New()
        InitializeFormComponents()
        cdfa23fa30afa2f6a24e40f2d9b9d50f9()
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, not from a finalizer.
        If disposing Then
            If componentContainer IsNot Nothing Then componentContainer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
