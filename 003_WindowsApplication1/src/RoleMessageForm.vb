' Shows a denial alert on top of a form through a DevExpress AlertControl, with at most one alert
' open at a time. ShowAlert stores the message, image and owner, then asks the alert control to
' show. The control's BeforeFormShow event hands over the new alert form, which Cls_Gen_Alert_Form
' fills with a picture and three labels and positions from the owner's size. A shared counter goes
' up after each show and down when an alert form closes; while it is above zero, every ShowAlert
' call on any instance returns early. Clicking the alert or any of its controls unhooks the click
' handlers and closes it.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraBars.Alerter
Imports A
Public Class RoleMessageForm : Implements IDisposable

    ''' <summary>
    ''' These three values are read only while the alert form is being built in BeforeFormShow, so
    ''' they must be set before Alertctrl_Role.Show. mnMsgFontSize is the message font size in
    ''' points.
    ''' </summary>
    Public mcMsg As String = String.Empty
    Public mRoleMsgFrm_Image As Image = Nothing
    Public mnMsgFontSize As Double = 12
    Private WithEvents lblMsg As LabelControl
    Private WithEvents lblFormName As LabelControl
    Private WithEvents lblUser As LabelControl
    Private WithEvents picEdit As PictureEdit
    Private WithEvents Alertctrl_Role As AlertControl
    Private mAlertForm As AlertFormCore
    Private moForm As XtraForm
    ''' <summary>
    ''' Shared across all instances: the count of alert forms shown and not yet closed.
    ''' </summary>
    Private Shared lnFormID As Integer = 0
        Private disposedValue As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The alert's title is a fixed localized text when the owner is frmMenu, and otherwise the
    ''' owner's caption. It needs moForm to be set, which ShowAlert does before showing.
    ''' </summary>
    Private ReadOnly Property cControlText As String
        Get
            If TypeOf moForm Is frmMenu Then
                Return mLng.Read_Lng(1128870)
            Else
                Return moForm.Text
            End If
        End Get
    End Property

    Public Sub ShowAlert(ByVal pOwner As Object, ByVal pcMsg As String)
        ' Uses the built-in denied-user image resource as the picture.
        ShowAlert(pOwner, pcMsg, My.Resources.Role_UserDenied)

    End Sub
    Public Sub ShowAlert(ByVal pOwner As Object, ByVal pcMsg As String, ByVal pRoleImg As Image)
        ' While any alert from any instance is open, the new message is dropped, not queued.
        If lnFormID > 0 Then
            Exit Sub
        End If

        mRoleMsgFrm_Image = pRoleImg
        mcMsg = pcMsg
        ' The owner is stored as an XtraForm before Show so that building the alert can read its
        ' caption and size.
        moForm = pOwner
        ' Show raises BeforeFormShow, where the alert's content is built from the fields set
        ' above.
        Alertctrl_Role.Show(pOwner)
        ' The counter rises only after Show returns; the FormClosing handler lowers it again.
        Cls_Add_Form()
    End Sub


    Private Sub InitializeComponent()
        Alertctrl_Role = New DevExpress.XtraBars.Alerter.AlertControl
        Alertctrl_Role.ShowPinButton = False
        Alertctrl_Role.FormShowingEffect = DevExpress.XtraBars.Alerter.AlertFormShowingEffect.Sliding
    End Sub
    Private Sub Cls_Add_Form()
        lnFormID += 1
    End Sub
    Private Sub Cls_Remove_Form()
        ' Keeps the counter from going below zero when a closing is seen without a matching show.
        If lnFormID = 0 Then
            Exit Sub
        End If
        lnFormID -= 1
    End Sub

    ''' <summary>
    ''' Creates four new controls for each alert form and wires them all to the same close-on-click
    ''' handler. Any exception is swallowed, so the alert keeps whatever was set up before the
    ''' failure.
    ''' </summary>
    Private Sub Cls_Initialize_comps()
        Try
            Me.picEdit = New DevExpress.XtraEditors.PictureEdit
            Me.lblMsg = New DevExpress.XtraEditors.LabelControl
            Me.lblFormName = New DevExpress.XtraEditors.LabelControl
            Me.lblUser = New DevExpress.XtraEditors.LabelControl

            AddHandler Me.picEdit.Click, AddressOf lblMsg_Click
            AddHandler Me.lblMsg.Click, AddressOf lblMsg_Click
            AddHandler Me.lblFormName.Click, AddressOf lblMsg_Click
            AddHandler Me.lblUser.Click, AddressOf lblMsg_Click

            Me.mAlertForm.Controls.Add(Me.lblMsg)
            Me.mAlertForm.Controls.Add(Me.lblFormName)
            Me.mAlertForm.Controls.Add(Me.lblUser)
            Me.mAlertForm.Controls.Add(Me.picEdit)
            '
            'lblMsg
            '
            Me.lblMsg.Appearance.BackColor = System.Drawing.Color.Transparent
            ' The size comes from mnMsgFontSize, which CCMRoleMaster sets to 16.2 or 12 depending
            ' on the owner's type.
            Me.lblMsg.Appearance.Font = New System.Drawing.Font(mLng.Read_Lng(1128893), mnMsgFontSize, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblMsg.Appearance.ForeColor = System.Drawing.Color.Red
            Me.lblMsg.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.lblMsg.Location = New System.Drawing.Point(135, 42)
            Me.lblMsg.Name = mLng.Read_Lng(1128924)
            Me.lblMsg.Size = New System.Drawing.Size(264, 64)
            Me.lblMsg.TabIndex = 1
            Me.lblMsg.Text = mcMsg
            '
            'picEdit
            '
            Me.picEdit.Image = mRoleMsgFrm_Image
            Me.picEdit.Location = New System.Drawing.Point(3, 3)
            Me.picEdit.Name = mLng.Read_Lng(1128937)
            Me.picEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
            Me.picEdit.Properties.Appearance.Options.UseBackColor = True
            Me.picEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.picEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
            Me.picEdit.Size = New System.Drawing.Size(145, 130)
            Me.picEdit.TabIndex = 0
            '
            'lblFormName
            '
            Me.lblFormName.Appearance.Font = New System.Drawing.Font(mLng.Read_Lng(1128893), 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblFormName.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
            Me.lblFormName.Location = New System.Drawing.Point(162, 13)
            Me.lblFormName.Name = mLng.Read_Lng(1128952)
            Me.lblFormName.Size = New System.Drawing.Size(143, 22)
            Me.lblFormName.TabIndex = 3
            ' The owner's title is wrapped on both sides by the same localized text.
            Me.lblFormName.Text = mLng.Read_Lng(5403) & cControlText & mLng.Read_Lng(5403)
            '
            'lblUser
            '
            Me.lblUser.Appearance.Font = New System.Drawing.Font(mLng.Read_Lng(1128893), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblUser.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.lblUser.Location = New System.Drawing.Point(300, 113)
            Me.lblUser.Name = mLng.Read_Lng(1128975)
            Me.lblUser.Size = New System.Drawing.Size(100, 22)
            Me.lblUser.TabIndex = 4
            Me.lblUser.Text = mLng.Read_Lng(1128990) & m.cUser & mLng.Read_Lng(5403)
            '
            'mAlertForm
            '
            Me.mAlertForm.Size = New System.Drawing.Size(461, 138)

        Catch ex As Exception

        End Try
    End Sub
    Private Function Cls_Locate_Form_Loc() As System.Drawing.Point
        Dim lnX As Double = 0
        Dim lnY As Double = 0

        ' Centers the alert within the owner's size only, without adding the owner's position. For
        ' example, a 1000 x 600 owner gives X = 269.5, which becomes 270 when converted to
        ' Integer, and Y = 231. On any axis where the owner is not larger than the alert, the
        ' result is set to 10.
        lnX = (moForm.Size.Width - 461) / 2
        lnY = (moForm.Size.Height - 138) / 2

        If lnX <= 0 Then
            lnX = 10
        End If
        If lnY <= 0 Then
            lnY = 10
        End If

        Return New System.Drawing.Point(lnX, lnY)
    End Function

    Private Sub lblMsg_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Drops the handlers added in Cls_Initialize_comps and Cls_Gen_Alert_Form before closing.
        ' Closing then raises FormClosing, which lowers the shared counter.
        RemoveHandler mAlertForm.Click, AddressOf lblMsg_Click
        RemoveHandler lblMsg.Click, AddressOf lblMsg_Click
        RemoveHandler lblFormName.Click, AddressOf lblMsg_Click
        RemoveHandler lblUser.Click, AddressOf lblMsg_Click
        RemoveHandler picEdit.Click, AddressOf lblMsg_Click
        mAlertForm.Close()
    End Sub

    Private Sub Alertctrl_Role_BeforeFormShow(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertFormEventArgs) Handles Alertctrl_Role.BeforeFormShow
        Cls_Gen_Alert_Form(e)
    End Sub
    Private Sub Alertctrl_Role_FormClosing(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertFormClosingEventArgs) Handles Alertctrl_Role.FormClosing
        Cls_Remove_Form()
    End Sub

    Private Sub Cls_Gen_Alert_Form(ByVal pAlertEvArgs As DevExpress.XtraBars.Alerter.AlertFormEventArgs)
        ' The alert form is kept in mAlertForm so that the builder, the position code and the
        ' click handler can reach it.
        mAlertForm = CType(pAlertEvArgs, AlertEventArgs).AlertForm
        Me.Cls_Initialize_comps()
        ' The location is set after the controls are built and replaces where the alert control
        ' would otherwise place the form.
        pAlertEvArgs.Location = Me.Cls_Locate_Form_Loc
        AddHandler mAlertForm.Click, AddressOf lblMsg_Click

    End Sub

#Region " IDisposable Support "

    ''' <summary>
    ''' Runs once and releases the message label, the picture, the alert control and the last built
    ''' alert form, then drops the owner reference.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me.lblMsg IsNot Nothing Then
                    Me.lblMsg.Dispose()
                End If
                If Me.picEdit IsNot Nothing Then
                    Me.picEdit.Dispose()
                End If
                If Me.Alertctrl_Role IsNot Nothing Then
                    Me.Alertctrl_Role.Dispose()
                End If
                If Me.mAlertForm IsNot Nothing Then
                    Me.mAlertForm.Dispose()
                End If
                moForm = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


#End Region
End Class
