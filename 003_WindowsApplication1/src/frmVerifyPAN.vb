' Shows a local HTML page in an embedded WebBrowser for PAN verification and hands focus back to a
' caller's control when the form loses focus. SetParam supplies either a control to refocus or a
' name that switches focus to gcutiForm.mvarPan instead. Load picks the page from shared globals.
' Closing resets gcIsLoadForm, so the next opening falls back to the member, customer or joint
' page.
Option Compare Text

Imports System
Imports System.IO
Imports System.Data.Common
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Security.Permissions
Imports Microsoft.VisualBasic
Imports DevExpress.Utils
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Public Class frmVerifyPAN
    Inherits DevExpress.XtraEditors.XtraForm
    Private mvarPan As String = ""
    Private pParam As Object
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' An empty gcname makes Leave use gcfield, which must then expose Enabled and Focus.
    ''' </summary>
    Public Sub SetParam(gcfield, gcname)
        pParam = gcfield
        mvarPan = gcname
    End Sub

    Private Sub frmPanVerify_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        gcIsLoadForm = False
    End Sub

    Private Sub frmPanVerify_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        If mvarPan = "" Then
            If pParam.Enabled = True Then
                pParam.Focus()
            End If
        Else
            If gcutiForm.mvarPan.Enabled = True Then
                gcutiForm.mvarPan.Focus()
            End If
        End If
    End Sub

    Private Sub frmPanVerify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load-form mode wins first. Next, a non-blank gcMemberID is used directly as the address.
        ' Otherwise gaFormValues(16) chooses the customer page for MAIN and the joint page for any
        ' other value.
        If gcIsLoadForm Then
            Text = "Load Form VerifyPan Input"
            WebBrowser.Navigate("C:\ProgramData\TortaVel\ComputerCRM\ConfigFiles\LoadVerifyPan.html")

        Else
            If gcMemberID.Trim <> "" Then
                WebBrowser.Navigate(gcMemberID)
            Else
                If gaFormValues(16) = "MAIN" Then
                    WebBrowser.Navigate("file:///C:/ProgramData/TortaVel/ComputerCRM/ConfigFiles/LoadVerifyPanDOBCustomer.html")
                Else
                    WebBrowser.Navigate("file:///C:/ProgramData/TortaVel/ComputerCRM/ConfigFiles/LoadVerifyPanDOBJoint.html")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps the browser the same size as the whole form.
    ''' </summary>
    Private Sub frmPanVerify_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        WebBrowser.Width = Me.Width
        WebBrowser.Height = Me.Height
    End Sub
End Class
