<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckUpdates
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckUpdates))
        Me.lblDisclaimer = New DevExpress.XtraEditors.LabelControl()
        Me.lblLine1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmeDisclaimer = New DevExpress.XtraEditors.MemoEdit()
        Me.ctxtLine11 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine9 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine7 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine5 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine4 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtLocalversion = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtServerVersion = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtServerDateTime = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkAgreement = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.imgErrorLog = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdDownload = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtLine2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine8 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLine10 = New DevExpress.XtraEditors.TextEdit()
        Me.cmdCheckDetails = New DevExpress.XtraEditors.SimpleButton()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        CType(Me.cmeDisclaimer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLocalversion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtServerVersion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtServerDateTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkAgreement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgErrorLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLine10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDisclaimer
        '
        Me.lblDisclaimer.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisclaimer.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDisclaimer.Location = New System.Drawing.Point(278, 8)
        Me.lblDisclaimer.Name = "lblDisclaimer"
        Me.lblDisclaimer.Size = New System.Drawing.Size(126, 23)
        Me.lblDisclaimer.TabIndex = 0
        Me.lblDisclaimer.Text = "Disclaimer"
        '
        'lblLine1
        '
        Me.lblLine1.Location = New System.Drawing.Point(7, 46)
        Me.lblLine1.Name = "lblLine1"
        Me.lblLine1.Size = New System.Drawing.Size(0, 16)
        Me.lblLine1.TabIndex = 0
        '
        'cmeDisclaimer
        '
        Me.cmeDisclaimer.EditValue = ""
        Me.cmeDisclaimer.Enabled = False
        Me.cmeDisclaimer.Location = New System.Drawing.Point(7, 34)
        Me.cmeDisclaimer.Name = "cmeDisclaimer"
        Me.cmeDisclaimer.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmeDisclaimer.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmeDisclaimer.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmeDisclaimer.Properties.Appearance.Options.UseBackColor = True
        Me.cmeDisclaimer.Properties.Appearance.Options.UseFont = True
        Me.cmeDisclaimer.Properties.Appearance.Options.UseForeColor = True
        Me.cmeDisclaimer.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.cmeDisclaimer.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cmeDisclaimer.Properties.ReadOnly = True
        Me.cmeDisclaimer.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.cmeDisclaimer.Size = New System.Drawing.Size(644, 165)
        Me.cmeDisclaimer.TabIndex = 1
        Me.cmeDisclaimer.UseOptimizedRendering = True
        '
        'ctxtLine11
        '
        Me.ctxtLine11.EditValue = "If you would like to continue downloading latest version of CCM, You need to agre" & _
    "e with the above disclaimer."
        Me.ctxtLine11.Enabled = False
        Me.ctxtLine11.Location = New System.Drawing.Point(112, 370)
        Me.ctxtLine11.Name = "ctxtLine11"
        Me.ctxtLine11.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine11.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine11.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine11.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine11.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine11.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine11.Properties.AutoHeight = False
        Me.ctxtLine11.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine11.Size = New System.Drawing.Size(539, 22)
        Me.ctxtLine11.TabIndex = 12
        '
        'ctxtLine9
        '
        Me.ctxtLine9.EditValue = "By downloading, you’ll be bound to the above mentioned Disclaimer."
        Me.ctxtLine9.Enabled = False
        Me.ctxtLine9.Location = New System.Drawing.Point(112, 348)
        Me.ctxtLine9.Name = "ctxtLine9"
        Me.ctxtLine9.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine9.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine9.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine9.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine9.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine9.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine9.Properties.AutoHeight = False
        Me.ctxtLine9.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine9.Size = New System.Drawing.Size(539, 22)
        Me.ctxtLine9.TabIndex = 10
        '
        'ctxtLine7
        '
        Me.ctxtLine7.EditValue = "Disclaimer:"
        Me.ctxtLine7.Enabled = False
        Me.ctxtLine7.Location = New System.Drawing.Point(7, 326)
        Me.ctxtLine7.Name = "ctxtLine7"
        Me.ctxtLine7.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine7.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine7.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine7.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine7.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine7.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine7.Properties.AutoHeight = False
        Me.ctxtLine7.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine7.Size = New System.Drawing.Size(644, 22)
        Me.ctxtLine7.TabIndex = 8
        '
        'ctxtLine5
        '
        Me.ctxtLine5.EditValue = "No software is inherently secure or error-free and using this software assumes al" & _
    "l risks of use and data loss."
        Me.ctxtLine5.Enabled = False
        Me.ctxtLine5.Location = New System.Drawing.Point(112, 271)
        Me.ctxtLine5.Name = "ctxtLine5"
        Me.ctxtLine5.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine5.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine5.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine5.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine5.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine5.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine5.Properties.AutoHeight = False
        Me.ctxtLine5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine5.Size = New System.Drawing.Size(539, 22)
        Me.ctxtLine5.TabIndex = 6
        '
        'ctxtLine4
        '
        Me.ctxtLine4.EditValue = "●"
        Me.ctxtLine4.Enabled = False
        Me.ctxtLine4.Location = New System.Drawing.Point(7, 249)
        Me.ctxtLine4.Name = "ctxtLine4"
        Me.ctxtLine4.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine4.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine4.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine4.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine4.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine4.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine4.Properties.AutoHeight = False
        Me.ctxtLine4.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine4.Size = New System.Drawing.Size(106, 22)
        Me.ctxtLine4.TabIndex = 5
        '
        'ctxtLine3
        '
        Me.ctxtLine3.EditValue = "Never send any sensitive, confidential, proprietary, trade secret, or other prot" & _
    "ected information via this file transfer system."
        Me.ctxtLine3.Enabled = False
        Me.ctxtLine3.Location = New System.Drawing.Point(112, 227)
        Me.ctxtLine3.Name = "ctxtLine3"
        Me.ctxtLine3.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine3.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine3.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine3.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine3.Properties.AutoHeight = False
        Me.ctxtLine3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine3.Size = New System.Drawing.Size(539, 22)
        Me.ctxtLine3.TabIndex = 4
        '
        'ctxtLine1
        '
        Me.ctxtLine1.EditValue = "If you have any updates, fixes, or improvements in your system before the publica" & _
    "tion of CCM kindly hit us up and download the latest version."
        Me.ctxtLine1.Enabled = False
        Me.ctxtLine1.Location = New System.Drawing.Point(7, 205)
        Me.ctxtLine1.Name = "ctxtLine1"
        Me.ctxtLine1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine1.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine1.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine1.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine1.Properties.AutoHeight = False
        Me.ctxtLine1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine1.Size = New System.Drawing.Size(644, 22)
        Me.ctxtLine1.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(9, 453)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(132, 15)
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Local Version           : "
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(9, 477)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(162, 15)
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Server Version          : "
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(9, 501)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(163, 15)
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = "Server Datetime     : "
        '
        'ctxtLocalversion
        '
        Me.ctxtLocalversion.Location = New System.Drawing.Point(195, 450)
        Me.ctxtLocalversion.Name = "ctxtLocalversion"
        Me.ctxtLocalversion.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtLocalversion.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtLocalversion.Size = New System.Drawing.Size(239, 22)
        Me.ctxtLocalversion.TabIndex = 21
        '
        'ctxtServerVersion
        '
        Me.ctxtServerVersion.Location = New System.Drawing.Point(195, 474)
        Me.ctxtServerVersion.Name = "ctxtServerVersion"
        Me.ctxtServerVersion.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtServerVersion.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtServerVersion.Size = New System.Drawing.Size(239, 22)
        Me.ctxtServerVersion.TabIndex = 22
        '
        'ctxtServerDateTime
        '
        Me.ctxtServerDateTime.Location = New System.Drawing.Point(195, 498)
        Me.ctxtServerDateTime.Name = "ctxtServerDateTime"
        Me.ctxtServerDateTime.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtServerDateTime.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtServerDateTime.Size = New System.Drawing.Size(239, 22)
        Me.ctxtServerDateTime.TabIndex = 23
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(9, 417)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(300, 15)
        Me.LabelControl4.TabIndex = 16
        Me.LabelControl4.Text = "I have read and understand the Disclaimer applicable for this software"
        '
        'nchkAgreement
        '
        Me.nchkAgreement.Location = New System.Drawing.Point(337, 414)
        Me.nchkAgreement.Name = "nchkAgreement"
        Me.nchkAgreement.Properties.Caption = ""
        Me.nchkAgreement.Size = New System.Drawing.Size(25, 19)
        Me.nchkAgreement.TabIndex = 20
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.ImageIndex = 2
        Me.cmdExit.ImageList = Me.imgErrorLog
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(484, 489)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.ShowToolTips = False
        Me.cmdExit.Size = New System.Drawing.Size(123, 31)
        Me.cmdExit.TabIndex = 25
        Me.cmdExit.Text = "Exit"
        '
        'imgErrorLog
        '
        Me.imgErrorLog.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgErrorLog.ImageStream = CType(resources.GetObject("imgErrorLog.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgErrorLog.Images.SetKeyName(0, "download_32.ico")
        Me.imgErrorLog.Images.SetKeyName(1, "check.ico")
        Me.imgErrorLog.Images.SetKeyName(2, "exit.ico")
        '
        'cmdDownload
        '
        Me.cmdDownload.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDownload.Appearance.Options.UseFont = True
        Me.cmdDownload.ImageIndex = 0
        Me.cmdDownload.ImageList = Me.imgErrorLog
        Me.cmdDownload.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdDownload.Location = New System.Drawing.Point(484, 452)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(123, 31)
        Me.cmdDownload.TabIndex = 24
        Me.cmdDownload.Text = "Dowload"
        '
        'ctxtLine2
        '
        Me.ctxtLine2.EditValue = "●"
        Me.ctxtLine2.Enabled = False
        Me.ctxtLine2.Location = New System.Drawing.Point(7, 227)
        Me.ctxtLine2.Name = "ctxtLine2"
        Me.ctxtLine2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine2.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine2.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine2.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine2.Properties.AutoHeight = False
        Me.ctxtLine2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine2.Size = New System.Drawing.Size(106, 22)
        Me.ctxtLine2.TabIndex = 3
        '
        'ctxtLine8
        '
        Me.ctxtLine8.EditValue = "●"
        Me.ctxtLine8.Enabled = False
        Me.ctxtLine8.Location = New System.Drawing.Point(7, 348)
        Me.ctxtLine8.Name = "ctxtLine8"
        Me.ctxtLine8.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine8.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine8.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine8.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine8.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine8.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine8.Properties.AutoHeight = False
        Me.ctxtLine8.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine8.Size = New System.Drawing.Size(106, 22)
        Me.ctxtLine8.TabIndex = 9
        '
        'ctxtLine10
        '
        Me.ctxtLine10.EditValue = "●"
        Me.ctxtLine10.Enabled = False
        Me.ctxtLine10.Location = New System.Drawing.Point(7, 370)
        Me.ctxtLine10.Name = "ctxtLine10"
        Me.ctxtLine10.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLine10.Properties.Appearance.Options.UseFont = True
        Me.ctxtLine10.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtLine10.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ctxtLine10.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ctxtLine10.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtLine10.Properties.AutoHeight = False
        Me.ctxtLine10.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtLine10.Size = New System.Drawing.Size(106, 22)
        Me.ctxtLine10.TabIndex = 11
        '
        'cmdCheckDetails
        '
        Me.cmdCheckDetails.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckDetails.Appearance.Options.UseFont = True
        Me.cmdCheckDetails.ImageIndex = 1
        Me.cmdCheckDetails.ImageList = Me.imgErrorLog
        Me.cmdCheckDetails.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdCheckDetails.Location = New System.Drawing.Point(484, 411)
        Me.cmdCheckDetails.Name = "cmdCheckDetails"
        Me.cmdCheckDetails.Size = New System.Drawing.Size(123, 35)
        Me.cmdCheckDetails.TabIndex = 26
        Me.cmdCheckDetails.Text = "Check Details"
        '
        'TextEdit1
        '
        Me.TextEdit1.EditValue = "If you hit on the Continue button, you'll be redirected to the FTP Page then you" & _
    " may download the file."
        Me.TextEdit1.Enabled = False
        Me.TextEdit1.Location = New System.Drawing.Point(112, 249)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit1.Properties.Appearance.Options.UseFont = True
        Me.TextEdit1.Properties.Appearance.Options.UseTextOptions = True
        Me.TextEdit1.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.TextEdit1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.TextEdit1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.TextEdit1.Properties.AutoHeight = False
        Me.TextEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TextEdit1.Size = New System.Drawing.Size(539, 22)
        Me.TextEdit1.TabIndex = 27
        '
        'TextEdit2
        '
        Me.TextEdit2.EditValue = "You are assuming all risks of use and data loss."
        Me.TextEdit2.Enabled = False
        Me.TextEdit2.Location = New System.Drawing.Point(112, 293)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit2.Properties.Appearance.Options.UseFont = True
        Me.TextEdit2.Properties.Appearance.Options.UseTextOptions = True
        Me.TextEdit2.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.TextEdit2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.TextEdit2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.TextEdit2.Properties.AutoHeight = False
        Me.TextEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TextEdit2.Size = New System.Drawing.Size(539, 22)
        Me.TextEdit2.TabIndex = 28
        '
        'frmCheckUpdates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 532)
        Me.Controls.Add(Me.TextEdit2)
        Me.Controls.Add(Me.TextEdit1)
        Me.Controls.Add(Me.cmdCheckDetails)
        Me.Controls.Add(Me.ctxtLine10)
        Me.Controls.Add(Me.ctxtLine8)
        Me.Controls.Add(Me.ctxtLine2)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.nchkAgreement)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.ctxtServerDateTime)
        Me.Controls.Add(Me.ctxtServerVersion)
        Me.Controls.Add(Me.ctxtLocalversion)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.ctxtLine11)
        Me.Controls.Add(Me.ctxtLine9)
        Me.Controls.Add(Me.ctxtLine7)
        Me.Controls.Add(Me.ctxtLine5)
        Me.Controls.Add(Me.ctxtLine4)
        Me.Controls.Add(Me.ctxtLine3)
        Me.Controls.Add(Me.ctxtLine1)
        Me.Controls.Add(Me.cmeDisclaimer)
        Me.Controls.Add(Me.lblLine1)
        Me.Controls.Add(Me.lblDisclaimer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCheckUpdates"
        Me.Text = "CONTOSO NOTIFIER"
        CType(Me.cmeDisclaimer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLocalversion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtServerVersion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtServerDateTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkAgreement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgErrorLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLine10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDisclaimer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmeDisclaimer As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ctxtLine11 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine9 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtLocalversion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtServerVersion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtServerDateTime As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkAgreement As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdDownload As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtLine2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLine10 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents imgErrorLog As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdCheckDetails As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
End Class
