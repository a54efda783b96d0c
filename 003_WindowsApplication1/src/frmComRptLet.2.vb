' A DevExpress form that shows one of several client letter reports, chosen by the caller through
' pnMenuIndex before the form is shown. On load it docks itself at the top-left, pushes the main
' menu's logo behind it, and sets its caption and date-group caption from that index. It also
' reveals the message controls for the pending and modification variants and sets up the two date
' editors before filling its combo boxes. Each activation clears a global error-handling flag and
' reapplies the caption. Closing asks for confirmation, then re-enables a set of frmMenu menu
' entries and sets mblncancel.
Imports DevExpress.XtraEditors

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declaration "
    ''' <summary>
    ''' Picks the letter variant; the Select Case blocks recognise 12 through 24, and any other
    ''' value leaves the caption as designed and the message controls hidden.
    ''' </summary>
    Public Property pnMenuIndex As Integer

    ''' <summary>
    ''' Backing strings for the Object-typed poValue properties below.
    ''' </summary>
    Private msValue1 As String
    Private msValue2 As String
    Private msValue3 As String
    Private msValue4 As String

    ''' <summary>
    ''' The getter hands back the stored string as Object, and the setter converts with CStr, so a
    ''' value CStr cannot convert raises an exception at assignment.
    ''' </summary>
    Private Property poValue1 As Object
        Get
            Return msValue1
        End Get
        Set(ByVal value As Object)
            msValue1 = CStr(value)
        End Set
    End Property

    Private Property poValue2 As Object
        Get
            Return msValue2
        End Get
        Set(ByVal value As Object)
            msValue2 = CStr(value)
        End Set
    End Property

    Private Property poValue3 As Object
        Get
            Return msValue3
        End Get
        Set(ByVal value As Object)
            msValue3 = CStr(value)
        End Set
    End Property

    Private Property poValue4 As Object
        Get
            Return msValue4
        End Get
        Set(ByVal value As Object)
            msValue4 = CStr(value)
        End Set
    End Property
#End Region

#Region " Events "
    ''' <summary>
    ''' Runs every time the form regains focus, so the caption follows pnMenuIndex even if the index
    ''' is changed after loading; cases 22 to 24 blank the title.
    ''' </summary>
    Private Sub frmComRptLet_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            GblMdlErrorHandling.gblnFormFlag = False
            ' For example, pnMenuIndex = 15 gives the title "A/c Close Letter Pending".
            Select Case pnMenuIndex
                Case 12
                    Me.Text = "Dispatch Letter"
                Case 13
                    Me.Text = "Letter of Confirmation"
                Case 14
                    Me.Text = "Close Letter Pending"
                Case 15
                    Me.Text = "A/c Close Letter Pending"
                Case 16
                    Me.Text = "Ashadha Client Account Close Letter Pending"
                Case 17
                    Me.Text = "Segment Close Letter Pending"
                Case 18
                    Me.Text = "DP Close Letter Pending"
                Case 19
                    Me.Text = "Client Modifactaion Letter"
                Case 20
                    Me.Text = "Stock Modifactaion Letter"
                Case 21
                    Me.Text = "Modification Mail Letter Pending"
                Case 22
                    Me.Text = ""
                Case 23
                    Me.Text = ""
                Case 24
                    Me.Text = ""
            End Select
        Catch ex As Exception
            GblMdlErrorHandling.Showerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The placement and z-order steps come first, so the form appears over the menu's logo panel
    ''' even if later setup fails.
    ''' </summary>
    Private Sub frmComRptLet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lscomapikey As String = "YOUR_COMPANY_API_KEY"
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        Me.BringToFront()
        ' Both controls start hidden and only cases 14 to 24 show them again, so index 12, index
        ' 13 and any unmatched value keep them hidden.
        ctxtmsg.Visible = False
        lblmsg.Visible = False
        ' This call sits outside the Try, so its exceptions are not passed to Showerror as the
        ' later steps' are.
        comboboxFill()
        Try

            Select Case pnMenuIndex
                Case 12
                    Me.Text = "Dispatch Letter"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                Case 13
                    Me.Text = "Letter of Confirmation"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                Case 14
                    Me.Text = "Close Letter Pending"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 15
                    Me.Text = "A/c Close Letter Pending"
                    ' Only indexes 15 and 16 label the date group as mail-date criteria; the other
                    ' named letters use letter-date wording.
                    grpDateSelection.Text = "Select Mail Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 16
                    Me.Text = "Ashadha Client Account Close Letter Pending"
                    grpDateSelection.Text = "Select Mail Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 17
                    Me.Text = "Segment Close Letter Pending"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 18
                    Me.Text = "DP Close Letter Pending"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 19
                    Me.Text = "Client Modifactaion Letter"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 20
                    Me.Text = "Stock Modifactaion Letter"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 21
                    Me.Text = "Modification Mail Letter Pending"
                    grpDateSelection.Text = "Select Letter Date Criteria"
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 22
                    Me.Text = ""
                    grpDateSelection.Text = ""
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 23
                    Me.Text = ""
                    grpDateSelection.Text = ""
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
                Case 24
                    Me.Text = ""
                    grpDateSelection.Text = ""
                    ctxtmsg.Visible = True
                    lblmsg.Visible = True
            End Select
            ddpFromdate.EnterMoveNextControl = True
            ddpTodate.EnterMoveNextControl = True
            ' Advancing-caret masks move the caret to the next date part as each part is typed,
            ' and EnterMoveNextControl above sends Enter to the next control.
            ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            PicEdit.Visible = False
            picedit1.Visible = False
            ' Both fill routines run after the captions are set, inside the same Try, so a failure
            ' in either is reported through Showerror.
            Call Fill_Cmbaccgrp()

            lesendoutputfill()
        Catch ex As Exception
            GblMdlErrorHandling.Showerror(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Try


            ' Answering No leaves the form open and the menu entries unchanged.
            If XtraMessageBox.Show("Are you sure want to Close ", "Close" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Turns the frmMenu letter entries back on before the form goes away.
                frmMenu.mnuEvlaliaWelcome.Enabled = True
                frmMenu.mnumodificationLet.Enabled = True
                frmMenu.mnuaddmodifylet.Enabled = True
                frmMenu.mnuRptRENRIZALet.Enabled = True
                frmMenu.mnuaccloseletter.Enabled = True
                frmMenu.mnuDPcloseletter.Enabled = True
                frmMenu.mnuSegmentCloseletter.Enabled = True
                frmMenu.mnunsdlcloseletter.Enabled = True
                frmMenu.mnurptPCRModifyLet.Enabled = True
                frmMenu.mnuStockModifyLetter.Enabled = True
                ' mblncancel is set before Close, so any code that runs while the form is closing
                ' sees it as True.
                mblncancel = True
                Me.Close()
            End If
        Catch ex As Exception
            GblMdlErrorHandling.Showerror(ex, Me)
        End Try
    End Sub
#End Region


End Class
