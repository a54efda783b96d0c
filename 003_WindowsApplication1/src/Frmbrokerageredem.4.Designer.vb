<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBrokerageRedem
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBrokerageRedem))
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.cTxtBounceDate = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtBounceChq = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtValueOfChqSub = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtNoOfChqSub = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cTxtCurrBrok = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtCurrTurn = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cTxtLastBrok = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtLastTurn = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cTxtClearBal = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtFinBal = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtDpHold = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.DtpAsonDate = New DevExpress.XtraEditors.DateEdit()
        Me.LblClientCode = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtUccCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.nTxtCurDelPer = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtCurDelCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtPropDelCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtPropJobCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtCurJobCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.nTxtCurJobPer = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtRemark = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.lePropDelPer = New DevExpress.XtraEditors.LookUpEdit()
        Me.lePropJoblPer = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.cTxtBounceDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBounceChq.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtValueOfChqSub.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNoOfChqSub.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.cTxtCurrBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCurrTurn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.cTxtLastBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtLastTurn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.cTxtClearBal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtFinBal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDpHold.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpAsonDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpAsonDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtUccCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nTxtCurDelPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCurDelCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPropDelCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPropJobCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCurJobCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nTxtCurJobPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePropDelPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePropJoblPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.LabelControl21)
        Me.pnlHeader.Controls.Add(Me.LabelControl20)
        Me.pnlHeader.Controls.Add(Me.PanelControl4)
        Me.pnlHeader.Controls.Add(Me.LabelControl8)
        Me.pnlHeader.Controls.Add(Me.PanelControl3)
        Me.pnlHeader.Controls.Add(Me.LabelControl6)
        Me.pnlHeader.Controls.Add(Me.PanelControl2)
        Me.pnlHeader.Controls.Add(Me.PanelControl1)
        Me.pnlHeader.Controls.Add(Me.cTxtClientName)
        Me.pnlHeader.Controls.Add(Me.LabelControl1)
        Me.pnlHeader.Controls.Add(Me.DtpAsonDate)
        Me.pnlHeader.Controls.Add(Me.LblClientCode)
        Me.pnlHeader.Controls.Add(Me.cTxtUccCode)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(921, 193)
        Me.pnlHeader.TabIndex = 0
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(636, 47)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(94, 16)
        Me.LabelControl21.StyleController = Me.StyleController1
        Me.LabelControl21.TabIndex = 23
        Me.LabelControl21.Text = "Cheque Details"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(17, 47)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(103, 16)
        Me.LabelControl20.StyleController = Me.StyleController1
        Me.LabelControl20.TabIndex = 22
        Me.LabelControl20.Text = "Financial Details"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.cTxtBounceDate)
        Me.PanelControl4.Controls.Add(Me.LabelControl14)
        Me.PanelControl4.Controls.Add(Me.cTxtBounceChq)
        Me.PanelControl4.Controls.Add(Me.LabelControl11)
        Me.PanelControl4.Controls.Add(Me.cTxtValueOfChqSub)
        Me.PanelControl4.Controls.Add(Me.LabelControl12)
        Me.PanelControl4.Controls.Add(Me.cTxtNoOfChqSub)
        Me.PanelControl4.Controls.Add(Me.LabelControl13)
        Me.PanelControl4.Location = New System.Drawing.Point(627, 57)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(279, 112)
        Me.PanelControl4.TabIndex = 21
        '
        'cTxtBounceDate
        '
        Me.cTxtBounceDate.Location = New System.Drawing.Point(160, 84)
        Me.cTxtBounceDate.Name = "cTxtBounceDate"
        Me.cTxtBounceDate.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBounceDate.Properties.ReadOnly = True
        Me.cTxtBounceDate.Size = New System.Drawing.Size(114, 22)
        Me.cTxtBounceDate.StyleController = Me.StyleController1
        Me.cTxtBounceDate.TabIndex = 3
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(20, 85)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(135, 16)
        Me.LabelControl14.StyleController = Me.StyleController1
        Me.LabelControl14.TabIndex = 15
        Me.LabelControl14.Text = "Last Chq Bounce Date"
        '
        'cTxtBounceChq
        '
        Me.cTxtBounceChq.Location = New System.Drawing.Point(160, 57)
        Me.cTxtBounceChq.Name = "cTxtBounceChq"
        Me.cTxtBounceChq.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBounceChq.Properties.ReadOnly = True
        Me.cTxtBounceChq.Size = New System.Drawing.Size(114, 22)
        Me.cTxtBounceChq.StyleController = Me.StyleController1
        Me.cTxtBounceChq.TabIndex = 2
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(20, 61)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(135, 16)
        Me.LabelControl11.StyleController = Me.StyleController1
        Me.LabelControl11.TabIndex = 13
        Me.LabelControl11.Text = "Cheque Bounce Count"
        '
        'cTxtValueOfChqSub
        '
        Me.cTxtValueOfChqSub.Location = New System.Drawing.Point(160, 31)
        Me.cTxtValueOfChqSub.Name = "cTxtValueOfChqSub"
        Me.cTxtValueOfChqSub.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtValueOfChqSub.Properties.ReadOnly = True
        Me.cTxtValueOfChqSub.Size = New System.Drawing.Size(114, 22)
        Me.cTxtValueOfChqSub.StyleController = Me.StyleController1
        Me.cTxtValueOfChqSub.TabIndex = 1
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(5, 36)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(150, 16)
        Me.LabelControl12.StyleController = Me.StyleController1
        Me.LabelControl12.TabIndex = 11
        Me.LabelControl12.Text = "Value Of Chq Submitted "
        '
        'cTxtNoOfChqSub
        '
        Me.cTxtNoOfChqSub.Location = New System.Drawing.Point(160, 5)
        Me.cTxtNoOfChqSub.Name = "cTxtNoOfChqSub"
        Me.cTxtNoOfChqSub.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtNoOfChqSub.Properties.ReadOnly = True
        Me.cTxtNoOfChqSub.Size = New System.Drawing.Size(114, 22)
        Me.cTxtNoOfChqSub.StyleController = Me.StyleController1
        Me.cTxtNoOfChqSub.TabIndex = 0
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(22, 8)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(133, 16)
        Me.LabelControl13.StyleController = Me.StyleController1
        Me.LabelControl13.TabIndex = 4
        Me.LabelControl13.Text = "No Of Chq Submitted "
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(308, 117)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(129, 16)
        Me.LabelControl8.StyleController = Me.StyleController1
        Me.LabelControl8.TabIndex = 20
        Me.LabelControl8.Text = "Current Finance Year"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cTxtCurrBrok)
        Me.PanelControl3.Controls.Add(Me.LabelControl9)
        Me.PanelControl3.Controls.Add(Me.cTxtCurrTurn)
        Me.PanelControl3.Controls.Add(Me.LabelControl10)
        Me.PanelControl3.Location = New System.Drawing.Point(298, 128)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(320, 57)
        Me.PanelControl3.TabIndex = 19
        '
        'cTxtCurrBrok
        '
        Me.cTxtCurrBrok.Location = New System.Drawing.Point(163, 30)
        Me.cTxtCurrBrok.Name = "cTxtCurrBrok"
        Me.cTxtCurrBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCurrBrok.Properties.ReadOnly = True
        Me.cTxtCurrBrok.Size = New System.Drawing.Size(147, 22)
        Me.cTxtCurrBrok.StyleController = Me.StyleController1
        Me.cTxtCurrBrok.TabIndex = 1
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(196, 8)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(59, 16)
        Me.LabelControl9.StyleController = Me.StyleController1
        Me.LabelControl9.TabIndex = 13
        Me.LabelControl9.Text = "Brokerage"
        '
        'cTxtCurrTurn
        '
        Me.cTxtCurrTurn.Location = New System.Drawing.Point(5, 30)
        Me.cTxtCurrTurn.Name = "cTxtCurrTurn"
        Me.cTxtCurrTurn.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCurrTurn.Properties.ReadOnly = True
        Me.cTxtCurrTurn.Size = New System.Drawing.Size(150, 22)
        Me.cTxtCurrTurn.StyleController = Me.StyleController1
        Me.cTxtCurrTurn.TabIndex = 0
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(40, 8)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl10.StyleController = Me.StyleController1
        Me.LabelControl10.TabIndex = 4
        Me.LabelControl10.Text = "TurnOver"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(308, 48)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(108, 16)
        Me.LabelControl6.StyleController = Me.StyleController1
        Me.LabelControl6.TabIndex = 18
        Me.LabelControl6.Text = "Last Finance Year"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cTxtLastBrok)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.cTxtLastTurn)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Location = New System.Drawing.Point(298, 57)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(320, 57)
        Me.PanelControl2.TabIndex = 10
        '
        'cTxtLastBrok
        '
        Me.cTxtLastBrok.Location = New System.Drawing.Point(163, 30)
        Me.cTxtLastBrok.Name = "cTxtLastBrok"
        Me.cTxtLastBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtLastBrok.Properties.ReadOnly = True
        Me.cTxtLastBrok.Size = New System.Drawing.Size(147, 22)
        Me.cTxtLastBrok.StyleController = Me.StyleController1
        Me.cTxtLastBrok.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(196, 8)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(59, 16)
        Me.LabelControl5.StyleController = Me.StyleController1
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Brokerage"
        '
        'cTxtLastTurn
        '
        Me.cTxtLastTurn.Location = New System.Drawing.Point(5, 30)
        Me.cTxtLastTurn.Name = "cTxtLastTurn"
        Me.cTxtLastTurn.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtLastTurn.Properties.ReadOnly = True
        Me.cTxtLastTurn.Size = New System.Drawing.Size(150, 22)
        Me.cTxtLastTurn.StyleController = Me.StyleController1
        Me.cTxtLastTurn.TabIndex = 0
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(40, 8)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl7.StyleController = Me.StyleController1
        Me.LabelControl7.TabIndex = 4
        Me.LabelControl7.Text = "TurnOver"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cTxtClearBal)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.cTxtFinBal)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.cTxtDpHold)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 57)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(279, 91)
        Me.PanelControl1.TabIndex = 9
        '
        'cTxtClearBal
        '
        Me.cTxtClearBal.Location = New System.Drawing.Point(117, 64)
        Me.cTxtClearBal.Name = "cTxtClearBal"
        Me.cTxtClearBal.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClearBal.Properties.ReadOnly = True
        Me.cTxtClearBal.Size = New System.Drawing.Size(150, 22)
        Me.cTxtClearBal.StyleController = Me.StyleController1
        Me.cTxtClearBal.TabIndex = 2
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(21, 64)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(90, 16)
        Me.LabelControl4.StyleController = Me.StyleController1
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "Ledger Balance"
        '
        'cTxtFinBal
        '
        Me.cTxtFinBal.Location = New System.Drawing.Point(117, 36)
        Me.cTxtFinBal.Name = "cTxtFinBal"
        Me.cTxtFinBal.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtFinBal.Properties.ReadOnly = True
        Me.cTxtFinBal.Size = New System.Drawing.Size(150, 22)
        Me.cTxtFinBal.StyleController = Me.StyleController1
        Me.cTxtFinBal.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(5, 39)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(106, 16)
        Me.LabelControl3.StyleController = Me.StyleController1
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "Financial Balance"
        '
        'cTxtDpHold
        '
        Me.cTxtDpHold.Location = New System.Drawing.Point(117, 8)
        Me.cTxtDpHold.Name = "cTxtDpHold"
        Me.cTxtDpHold.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDpHold.Properties.ReadOnly = True
        Me.cTxtDpHold.Size = New System.Drawing.Size(150, 22)
        Me.cTxtDpHold.StyleController = Me.StyleController1
        Me.cTxtDpHold.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(5, 11)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(106, 16)
        Me.LabelControl2.StyleController = Me.StyleController1
        Me.LabelControl2.TabIndex = 4
        Me.LabelControl2.Text = "DP Holding Value"
        '
        'cTxtClientName
        '
        Me.cTxtClientName.Location = New System.Drawing.Point(466, 13)
        Me.cTxtClientName.Name = "cTxtClientName"
        Me.cTxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientName.Properties.ReadOnly = True
        Me.cTxtClientName.Size = New System.Drawing.Size(430, 22)
        Me.cTxtClientName.StyleController = Me.StyleController1
        Me.cTxtClientName.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 16)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(70, 16)
        Me.LabelControl1.StyleController = Me.StyleController1
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "As On Date"
        '
        'DtpAsonDate
        '
        Me.DtpAsonDate.EditValue = Nothing
        Me.DtpAsonDate.Location = New System.Drawing.Point(88, 13)
        Me.DtpAsonDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtpAsonDate.Name = "DtpAsonDate"
        Me.DtpAsonDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtpAsonDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtpAsonDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.DtpAsonDate.Size = New System.Drawing.Size(136, 22)
        Me.DtpAsonDate.StyleController = Me.StyleController1
        Me.DtpAsonDate.TabIndex = 0
        '
        'LblClientCode
        '
        Me.LblClientCode.Location = New System.Drawing.Point(230, 16)
        Me.LblClientCode.Name = "LblClientCode"
        Me.LblClientCode.Size = New System.Drawing.Size(61, 16)
        Me.LblClientCode.StyleController = Me.StyleController1
        Me.LblClientCode.TabIndex = 3
        Me.LblClientCode.Text = "UCC Code"
        '
        'cTxtUccCode
        '
        Me.cTxtUccCode.EditValue = ""
        Me.cTxtUccCode.Location = New System.Drawing.Point(298, 13)
        Me.cTxtUccCode.Name = "cTxtUccCode"
        Me.cTxtUccCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtUccCode.Size = New System.Drawing.Size(162, 22)
        Me.cTxtUccCode.StyleController = Me.StyleController1
        Me.cTxtUccCode.TabIndex = 0
        Me.cTxtUccCode.ToolTip = "Press F2 for Ucc Code help"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(13, 212)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(130, 16)
        Me.LabelControl15.StyleController = Me.StyleController1
        Me.LabelControl15.TabIndex = 5
        Me.LabelControl15.Text = "Delivery Current Slab"
        '
        'nTxtCurDelPer
        '
        Me.nTxtCurDelPer.EditValue = ""
        Me.nTxtCurDelPer.Location = New System.Drawing.Point(149, 209)
        Me.nTxtCurDelPer.Name = "nTxtCurDelPer"
        Me.nTxtCurDelPer.Properties.Appearance.Options.UseTextOptions = True
        Me.nTxtCurDelPer.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurDelPer.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.nTxtCurDelPer.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurDelPer.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.nTxtCurDelPer.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurDelPer.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.nTxtCurDelPer.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurDelPer.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.nTxtCurDelPer.Properties.ReadOnly = True
        Me.nTxtCurDelPer.Size = New System.Drawing.Size(68, 22)
        Me.nTxtCurDelPer.StyleController = Me.StyleController1
        Me.nTxtCurDelPer.TabIndex = 5
        '
        'cTxtCurDelCode
        '
        Me.cTxtCurDelCode.EditValue = ""
        Me.cTxtCurDelCode.Location = New System.Drawing.Point(223, 209)
        Me.cTxtCurDelCode.Name = "cTxtCurDelCode"
        Me.cTxtCurDelCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCurDelCode.Properties.ReadOnly = True
        Me.cTxtCurDelCode.Size = New System.Drawing.Size(100, 22)
        Me.cTxtCurDelCode.StyleController = Me.StyleController1
        Me.cTxtCurDelCode.TabIndex = 6
        '
        'cTxtPropDelCode
        '
        Me.cTxtPropDelCode.EditValue = ""
        Me.cTxtPropDelCode.Location = New System.Drawing.Point(617, 209)
        Me.cTxtPropDelCode.Name = "cTxtPropDelCode"
        Me.cTxtPropDelCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPropDelCode.Properties.ReadOnly = True
        Me.cTxtPropDelCode.Size = New System.Drawing.Size(90, 22)
        Me.cTxtPropDelCode.StyleController = Me.StyleController1
        Me.cTxtPropDelCode.TabIndex = 9
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(382, 212)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(142, 16)
        Me.LabelControl16.StyleController = Me.StyleController1
        Me.LabelControl16.TabIndex = 8
        Me.LabelControl16.Text = "Delivery Proposed  Slab"
        '
        'cTxtPropJobCode
        '
        Me.cTxtPropJobCode.EditValue = ""
        Me.cTxtPropJobCode.Location = New System.Drawing.Point(617, 237)
        Me.cTxtPropJobCode.Name = "cTxtPropJobCode"
        Me.cTxtPropJobCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPropJobCode.Properties.ReadOnly = True
        Me.cTxtPropJobCode.Size = New System.Drawing.Size(90, 22)
        Me.cTxtPropJobCode.StyleController = Me.StyleController1
        Me.cTxtPropJobCode.TabIndex = 15
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(385, 240)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(139, 16)
        Me.LabelControl17.StyleController = Me.StyleController1
        Me.LabelControl17.TabIndex = 14
        Me.LabelControl17.Text = "Jobbing Proposed  Slab"
        '
        'cTxtCurJobCode
        '
        Me.cTxtCurJobCode.EditValue = ""
        Me.cTxtCurJobCode.Location = New System.Drawing.Point(223, 237)
        Me.cTxtCurJobCode.Name = "cTxtCurJobCode"
        Me.cTxtCurJobCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCurJobCode.Properties.ReadOnly = True
        Me.cTxtCurJobCode.Size = New System.Drawing.Size(100, 22)
        Me.cTxtCurJobCode.StyleController = Me.StyleController1
        Me.cTxtCurJobCode.TabIndex = 10
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(16, 240)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(127, 16)
        Me.LabelControl18.StyleController = Me.StyleController1
        Me.LabelControl18.TabIndex = 11
        Me.LabelControl18.Text = "Jobbing Current Slab"
        '
        'nTxtCurJobPer
        '
        Me.nTxtCurJobPer.EditValue = ""
        Me.nTxtCurJobPer.Location = New System.Drawing.Point(149, 237)
        Me.nTxtCurJobPer.Name = "nTxtCurJobPer"
        Me.nTxtCurJobPer.Properties.Appearance.Options.UseTextOptions = True
        Me.nTxtCurJobPer.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurJobPer.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.nTxtCurJobPer.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurJobPer.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.nTxtCurJobPer.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurJobPer.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.nTxtCurJobPer.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nTxtCurJobPer.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.nTxtCurJobPer.Properties.ReadOnly = True
        Me.nTxtCurJobPer.Size = New System.Drawing.Size(68, 22)
        Me.nTxtCurJobPer.StyleController = Me.StyleController1
        Me.nTxtCurJobPer.TabIndex = 9
        '
        'cTxtRemark
        '
        Me.cTxtRemark.EditValue = ""
        Me.cTxtRemark.Location = New System.Drawing.Point(149, 264)
        Me.cTxtRemark.Name = "cTxtRemark"
        Me.cTxtRemark.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtRemark.Size = New System.Drawing.Size(558, 22)
        Me.cTxtRemark.StyleController = Me.StyleController1
        Me.cTxtRemark.TabIndex = 3
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(97, 267)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(46, 16)
        Me.LabelControl19.StyleController = Me.StyleController1
        Me.LabelControl19.TabIndex = 16
        Me.LabelControl19.Text = "Remark"
        '
        'CmdSave
        '
        Me.CmdSave.ImageOptions.Image = CType(resources.GetObject("CmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(713, 219)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(106, 32)
        Me.CmdSave.TabIndex = 4
        Me.CmdSave.Text = "Save"
        '
        'CmdExit
        '
        Me.CmdExit.ImageOptions.Image = CType(resources.GetObject("CmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(713, 255)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(106, 32)
        Me.CmdExit.TabIndex = 17
        Me.CmdExit.Text = "Exit"
        '
        'lePropDelPer
        '
        Me.lePropDelPer.EditValue = ""
        Me.lePropDelPer.Location = New System.Drawing.Point(533, 209)
        Me.lePropDelPer.Name = "lePropDelPer"
        Me.lePropDelPer.Properties.Appearance.Options.UseTextOptions = True
        Me.lePropDelPer.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropDelPer.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.lePropDelPer.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropDelPer.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.lePropDelPer.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropDelPer.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.lePropDelPer.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropDelPer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePropDelPer.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.lePropDelPer.Properties.NullText = ""
        Me.lePropDelPer.Size = New System.Drawing.Size(78, 22)
        Me.lePropDelPer.StyleController = Me.StyleController1
        Me.lePropDelPer.TabIndex = 1
        '
        'lePropJoblPer
        '
        Me.lePropJoblPer.EditValue = ""
        Me.lePropJoblPer.Location = New System.Drawing.Point(533, 237)
        Me.lePropJoblPer.Name = "lePropJoblPer"
        Me.lePropJoblPer.Properties.Appearance.Options.UseTextOptions = True
        Me.lePropJoblPer.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropJoblPer.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.lePropJoblPer.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropJoblPer.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.lePropJoblPer.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropJoblPer.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.lePropJoblPer.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lePropJoblPer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePropJoblPer.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.lePropJoblPer.Properties.NullText = ""
        Me.lePropJoblPer.Size = New System.Drawing.Size(78, 22)
        Me.lePropJoblPer.StyleController = Me.StyleController1
        Me.lePropJoblPer.TabIndex = 2
        '
        'FrmBrokerageRedem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(921, 297)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.cTxtRemark)
        Me.Controls.Add(Me.LabelControl19)
        Me.Controls.Add(Me.cTxtPropJobCode)
        Me.Controls.Add(Me.LabelControl17)
        Me.Controls.Add(Me.cTxtCurJobCode)
        Me.Controls.Add(Me.LabelControl18)
        Me.Controls.Add(Me.nTxtCurJobPer)
        Me.Controls.Add(Me.cTxtPropDelCode)
        Me.Controls.Add(Me.LabelControl16)
        Me.Controls.Add(Me.cTxtCurDelCode)
        Me.Controls.Add(Me.LabelControl15)
        Me.Controls.Add(Me.nTxtCurDelPer)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.lePropDelPer)
        Me.Controls.Add(Me.lePropJoblPer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmBrokerageRedem"
        Me.Text = "Brokerage Reduction"
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.cTxtBounceDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBounceChq.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtValueOfChqSub.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNoOfChqSub.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.cTxtCurrBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCurrTurn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.cTxtLastBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtLastTurn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.cTxtClearBal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtFinBal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDpHold.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpAsonDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpAsonDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtUccCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nTxtCurDelPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCurDelCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPropDelCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPropJobCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCurJobCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nTxtCurJobPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePropDelPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePropJoblPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cTxtBounceDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtBounceChq As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtValueOfChqSub As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtNoOfChqSub As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cTxtCurrBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCurrTurn As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cTxtLastBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtLastTurn As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cTxtClearBal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtFinBal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtDpHold As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DtpAsonDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LblClientCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtUccCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nTxtCurDelPer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtCurDelCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtPropDelCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtPropJobCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCurJobCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nTxtCurJobPer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lePropDelPer As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lePropJoblPer As DevExpress.XtraEditors.LookUpEdit
    Private components As System.ComponentModel.IContainer
End Class
