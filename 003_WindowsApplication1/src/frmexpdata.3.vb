' Drives a data transfer form whose behaviour depends on the mode string in pcImpExpOption. Text
' comparison makes every mode, caption and Select Case match below case-insensitive. Closing is
' refused while exitstatus is False. Escape, once confirmed, resets the grid, toolbar items and
' panels without closing the form. F1 opens the Help.chm topic chosen by the mode.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.IO
Imports DevExpress.Data.ODataLinq.Helpers
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.VisualBasic.ApplicationServices
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode name, such as "IMPORT", "EXPORT", "ERRORLOG" or "HISTORY", read by both key handlers to
    ''' pick panels and help topics.
    ''' </summary>
    Private _pcImpExpOption As String
    Private _FilePath As String
    Private _Filename As String
    Private _strPath As String
    Private _filedir As String
    ''' <summary>
    ''' Gate for FormClosing: while False, every close attempt is cancelled.
    ''' </summary>
    Private exitstatus As Boolean

    Public Property pcImpExpOption As String
        Get
            Return _pcImpExpOption
        End Get
        Set(value As String)
            _pcImpExpOption = value
        End Set
    End Property

    ''' <summary>
    ''' These properties are typed Object but stored in String fields, so any value set is converted
    ''' to String on assignment.
    ''' </summary>
    Private Property FilePath As Object
        Get
            Return _FilePath
        End Get
        Set(value As Object)
            _FilePath = value
        End Set
    End Property

    Private Property Filename As Object
        Get
            Return _Filename
        End Get
        Set(value As Object)
            _Filename = value
        End Set
    End Property

    Private Property strPath As Object
        Get
            Return _strPath
        End Get
        Set(value As Object)
            _strPath = value
        End Set
    End Property

    Private Property filedir As Object
        Get
            Return _filedir
        End Get
        Set(value As Object)
            _filedir = value
        End Set
    End Property

    Private Sub frmexpdata_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Comparing the Boolean with 0 is true exactly when exitstatus is False; otherwise the
        ' form disposes itself as it closes.
        If exitstatus = 0 Then
            e.Cancel = True
        Else
            Me.Dispose(True)
        End If
    End Sub

    Private Sub frmexpdata_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("EXIT", "DO YOU WANT TO EXIT " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor

                    grConMain.DataSource = Nothing
                    ledpcode.Enabled = True
                    ' Items are late-bound through Object. Items with an empty caption keep their
                    ' state, the two transfer commands are disabled, and every other captioned
                    ' item is enabled.
                    For Each i As Object In BarManagerExpData.Items
                        If Not i.caption.ToString = "" Then
                            If i.caption = "Transfer To" Or i.caption = "Transfer to Text File" Then
                                i.enabled = False
                            Else
                                i.enabled = True
                            End If
                        End If
                    Next
                    ' Only IMPORT re-shows and enables pcMain. ERRORLOG hides pcMain, EXPORT and
                    ' HISTORY hide pcdate, and other modes leave both panels alone.
                    If pcImpExpOption = "IMPORT" Then
                        pcMain.Visible = True
                        pcMain.Enabled = True
                        pcdate.Visible = False
                    End If
                    If pcImpExpOption = "EXPORT" Then
                        pcdate.Visible = False
                    End If
                    If pcImpExpOption = "ERRORLOG" Then
                        pcMain.Visible = False
                    End If
                    If pcImpExpOption = "HISTORY" Then
                        pcdate.Visible = False
                    End If
                    Cleardatagrid()
                    Me.Cursor = Cursors.Arrow
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' Each mode maps to one fixed help topic id. A mode with no Case, including an
                ' unset one, opens no help.
                Select Case pcImpExpOption
                    Case "EXPORT"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "63")
                    Case "ERRORLOG"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "65")
                    Case "IMPORT"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "68")
                    Case "HISTORY"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "72")
                    Case "EXPORTPARTY"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "96")
                    Case "TIEINUPDATE"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "97")
                End Select
            End If
        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try

    End Sub

End Class
