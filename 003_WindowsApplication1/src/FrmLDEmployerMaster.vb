Imports CCMService
Imports TORVEDOR
Imports System.ServiceModel
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Xpo
Imports DevExpress.Spreadsheet
Imports TemplateClasses
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraRichEdit.API.Native.Implementation

Partial Public Class FrmLDEmployerMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Field initializers run before the constructor body, so this object already exists when
    ''' InitSubs runs.
    ''' </summary>
    Private m_objLdclruledetails As clsLdmasterdetails = New clsLdmasterdetails
    Private mstrCMBRuleCode As String
    ''' <summary>
    ''' Stays Nothing until assigned, so any reader must allow for it being unset.
    ''' </summary>
    Private objLSDCountry As LocationTrio = Nothing

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitSubs()
    End Sub

End Class
