Partial Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBravaNixsMaster))
        '
        'ctxtexchangetoken
        '
        Me.ctxtexchangetoken.Size = New System.Drawing.Size(179, 20)
        Me.ctxtexchangetoken.StyleController = Me.LayoutControl1
        Me.ctxtexchangetoken.TabIndex = 88
        '
        'LayoutControlItem60
        '
        Me.LayoutControlItem60.Control = Me.ctxtexchangetoken
        Me.LayoutControlItem60.Location = New System.Drawing.Point(326, 240)
        Me.LayoutControlItem60.Name = "LayoutControlItem60"
        Me.LayoutControlItem60.Size = New System.Drawing.Size(183, 24)
        Me.LayoutControlItem60.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem60.TextVisible = False
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Location = New System.Drawing.Point(253, 272)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl29.StyleController = Me.LayoutControl1
        Me.LabelControl29.TabIndex = 89
        Me.LabelControl29.Text = "Exchange Token"
        '
        'LayoutControlItem61
        '
        Me.LayoutControlItem61.Control = Me.LabelControl29
        Me.LayoutControlItem61.Location = New System.Drawing.Point(239, 240)
        Me.LayoutControlItem61.Name = "LayoutControlItem61"
        Me.LayoutControlItem61.Size = New System.Drawing.Size(87, 24)
        Me.LayoutControlItem61.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem61.TextVisible = False
        '
        'FrmBravaNixsMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 627)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.grConDerivativesMaster)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmBravaNixsMaster"
        Me.Text = "Derivatives Market"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtClearingCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtShortScripName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbcommoditygroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkRMSFee.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkAgriScrip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkCmbFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConExcelDerivatives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwExcelDerivatives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkCommodityT2T.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTradeableLot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNumPrice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNumerator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcboCompulsoryDemat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExcludeSTT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcboUnitofTrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcboUnitOfMeasurement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtContractExpiry.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtContractExpiry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDPrice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDenom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpContractPeriod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBaseUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtContractMul.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSearchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtFoUnderlying.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtReuters.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBloomberg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeInstrumentType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCUSIP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSeedol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeCashSearchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPhysical.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleControllerLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleControllerText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConDerivativesMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDerivativesMast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtexchangetoken.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem61, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
