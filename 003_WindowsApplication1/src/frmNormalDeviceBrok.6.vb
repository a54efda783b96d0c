Imports DevExpress.Spreadsheet
Imports DevExpress.CodeParser
Partial Public Class frmNormalDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole


End Class
