' Declares nine private delegate types on the form's partial class, each matching a Sub with no
' parameters and no return value; these Imports apply only to this file.
Imports CCMSWebService
Imports LoginSite.LoginWS
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Pdf
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports Chilkat

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' All nine share one signature, so any parameterless Sub can be bound to any of them, but each
    ''' is still a distinct delegate type.
    ''' </summary>
    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()
    Private Delegate Sub InvokeCallback9()

End Class
