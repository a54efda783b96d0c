' Declares instance fields for a partial class whose constructor builds its components through
' InitializeComponent.
Imports System.Data.OleDb

Partial Public Class frmLogin2

    Dim strVersion As String
    Dim bIsFid As Boolean
    Dim m_sLoginDll As String = String.Empty
    Dim m_oToolTipController As New CCMToolTipCtrl()
    Private m_ErrorMsgCount As Integer = 3
    Private m_MonitorCode As String = ""

    ''' <summary>
    ''' InitializeComponent runs here, so the components it creates exist once construction
    ''' finishes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
