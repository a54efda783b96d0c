' Designer-generated half of a DevExpress user control, declaring its component container, a
' public location field and a private record field.
Imports DevExpress.Utils
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports CCMService.Contract
Imports CCMService.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class usrAcEkycNomGuardian
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public, so code outside the control can reach this field directly.
    ''' </summary>
    Public moLocCombo As LocationTrio
    ''' <summary>
    ''' Private, so only members of this partial class can read or replace it.
    ''' </summary>
    Private mRecordData As newekyc.newekycdata

End Class
