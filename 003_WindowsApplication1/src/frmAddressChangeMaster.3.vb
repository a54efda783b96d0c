Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity
Imports System.Threading.Thread
Imports DevExpress.XtraEditors
Imports System.IO.Path
Imports LdSchil.CDSLLib
Imports System.Text.Encoding

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


End Class
