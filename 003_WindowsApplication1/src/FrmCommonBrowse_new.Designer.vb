<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCommonBrowse_new
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCommonBrowse_new))
        Me.stccAgentMaster = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdZ = New DevExpress.XtraEditors.SimpleButton()
        Me.Cmd0To9 = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdX = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdV = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdY = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdS = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdT = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdU = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdW = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdQ = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdR = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdO = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdP = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdN = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdL = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdM = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdJ = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdH = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdK = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdE = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdF = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdG = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdI = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdC = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdD = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdA = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdB = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdAll = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdConfirm = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.grconBrowse = New DevExpress.XtraGrid.GridControl()
        Me.grVwBrowse = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccAgentMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.grconBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccAgentMaster
        '
        Me.stccAgentMaster.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.Appearance.Options.UseFont = True
        Me.stccAgentMaster.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccAgentMaster.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccAgentMaster.AppearanceDisabled.Options.UseBackColor = True
        Me.stccAgentMaster.AppearanceDisabled.Options.UseFont = True
        Me.stccAgentMaster.AppearanceDisabled.Options.UseForeColor = True
        Me.stccAgentMaster.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceDropDown.Options.UseFont = True
        Me.stccAgentMaster.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccAgentMaster.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccAgentMaster.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceFocused.Options.UseBackColor = True
        Me.stccAgentMaster.AppearanceFocused.Options.UseFont = True
        Me.stccAgentMaster.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceReadOnly.Options.UseFont = True
        '
        'CmdRefresh
        '
        Me.CmdRefresh.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefresh.Appearance.Options.UseFont = True
        Me.CmdRefresh.Location = New System.Drawing.Point(870, 15)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(78, 23)
        Me.CmdRefresh.TabIndex = 33
        Me.CmdRefresh.Text = "Refresh"
        '
        'CmdZ
        '
        Me.CmdZ.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdZ.Appearance.Options.UseFont = True
        Me.CmdZ.Location = New System.Drawing.Point(915, 16)
        Me.CmdZ.Name = "CmdZ"
        Me.CmdZ.Size = New System.Drawing.Size(30, 29)
        Me.CmdZ.TabIndex = 32
        Me.CmdZ.Text = "Z"
        '
        'Cmd0To9
        '
        Me.Cmd0To9.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd0To9.Appearance.Options.UseFont = True
        Me.Cmd0To9.Location = New System.Drawing.Point(950, 16)
        Me.Cmd0To9.Name = "Cmd0To9"
        Me.Cmd0To9.Size = New System.Drawing.Size(47, 29)
        Me.Cmd0To9.TabIndex = 31
        Me.Cmd0To9.Text = "0-9"
        '
        'CmdX
        '
        Me.CmdX.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdX.Appearance.Options.UseFont = True
        Me.CmdX.Location = New System.Drawing.Point(845, 16)
        Me.CmdX.Name = "CmdX"
        Me.CmdX.Size = New System.Drawing.Size(30, 29)
        Me.CmdX.TabIndex = 30
        Me.CmdX.Text = "X"
        '
        'CmdV
        '
        Me.CmdV.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdV.Appearance.Options.UseFont = True
        Me.CmdV.Location = New System.Drawing.Point(775, 16)
        Me.CmdV.Name = "CmdV"
        Me.CmdV.Size = New System.Drawing.Size(30, 29)
        Me.CmdV.TabIndex = 29
        Me.CmdV.Text = "V"
        '
        'CmdY
        '
        Me.CmdY.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdY.Appearance.Options.UseFont = True
        Me.CmdY.Location = New System.Drawing.Point(880, 16)
        Me.CmdY.Name = "CmdY"
        Me.CmdY.Size = New System.Drawing.Size(30, 29)
        Me.CmdY.TabIndex = 28
        Me.CmdY.Text = "Y"
        '
        'CmdS
        '
        Me.CmdS.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdS.Appearance.Options.UseFont = True
        Me.CmdS.Location = New System.Drawing.Point(670, 16)
        Me.CmdS.Name = "CmdS"
        Me.CmdS.Size = New System.Drawing.Size(30, 29)
        Me.CmdS.TabIndex = 27
        Me.CmdS.Text = "S"
        '
        'CmdT
        '
        Me.CmdT.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdT.Appearance.Options.UseFont = True
        Me.CmdT.Location = New System.Drawing.Point(705, 16)
        Me.CmdT.Name = "CmdT"
        Me.CmdT.Size = New System.Drawing.Size(30, 29)
        Me.CmdT.TabIndex = 26
        Me.CmdT.Text = "T"
        '
        'CmdU
        '
        Me.CmdU.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdU.Appearance.Options.UseFont = True
        Me.CmdU.Location = New System.Drawing.Point(740, 16)
        Me.CmdU.Name = "CmdU"
        Me.CmdU.Size = New System.Drawing.Size(30, 29)
        Me.CmdU.TabIndex = 25
        Me.CmdU.Text = "U"
        '
        'CmdW
        '
        Me.CmdW.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdW.Appearance.Options.UseFont = True
        Me.CmdW.Location = New System.Drawing.Point(810, 16)
        Me.CmdW.Name = "CmdW"
        Me.CmdW.Size = New System.Drawing.Size(30, 29)
        Me.CmdW.TabIndex = 24
        Me.CmdW.Text = "W"
        '
        'CmdQ
        '
        Me.CmdQ.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdQ.Appearance.Options.UseFont = True
        Me.CmdQ.Location = New System.Drawing.Point(600, 16)
        Me.CmdQ.Name = "CmdQ"
        Me.CmdQ.Size = New System.Drawing.Size(30, 29)
        Me.CmdQ.TabIndex = 23
        Me.CmdQ.Text = "Q"
        '
        'CmdR
        '
        Me.CmdR.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdR.Appearance.Options.UseFont = True
        Me.CmdR.Location = New System.Drawing.Point(635, 16)
        Me.CmdR.Name = "CmdR"
        Me.CmdR.Size = New System.Drawing.Size(30, 29)
        Me.CmdR.TabIndex = 22
        Me.CmdR.Text = "R"
        '
        'CmdO
        '
        Me.CmdO.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdO.Appearance.Options.UseFont = True
        Me.CmdO.Location = New System.Drawing.Point(530, 16)
        Me.CmdO.Name = "CmdO"
        Me.CmdO.Size = New System.Drawing.Size(30, 29)
        Me.CmdO.TabIndex = 21
        Me.CmdO.Text = "O"
        '
        'CmdP
        '
        Me.CmdP.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdP.Appearance.Options.UseFont = True
        Me.CmdP.Location = New System.Drawing.Point(565, 16)
        Me.CmdP.Name = "CmdP"
        Me.CmdP.Size = New System.Drawing.Size(30, 29)
        Me.CmdP.TabIndex = 20
        Me.CmdP.Text = "P"
        '
        'CmdN
        '
        Me.CmdN.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdN.Appearance.Options.UseFont = True
        Me.CmdN.Location = New System.Drawing.Point(495, 16)
        Me.CmdN.Name = "CmdN"
        Me.CmdN.Size = New System.Drawing.Size(30, 29)
        Me.CmdN.TabIndex = 19
        Me.CmdN.Text = "N"
        '
        'CmdL
        '
        Me.CmdL.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdL.Appearance.Options.UseFont = True
        Me.CmdL.Location = New System.Drawing.Point(425, 16)
        Me.CmdL.Name = "CmdL"
        Me.CmdL.Size = New System.Drawing.Size(30, 29)
        Me.CmdL.TabIndex = 18
        Me.CmdL.Text = "L"
        '
        'CmdM
        '
        Me.CmdM.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdM.Appearance.Options.UseFont = True
        Me.CmdM.Location = New System.Drawing.Point(460, 16)
        Me.CmdM.Name = "CmdM"
        Me.CmdM.Size = New System.Drawing.Size(30, 29)
        Me.CmdM.TabIndex = 17
        Me.CmdM.Text = "M"
        '
        'CmdJ
        '
        Me.CmdJ.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdJ.Appearance.Options.UseFont = True
        Me.CmdJ.Location = New System.Drawing.Point(355, 16)
        Me.CmdJ.Name = "CmdJ"
        Me.CmdJ.Size = New System.Drawing.Size(30, 29)
        Me.CmdJ.TabIndex = 14
        Me.CmdJ.Text = "J"
        '
        'CmdH
        '
        Me.CmdH.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdH.Appearance.Options.UseFont = True
        Me.CmdH.Location = New System.Drawing.Point(285, 16)
        Me.CmdH.Name = "CmdH"
        Me.CmdH.Size = New System.Drawing.Size(30, 29)
        Me.CmdH.TabIndex = 13
        Me.CmdH.Text = "H"
        '
        'CmdK
        '
        Me.CmdK.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdK.Appearance.Options.UseFont = True
        Me.CmdK.Location = New System.Drawing.Point(390, 16)
        Me.CmdK.Name = "CmdK"
        Me.CmdK.Size = New System.Drawing.Size(30, 29)
        Me.CmdK.TabIndex = 12
        Me.CmdK.Text = "K"
        '
        'CmdE
        '
        Me.CmdE.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdE.Appearance.Options.UseFont = True
        Me.CmdE.Location = New System.Drawing.Point(180, 16)
        Me.CmdE.Name = "CmdE"
        Me.CmdE.Size = New System.Drawing.Size(30, 29)
        Me.CmdE.TabIndex = 11
        Me.CmdE.Text = "E"
        '
        'CmdF
        '
        Me.CmdF.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdF.Appearance.Options.UseFont = True
        Me.CmdF.Location = New System.Drawing.Point(215, 16)
        Me.CmdF.Name = "CmdF"
        Me.CmdF.Size = New System.Drawing.Size(30, 29)
        Me.CmdF.TabIndex = 10
        Me.CmdF.Text = "F"
        '
        'CmdG
        '
        Me.CmdG.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdG.Appearance.Options.UseFont = True
        Me.CmdG.Location = New System.Drawing.Point(250, 16)
        Me.CmdG.Name = "CmdG"
        Me.CmdG.Size = New System.Drawing.Size(30, 29)
        Me.CmdG.TabIndex = 9
        Me.CmdG.Text = "G"
        '
        'CmdI
        '
        Me.CmdI.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdI.Appearance.Options.UseFont = True
        Me.CmdI.Location = New System.Drawing.Point(320, 16)
        Me.CmdI.Name = "CmdI"
        Me.CmdI.Size = New System.Drawing.Size(30, 29)
        Me.CmdI.TabIndex = 8
        Me.CmdI.Text = "I"
        '
        'CmdC
        '
        Me.CmdC.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdC.Appearance.Options.UseFont = True
        Me.CmdC.Location = New System.Drawing.Point(110, 16)
        Me.CmdC.Name = "CmdC"
        Me.CmdC.Size = New System.Drawing.Size(30, 29)
        Me.CmdC.TabIndex = 7
        Me.CmdC.Text = "C"
        '
        'CmdD
        '
        Me.CmdD.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdD.Appearance.Options.UseFont = True
        Me.CmdD.Location = New System.Drawing.Point(145, 16)
        Me.CmdD.Name = "CmdD"
        Me.CmdD.Size = New System.Drawing.Size(30, 29)
        Me.CmdD.TabIndex = 6
        Me.CmdD.Text = "D"
        '
        'CmdA
        '
        Me.CmdA.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdA.Appearance.Options.UseFont = True
        Me.CmdA.Location = New System.Drawing.Point(40, 16)
        Me.CmdA.Name = "CmdA"
        Me.CmdA.Size = New System.Drawing.Size(30, 29)
        Me.CmdA.TabIndex = 3
        Me.CmdA.Text = "A"
        '
        'CmdB
        '
        Me.CmdB.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdB.Appearance.Options.UseFont = True
        Me.CmdB.Location = New System.Drawing.Point(75, 16)
        Me.CmdB.Name = "CmdB"
        Me.CmdB.Size = New System.Drawing.Size(30, 29)
        Me.CmdB.TabIndex = 2
        Me.CmdB.Text = "B"
        '
        'CmdAll
        '
        Me.CmdAll.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAll.Appearance.Options.UseFont = True
        Me.CmdAll.Location = New System.Drawing.Point(5, 16)
        Me.CmdAll.Name = "CmdAll"
        Me.CmdAll.Size = New System.Drawing.Size(30, 29)
        Me.CmdAll.TabIndex = 1
        Me.CmdAll.Text = "<All>"
        '
        'CmdConfirm
        '
        Me.CmdConfirm.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdConfirm.Appearance.Options.UseFont = True
        Me.CmdConfirm.Location = New System.Drawing.Point(786, 15)
        Me.CmdConfirm.Name = "CmdConfirm"
        Me.CmdConfirm.Size = New System.Drawing.Size(78, 23)
        Me.CmdConfirm.TabIndex = 34
        Me.CmdConfirm.Text = "Confirm"
        '
        'CmdCancel
        '
        Me.CmdCancel.Appearance.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.Appearance.Options.UseFont = True
        Me.CmdCancel.Location = New System.Drawing.Point(955, 15)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(78, 23)
        Me.CmdCancel.TabIndex = 35
        Me.CmdCancel.Text = "Cancel"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.CmdJ)
        Me.PanelControl1.Controls.Add(Me.CmdZ)
        Me.PanelControl1.Controls.Add(Me.CmdH)
        Me.PanelControl1.Controls.Add(Me.CmdM)
        Me.PanelControl1.Controls.Add(Me.Cmd0To9)
        Me.PanelControl1.Controls.Add(Me.CmdK)
        Me.PanelControl1.Controls.Add(Me.CmdX)
        Me.PanelControl1.Controls.Add(Me.CmdL)
        Me.PanelControl1.Controls.Add(Me.CmdE)
        Me.PanelControl1.Controls.Add(Me.CmdV)
        Me.PanelControl1.Controls.Add(Me.CmdN)
        Me.PanelControl1.Controls.Add(Me.CmdF)
        Me.PanelControl1.Controls.Add(Me.CmdY)
        Me.PanelControl1.Controls.Add(Me.CmdP)
        Me.PanelControl1.Controls.Add(Me.CmdU)
        Me.PanelControl1.Controls.Add(Me.CmdG)
        Me.PanelControl1.Controls.Add(Me.CmdS)
        Me.PanelControl1.Controls.Add(Me.CmdO)
        Me.PanelControl1.Controls.Add(Me.CmdAll)
        Me.PanelControl1.Controls.Add(Me.CmdI)
        Me.PanelControl1.Controls.Add(Me.CmdT)
        Me.PanelControl1.Controls.Add(Me.CmdR)
        Me.PanelControl1.Controls.Add(Me.CmdB)
        Me.PanelControl1.Controls.Add(Me.CmdC)
        Me.PanelControl1.Controls.Add(Me.CmdA)
        Me.PanelControl1.Controls.Add(Me.CmdQ)
        Me.PanelControl1.Controls.Add(Me.CmdW)
        Me.PanelControl1.Controls.Add(Me.CmdD)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1080, 60)
        Me.PanelControl1.TabIndex = 36
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.CmdCancel)
        Me.PanelControl2.Controls.Add(Me.CmdRefresh)
        Me.PanelControl2.Controls.Add(Me.CmdConfirm)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 377)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1080, 46)
        Me.PanelControl2.TabIndex = 37
        '
        'grconBrowse
        '
        Me.grconBrowse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconBrowse.Location = New System.Drawing.Point(0, 60)
        Me.grconBrowse.MainView = Me.grVwBrowse
        Me.grconBrowse.Name = "grconBrowse"
        Me.grconBrowse.Size = New System.Drawing.Size(1080, 317)
        Me.grconBrowse.TabIndex = 38
        Me.grconBrowse.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBrowse})
        '
        'grVwBrowse
        '
        Me.grVwBrowse.GridControl = Me.grconBrowse
        Me.grVwBrowse.Name = "grVwBrowse"
        Me.grVwBrowse.OptionsBehavior.Editable = False
        '
        'FrmCommonBrowse_new
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1080, 423)
        Me.Controls.Add(Me.grconBrowse)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(698, 413)
        Me.Name = "FrmCommonBrowse_new"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.stccAgentMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.grconBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents stccAgentMaster As DevExpress.XtraEditors.StyleController
    Friend WithEvents CmdAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdJ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdH As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdE As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdF As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdG As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdI As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdB As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdZ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Cmd0To9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdX As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdV As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdY As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdU As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdW As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdQ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdR As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdO As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdN As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grconBrowse As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwBrowse As DevExpress.XtraGrid.Views.Grid.GridView
End Class
