Imports CCMService.Common.OperationCode
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Entity.Common

Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

End Class
