' Guards the closing of the bulk import form and resets the form when Escape is pressed. Closing
' is refused while either background thread, mthread or mthreadImp, is still alive; otherwise the
' form releases its lookup binding, the mdt table and itself, then closes the shared gcConn
' connection. Escape, after a Yes confirmation, unbinds the grid, re-enables the toolbar items
' except the one tagged btncanal, and calls ReadOnlyAll. The untyped private properties pass
' straight through to module-level fields. Because of Option Compare Text, string equality here
' ignores case, so a Tag of "BTNCANAL" also matches.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports TORVEDOR.TORVEDORINITIALIZE
Imports System.Net.Mail

Partial Public Class frmRgrBulkimpdata
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"

    ''' <summary>
    ''' Declared without As, so the property is Object-typed, and get and set pass straight to
    ''' mcValue1 with no conversion.
    ''' </summary>
    Private Property pcValue1
        Get
            Return mcValue1
        End Get
        Set(value)
            mcValue1 = value
        End Set
    End Property

    Private Property pcValue2
        Get
            Return mcValue2
        End Get
        Set(value)
            mcValue2 = value
        End Set
    End Property

    Private Property pbFlag
        Get
            Return mbFlag
        End Get
        Set(value)
            mbFlag = value
        End Set
    End Property

    Private Property pcValue3
        Get
            Return mcValue3
        End Get
        Set(value)
            mcValue3 = value
        End Set
    End Property

    Private Property pcValue4
        Get
            Return mcValue4
        End Get
        Set(value)
            mcValue4 = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the mdt field, the same field that FormClosing sets to Nothing.
    ''' </summary>
    Private Property pdsData
        Get
            Return mdt
        End Get
        Set(value)
            mdt = value
        End Set
    End Property
#End Region

#Region "Form Load"

#End Region

#Region "Form Close"
    Private Sub frmRgrBulkimpdata_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Without mcIsMdiLoad the close is vetoed, yet the thread checks and cleanup below still
        ' run.
        If Not mcIsMdiLoad Then e.Cancel = True

        ' A thread counts as busy in any state other than Aborted or Stopped, so an Unstarted
        ' thread also blocks closing.
        If mthread Is Nothing Then
        ElseIf mthread.ThreadState <> System.Threading.ThreadState.Aborted AndAlso mthread.ThreadState <> System.Threading.ThreadState.Stopped Then
            Dim sDelete As DialogResult
            sDelete = XtraMessageBox.Show(Constants.MsgBackProcess, Constants.BxTitleApplicationZENSATRO & Me.Text, MessageBoxButtons.OK)
            e.Cancel = True
            Exit Sub
        End If

        If mthreadImp Is Nothing Then
        ElseIf mthreadImp.ThreadState <> System.Threading.ThreadState.Aborted AndAlso mthreadImp.ThreadState <> System.Threading.ThreadState.Stopped Then
            Dim sDelete As DialogResult
            sDelete = XtraMessageBox.Show(Constants.msgImportProgress, Constants.BxTitleApplicationZENSATRO & Me.Text, MessageBoxButtons.OK)
            e.Cancel = True
            Exit Sub
        End If

        ' Cleanup is reached only once both threads are idle, and gcConn is closed last, after
        ' Dispose.
        lefirm.Properties.DataSource = Nothing

        mdt = Nothing
        Me.Dispose(True)

        gcConn.Close()
    End Sub
#End Region

#Region "key down"


    Private Sub frmRgrBulkimpdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show(Constants.msg_again, Constants.BxTitleApplicationZENSATRO & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                    Cursor = Cursors.WaitCursor
                    grConMain.DataSource = Nothing
                    For Each li In BarManagerImpdata.Items
                        ' Items with an empty Tag keep their current Enabled state.
                        If Not li.Tag.ToString = "" Then
                            If li.Tag = "btncanal" Then
                                li.Enabled = False
                            Else
                                li.Enabled = True
                            End If
                        End If
                    Next
                    ReadOnlyAll()
                    Cursor = Cursors.Arrow
                End If
            End If
        Catch ex As Exception
            gfexception(ex, Me)
        End Try
    End Sub
#End Region

    Public Property pcImpexpOption As String

End Class
