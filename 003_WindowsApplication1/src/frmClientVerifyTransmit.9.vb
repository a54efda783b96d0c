' Adds a helper to the form that turns an ID value into a trimmed string with its hyphens removed.
Imports TORVEDOR.clsCIFData
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports DevExpress.Utils
Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

#Region "deploy tab"
    ''' <summary>
    ''' Trims before stripping hyphens, so " 12-34-5 " becomes "12345"; an argument of Nothing
    ''' throws when ToString is called.
    ''' </summary>
    Private Function TransformIDNumber(pIDType As Object) As String
        Return pIDType.ToString().Trim().Replace("-", "")
    End Function

#End Region


End Class
