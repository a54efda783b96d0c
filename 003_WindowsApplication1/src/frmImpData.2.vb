' Keeps the import form open while work is unfinished. The private properties read and write the
' m-prefixed fields. The closing handler cancels any close attempt while the flag is 0 or while
' either worker thread (save or import) is still alive, and shows a message for each busy thread.
#Region "Imports"

Imports DevExpress.XtraBars
Imports LdSchil.GlobVar
Imports LdSchil.GlovFun
Imports LdSchil.GlobArr
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Threading
Imports DevExpress.Tutorials.RelationshipToViewInfo
Imports DevExpress.Data
#End Region

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    ''' <summary>
    ''' Typed Object, so any value is stored as given and readers must cast; the next five
    ''' properties follow the same pattern.
    ''' </summary>
    Private Property pCPID As Object
        Get
            Return mCPID
        End Get
        Set(value As Object)
            mCPID = value
        End Set
    End Property

    Private Property pCPExpDate As Object
        Get
            Return mCPExpDate
        End Get
        Set(value As Object)
            mCPExpDate = value
        End Set
    End Property

    Private Property pBelongsToDP As Object
        Get
            Return mBelongsToDP
        End Get
        Set(value As Object)
            mBelongsToDP = value
        End Set
    End Property

    Private Property pPOAID As Object
        Get
            Return mPOAID
        End Get
        Set(value As Object)
            mPOAID = value
        End Set
    End Property

    Private Property Excel As Object
        Get
            Return mExcel
        End Get
        Set(value As Object)
            mExcel = value
        End Set
    End Property

    Private Property pdsImport As Object
        Get
            Return mdsImport
        End Get
        Set(value As Object)
            mdsImport = value
        End Set
    End Property

    ''' <summary>
    ''' Auto-implemented with its own hidden field, unlike the properties above, and settable from
    ''' outside the form.
    ''' </summary>
    Public Property pcImpexpOption As String

#End Region

    ''' <summary>
    ''' Each check below only sets Cancel to True, never back, so any single condition keeps the
    ''' form open.
    ''' </summary>
    Private Sub frmImpData_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A zero flag blocks closing silently, with no message.
        If Me.flag = 0 Then
            e.Cancel = True
        End If
        ''Process Checking
        If wthread IsNot Nothing Then
            ' An unstarted thread is neither Aborted nor Stopped, so it also blocks closing.
            If wthread.ThreadState <> ThreadState.Aborted AndAlso _
                    wthread.ThreadState <> ThreadState.Stopped Then
                ' Only an OK button is offered; the close stays cancelled whatever the user
                ' clicks.
                Dim cnf = XtraMessageBox.Show(CstrSavingData, "DP option" & Me.Text, MessageBoxButtons.OK)
                e.Cancel = True
            End If
        End If

        ' An import thread that was never created needs no check.
        If wImportthread Is Nothing Then
        Else
            If wImportthread.ThreadState <> ThreadState.Aborted AndAlso _
                wImportthread.ThreadState <> ThreadState.Stopped Then
                ' If both threads are alive, both messages appear in one close attempt.
                Dim cnf = XtraMessageBox.Show(CstrSavingImport, "DP option" & Me.Text, MessageBoxButtons.OK)
                e.Cancel = True
            End If
        End If
    End Sub

End Class
