' Declares, within the FrmLDCTCLTerminal form class, eight private delegate types that all share
' the same parameterless Sub signature and differ only by name.
Imports System.Data.OleDb
Imports DevExpress.XtraRichEdit.Commands
Imports TORVEDOR.clsCCMlistQuery
Imports TORVEDOR.ErrCls
Imports TORVEDOR.clsCCMlist
Imports TORVEDOR.clscmn
Imports TORVEDOR.clsApv
Imports TORVEDOR.clstctlinfo
Imports CCMService.Entity
Imports TORVEDOR.clsrequest
Imports CCMService.Common
Imports System.ServiceModel
Imports CCMService.Proxy
Imports CCMService.Authentication
Imports CCMService.Common.Ccmsystem

Imports System.ServiceModel.Channels
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports DevExpress.XtraBars.Alerter

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Delegate"
    ''' <summary>
    ''' Each delegate takes no arguments and returns nothing, so it can wrap only a Sub with an
    ''' empty parameter list. Being Private, these types are usable only inside FrmLDCTCLTerminal
    ''' and its partial parts.
    ''' </summary>
    Private Delegate Sub cbaddboid()
    Private Delegate Sub cbaddbothuchien()
    Private Delegate Sub cbaddbothuhien()
    Private Delegate Sub cbaddbolydo()
    Private Delegate Sub cbaddbonhomth()
    Private Delegate Sub cbaddbotggd()
    Private Delegate Sub cbaddtk()
    Private Delegate Sub cbaddbonv()
#End Region

End Class
