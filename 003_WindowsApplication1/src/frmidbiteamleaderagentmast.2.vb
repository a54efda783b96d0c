' Declares private events on this partial XtraForm class, so only code inside the class can raise
' or handle them, each with the signature of its own handler delegate.
Imports DevExpress.XtraPrinting
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Columns

Imports System.Net.Mail
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports Renci.SshNet
Imports ICSharpCode.SharpZipLib.Zip
Imports DevExpress.Mail.POP3
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Data
Imports System.ComponentModel.Design
Imports DevExpress.Xpo.DB
Imports AxWMPLib


Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"

    ''' <summary>
    ''' Being Private, EventSaved can be raised with RaiseEvent or handled only from within this
    ''' class, including its other partial parts.
    ''' </summary>
    Private Event EventSaved As EventSavedEventHandler
    ''' <summary>
    ''' FormEvent2 through FormEvent7 follow the same pattern, and each handler delegate fixes the
    ''' arguments a RaiseEvent call must pass.
    ''' </summary>
    Private Event FormEvent2 As FormEvent2EventHandler
    Private Event FormEvent3 As FormEvent3EventHandler
    Private Event FormEvent4 As FormEvent4EventHandler
    Private Event FormEvent5 As FormEvent5EventHandler
    Private Event FormEvent6 As FormEvent6EventHandler
    Private Event FormEvent7 As FormEvent7EventHandler

#End Region
End Class
