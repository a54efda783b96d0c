' Shows a DevExpress alert popup telling the user an action was refused, with an image, the
' message, the owner form's title and the current user id. ShowAlert stores the message, image and
' owner, then asks the AlertControl to show. Its BeforeFormShow event goes to Alerter_BeforeShow,
' which keeps the alert form, builds its labels and picture in ShowControl, places it with
' GetLocation and wires a click handler. A click on the form or any child closes it. The
' FormClosing event then lowers a counter shared by all instances, and ShowAlert checks that
' counter, so a second alert is dropped while one is open.
Option Strict On

Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars.Alerter

Public Class RoleMessageForm
    Implements IDisposable

    ''' <summary>
    ''' ShowControl reads these three when the popup is built. ShowAlert overwrites the message and
    ''' the image, so only the font size is worth setting beforehand, as RoleOperation does.
    ''' </summary>
    Public mcMsg As String = String.Empty
    Public mRoleMsgFrm_Image As Image = Nothing
    Public mnMsgFontSize As Double = 12

    Private WithEvents lblMsg As LabelControl
    Private WithEvents lblFormName As LabelControl
    Private WithEvents lblUser As LabelControl
    Private WithEvents picEdit As PictureEdit
    Private WithEvents Alertctrl_Role As AlertControl
    Private moAlertFrm As AlertFormCore
    Private moOwnerFrm As XtraForm

    ''' <summary>
    ''' Shared by every instance, so the whole application counts at most one open role alert.
    ''' DecreaseAlertFormCnt keeps it at zero or above.
    ''' </summary>
    Private Shared NoOfAlertForm As Int32 = 0
    Private disposedValue As Boolean

    ''' <summary>
    ''' The menu form gets a fixed caption; any other owner shows its own title. moOwnerFrm must
    ''' already be set, which ShowAlert does before showing.
    ''' </summary>
    Private ReadOnly Property OwnerFormText As String
        Get
            If TypeOf moOwnerFrm Is frmMenu Then
                Return " Menu Form "
            Else
                Return moOwnerFrm.Text
            End If

        End Get
    End Property
    Public Sub New()
        OnInitialise()
    End Sub

    Public Sub ShowAlert(pOwner As Object, pcMsg As String)
        ShowAlert(pOwner, pcMsg, My.Resources.Role_UserDenied)
    End Sub

    ''' <summary>
    ''' The owner must be an XtraForm, because the cast fails for any other object. The counter is
    ''' raised only after the alert has been requested.
    ''' </summary>
    Public Sub ShowAlert(pOwner As Object, pcMsg As String, pRoleImg As Image)
        If RoleMessageForm.NoOfAlertForm > 0 Then
            Exit Sub
        End If
        mRoleMsgFrm_Image = pRoleImg
        mcMsg = pcMsg
        moOwnerFrm = CType(pOwner, XtraForm)
        Alertctrl_Role.Show(CType(pOwner, Form))
        IncreaseAlertFormCnt()
    End Sub

    ''' <summary>
    ''' Creates the single AlertControl whose events drive the popup; the pin button is hidden and
    ''' the form slides in vertically.
    ''' </summary>
    Private Sub OnInitialise()
        Alertctrl_Role = New AlertControl
        Alertctrl_Role.ShowPinButton = False
        Alertctrl_Role.FormShowingEffect = AlertFormShowingEffect.MoveVertical
    End Sub
    Private Sub IncreaseAlertFormCnt()
        RoleMessageForm.NoOfAlertForm += 1
    End Sub
    Private Sub DecreaseAlertFormCnt()
        If RoleMessageForm.NoOfAlertForm = 0 Then
            Exit Sub
        End If
        RoleMessageForm.NoOfAlertForm -= 1
    End Sub
    ''' <summary>
    ''' Builds the popup's children at fixed pixel positions inside a 461 x 138 form, the same size
    ''' GetLocation centres. Each child gets the close-on-click handler. Any exception is swallowed,
    ''' so a failure leaves a partly built popup rather than an error.
    ''' </summary>
    Private Sub ShowControl()
        Try
            picEdit = New PictureEdit
            lblMsg = New LabelControl
            lblFormName = New LabelControl
            lblUser = New LabelControl
            AddHandler picEdit.Click, AddressOf AlterForm_Click
            AddHandler lblMsg.Click, AddressOf AlterForm_Click
            AddHandler lblFormName.Click, AddressOf AlterForm_Click
            AddHandler lblUser.Click, AddressOf AlterForm_Click

            moAlertFrm.Controls.Add(lblMsg)
            moAlertFrm.Controls.Add(lblFormName)
            moAlertFrm.Controls.Add(lblUser)
            moAlertFrm.Controls.Add(picEdit)

            lblMsg.Appearance.BackColor = Color.Transparent
            lblMsg.Appearance.Font = New Font("Goudy Old Style", CSng(mnMsgFontSize), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblMsg.Appearance.ForeColor = Color.Red
            lblMsg.BorderStyle = Controls.BorderStyles.NoBorder
            lblMsg.Location = New Point(135, 42)
            lblMsg.Name = "lblMsg"
            lblMsg.Size = New Size(264, 64)
            lblMsg.TabIndex = 1
            lblMsg.Text = mcMsg

            'Pic Edit
            picEdit.Image = mRoleMsgFrm_Image
            picEdit.Location = New Point(3, 3)
            picEdit.Name = "picEdit"
            picEdit.Properties.Appearance.BackColor = Color.Transparent
            picEdit.Properties.Appearance.Options.UseBackColor = True
            picEdit.Properties.BorderStyle = BorderStyles.NoBorder
            picEdit.Properties.SizeMode = PictureSizeMode.Stretch
            picEdit.Size = New Size(145, 130)
            picEdit.TabIndex = 0
            'Form
            lblFormName.Appearance.Font = New Font("Goudy Old Style", 10.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblFormName.BorderStyle = BorderStyles.Simple
            lblFormName.Location = New Point(162, 13)
            lblFormName.Name = "lblFormName"
            lblFormName.Size = New Size(143, 22)
            lblFormName.TabIndex = 3
            lblFormName.Text = " " & OwnerFormText & " "
            'User
            lblUser.Appearance.Font = New Font("Goudy Old Style", 10.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblUser.BorderStyle = BorderStyles.NoBorder
            lblUser.Location = New Point(300, 113)
            lblUser.Name = "lblUser"
            lblUser.Size = New Size(100, 22)
            lblUser.TabIndex = 4
            ' gcUserId is the same global user id that RoleOperation checks against the database.
            lblUser.Text = "User > " & gcUserId & " "

            'Alert
            moAlertFrm.Size = New Size(461, 138)
        Catch exp As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Centres the alert over the owner's position. Example: owner 1024 x 768 at (0, 0) gives (281.5, 315),
    ''' and CInt rounds half to even, giving (282, 315).
    ''' </summary>
    Private Function GetLocation() As Point
        Dim lnFormWt As Double = 0.0
        Dim lnFormHt As Double = 0.0
        lnFormWt = (moOwnerFrm.Size.Width - 461) / 2
        lnFormHt = (moOwnerFrm.Size.Height - 138) / 2
        ' An owner smaller than the popup gets a fixed 10 pixel offset instead of a negative one.
        ' For example, width 400 gives (400 - 461) / 2 = -30.5, which is replaced by 10.
        If lnFormWt <= 0 Then
            lnFormWt = 10
        End If
        If lnFormHt <= 0 Then
            lnFormHt = 10
        End If
        Return New Point(moOwnerFrm.Location.X + CInt(lnFormWt), moOwnerFrm.Location.Y + CInt(lnFormHt))
    End Function

    ''' <summary>
    ''' Unhooks the handlers added in ShowControl and Alerter_BeforeShow, then closes the popup; the
    ''' shared counter is lowered by FormClosing, not here.
    ''' </summary>
    Private Sub AlterForm_Click(sender As Object, e As EventArgs)
        RemoveHandler moAlertFrm.Click, AddressOf AlterForm_Click
        RemoveHandler lblMsg.Click, AddressOf AlterForm_Click
        RemoveHandler lblFormName.Click, AddressOf AlterForm_Click
        RemoveHandler lblUser.Click, AddressOf AlterForm_Click
        RemoveHandler picEdit.Click, AddressOf AlterForm_Click
        moAlertFrm.Close()
    End Sub
    Private Sub AlertControl1_BeforeFormShow(sender As Object, e As AlertFormEventArgs) Handles Alertctrl_Role.BeforeFormShow
        Me.Alerter_BeforeShow(e)
    End Sub
    ''' <summary>
    ''' Lowers the shared counter whenever the alert closes, which lets the next ShowAlert through.
    ''' </summary>
    Private Sub FormClosing(sender As Object, e As AlertFormClosingEventArgs) Handles Alertctrl_Role.FormClosing
        DecreaseAlertFormCnt()
    End Sub
    ''' <summary>
    ''' The alert form exists only from this event on, so its controls are built here and not in
    ''' ShowAlert. The computed location replaces the alert control's default placement.
    ''' </summary>
    Private Sub Alerter_BeforeShow(ByVal e As AlertFormEventArgs)
        moAlertFrm = e.AlertForm
        ShowControl()
        e.Location = GetLocation()
        AddHandler moAlertFrm.Click, AddressOf AlterForm_Click
    End Sub

#Region "IDisposable Support"

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

                If Not Me.lblMsg Is Nothing Then
                    Me.lblMsg.Dispose()
                End If
                If Not Me.picEdit Is Nothing Then
                    Me.picEdit.Dispose()
                End If
                If Not Me.Alertctrl_Role Is Nothing Then
                    Me.Alertctrl_Role.Dispose()
                End If
                If Not moAlertFrm Is Nothing Then
                    moAlertFrm.Dispose()
                End If
                moOwnerFrm = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
