' Builds a tile-based quick-launch menu on this form, saves it for the current operator, and opens
' MDI child forms from menu items. CreateTileItem turns each tree-list node into a single-tile
' group, and its Tag (node column 4) becomes the key used everywhere else. Right-clicking a tile
' stores that Tag on a fresh context menu, and ItemClicked finds the tile by it and resizes it.
' CmdSave_Click writes the Tags to tblMenu, dumps the tile layout to an XML file, and
' CCM_SaveLayOut stores that file as a BLOB. Option Compare Text makes the Tag comparisons and the
' Select Case labels below case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns a bitmap of the text with a soft halo. The text path is drawn at one fifth scale,
    ''' then stretched back to full size with bicubic interpolation, which blurs the edges; the
    ''' sharp text is filled on top. For example, text measuring 200x50 is first drawn into a 40x10
    ''' bitmap. On any exception the function returns Nothing.
    ''' </summary>
    Public Function CreateGlowingText(ByVal text As String, ByVal fnt As Font, ByVal haloColor As Color, ByVal foreColor As Color) As Bitmap
        Try
            ' create glowing text
            Dim gText As Bitmap

            ' get the size of final bitmap
            Dim g As Graphics = CreateGraphics()
            ' The measurement is bounded by the form's ClientSize, so long text wraps or is
            ' clipped to it. If the result is under 5 pixels in either dimension, the integer
            ' division below gives 0, the Bitmap constructor throws, and the catch runs.
            Dim sz As Size = Size.Round(g.MeasureString(text, fnt, ClientSize))
            Dim rc As Rectangle = New Rectangle(New Point(0, 0), sz)
            g.Dispose()

            ' draw the text (as path) into smaller-size bitmap
            ' scale down to 1/5 to get antialias for halo
            Dim gr1 As Bitmap = New Bitmap(sz.Width \ 5, sz.Height \ 5)
            g = Graphics.FromImage(gr1)
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Scales by 0.2 with a -0.2 pixel shift, so the full-size path coordinates from
            ' AddString land inside the small bitmap.
            Dim mx As Matrix = New Matrix(1 / 5.0F, 0, 0, 1 / 5.0F, -0.2F, -0.2F)
            g.Transform = mx
            Dim gp As GraphicsPath = New GraphicsPath()
            gp.AddString(text, fnt.FontFamily, fnt.Style, fnt.Size, rc, StringFormat.GenericTypographic)
            g.DrawPath(New Pen(haloColor, 1), gp)
            g.FillPath(New SolidBrush(haloColor), gp)
            g.Dispose()

            ' draw again to final bitmap, that one will blur
            gText = New Bitmap(rc.Width, rc.Height)
            g = Graphics.FromImage(gText)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            ' Shifts the stretched halo one pixel right and down from the crisp text drawn next.
            rc.Offset(1, 1)
            g.DrawImage(gr1, rc)
            ' The final Graphics has no transform, so the same path fills at full size over the
            ' blurred copy.
            g.FillPath(New SolidBrush(foreColor), gp)
            g.Dispose()
            gp.Dispose()

            ' return the finished bitmap
            Return gText
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Function

    Private Sub CmdSave_Click(sender As System.Object, e As EventArgs) Handles CmdSave.Click

        Try
            Dim lcCommand As String = String.Empty
            Dim lcCommand1 As String = String.Empty
            Dim _recordcount As Integer = 0

            ' Builds a quoted, comma-separated list of every tile's Tag for the SQL IN clause,
            ' doubling embedded single quotes. Tags A and O'B give 'A','O''B', after the trailing
            ' comma is cut below.
            For Each grp As TileGroup In TileControl1.Groups
                For Each item As TileItem In grp.Items
                    lcCommand = lcCommand & "'" & Replace(CStr(item.Tag), "'", "''") & "',"
                Next
            Next
            If lcCommand.Length > 0 Then
                lcCommand = lcCommand.Substring(0, lcCommand.Length - 1)
            End If

            lcCommand1 = String.Empty
            ' Clears the flag on all of this operator's rows first, so tiles removed since the
            ' last save lose quick-launch status. With no tiles left, only this reset runs.
            lcCommand1 = "Update tblMenu Set Ccansetquicklaunch = 'N' Where cOperator  = '" & Replace(gcUserId, "'", "''") & "'"
            _recordcount = 0

            _recordcount = LD_Execute(lcCommand1)

            If lcCommand.Length > 0 Then
                lcCommand1 = " Update tblMenu Set Ccansetquicklaunch = 'Y' Where cOperator  = '" & Replace(gcUserId, "'", "''") & "'"
                lcCommand1 = lcCommand1 & " and Ccontrolname in  (" & lcCommand & ")"
                _recordcount = LD_Execute(lcCommand1)
            End If
            ' CCM_SaveLayOut reads this exact file name from the same folder, so the write must
            ' come first.
            TileControl1.SaveLayoutToXml(gcLocalOutPutFolder & "\" & "TilesLayout.xml")
            ' The message and the file deletion happen only when the save returns True. On False
            ' or Nothing, the XML file stays in the output folder.
            If CCM_SaveLayOut(0, "TilesLayout.xml", "Layout", "N") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Record Saved Successfully", "ZENSATRO", MessageBoxButtons.OK)
                File.Delete(gcLocalOutPutFolder & "\" & "TilesLayout.xml")
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns Object: True only when exactly one row was
    ''' inserted or updated, False for any other count, and Nothing after an exception. The caller's
    ''' If treats Nothing as False. It opens its own unpooled connection and closes it in Finally.
    ''' </summary>
    Private Function CCM_SaveLayOut(ByVal lnreportid As Integer, ByVal lcXmlFileName As String, ByVal lclayoutname As String, ByVal lcdefault As String)
        Dim DBConnection As OracleConnection = Nothing
        Try
            Dim lccommand As String = ""
            Dim lcerror As String = ""
            Dim liStatus As Integer
            Dim lcblobdata As OracleParameter
            Dim lcdata As New DataTable
            Dim fs As FileStream = New FileStream(gcLocalOutPutFolder & "\" & lcXmlFileName, FileMode.Open, FileAccess.Read)
            ' Sizes the array to the file length. An empty file gives a zero-length array.
            Dim data(fs.Length - 1) As Byte
            fs.Read(data, 0, fs.Length)
            fs.Close()
            DBConnection = New OracleConnection
            Dim OraConnStr As String = "User Id=" & gcUserId & ";Password=" & gcUserPass & ";Data Source=" & gcDataString(0) & ";Pooling=FALSE;"
            DBConnection = New OracleConnection(OraConnStr)
            DBConnection.Open()
            liStatus = 0
            lcblobdata = New OracleParameter
            lccommand = ""
            ' Checks for an existing layout row keyed by operator, report code and report name,
            ' and chooses UPDATE or INSERT from the result.
            lccommand = lccommand & " select coperator from tblccmlayout where coperator='" & Replace(gcUserId, "'", "''") & "'"
            lccommand = lccommand & " and nreportcode=" & lnreportid
            lccommand = lccommand & " and creportname='" & Replace(lclayoutname, "'", "''") & "'"
            lcdata = LD_DataTable(lccommand, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If lcdata.Rows.Count > 0 Then
                lccommand = "update tblccmlayout " & _
                  "  set creportlayout = :BlobParameter, " & _
                  "        cisdefault = :DefaultParameter " & _
                  "  where coperator = :OperatorParameter " & _
                  "    and nreportcode = :ReportCodeParameter " & _
                  "    and creportname = :ReportNameParameter"
            Else
                lccommand = ""
                lccommand = lccommand & "Insert into tblccmlayout (coperator,nreportcode,creportname,creportlayout,cisdefault) values (:OperatorParameter,:ReportCodeParameter,:ReportNameParameter,:BlobParameter, :DefaultParameter)"

            End If
            Dim cmd As OracleCommand = New OracleCommand(lccommand, DBConnection)
            ' Placeholders are matched by name because the parameters below are added in a
            ' different order than they appear in either statement.
            cmd.BindByName = True
            lcblobdata = New OracleParameter
            lcblobdata.OracleDbType = OracleDbType.Blob
            lcblobdata.ParameterName = "BlobParameter"
            lcblobdata.Value = data
            cmd.Parameters.Add(lcblobdata)
            cmd.Parameters.Add(New OracleParameter("DefaultParameter", lcdefault))
            cmd.Parameters.Add(New OracleParameter("OperatorParameter", gcUserId))
            cmd.Parameters.Add(New OracleParameter("ReportCodeParameter", lnreportid))
            cmd.Parameters.Add(New OracleParameter("ReportNameParameter", lclayoutname))
            liStatus = cmd.ExecuteNonQuery
            If liStatus = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs on success, failure and early return alike, so the connection is always
            ' released.
            If DBConnection IsNot Nothing Then DBConnection.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Gives each node its own group named "Grp" plus column 4. Column 0 supplies the text and
    ''' name, column 2 the Id, and column 4 the Tag and image key. The tile is added to the control
    ''' before its appearance is set.
    ''' </summary>
    Private Sub CreateTileItem(ByVal p_Node As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            Dim lcTileItemElement As TileItemElement = New TileItemElement
            Dim lcTileGroup As TileGroup = New TileGroup
            lcTileGroup.Name = "Grp" & p_Node.GetValue(4)
            Dim lcTileItem As TileItem = New TileItem

            lcTileGroup.Items.Add(lcTileItem)

            lcTileItemElement.Text = p_Node.GetValue(0)

            lcTileItem.Elements.Add(lcTileItemElement)
            TileControl1.Groups.Add(lcTileGroup)

            lcTileItem.AppearanceItem.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            lcTileItem.Id = p_Node.GetValue(2)
            lcTileItem.Tag = p_Node.GetValue(4)
            lcTileItem.Name = p_Node.GetValue(0)
            ' The tile's colours come from the current skin and run in a vertical gradient from
            ' HideSelection to the panel background. Default_StyleChanged repeats this for
            ' existing tiles.
            Dim lcSkin As Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
            ' Set the default Highlight color, 
            Dim c1 As Color = lcSkin.Colors("HideSelection")
            Dim c2 As Color = lcSkin.Colors("Highlight")
            Dim c3 As Color = lcSkin.Colors("MenuText")
            Dim clrcontpnl As Color = lcSkin(CommonSkins.SkinGroupPanel).Color.BackColor
            lcTileItem.ImageAlignment = TileItemContentAlignment.TopCenter
            lcTileItem.AppearanceItem.Normal.BackColor = c1
            lcTileItem.AppearanceItem.Normal.BackColor2 = clrcontpnl
            lcTileItem.AppearanceItem.Normal.ForeColor = c3
            lcTileItem.AppearanceItem.Normal.GradientMode = Drawing2D.LinearGradientMode.Vertical
            lcTileItem.TextAlignment = TileItemContentAlignment.BottomLeft
            ' Looks for "<Tag>.png" in the image collection and falls back to default.png when
            ' that key is absent.
            If ImageCollection3.Images.Keys.IndexOf(p_Node.GetValue(4) & ".png") >= 0 Then
                lcTileItem.Image = ImageCollection3.Images(p_Node.GetValue(4) & ".png")
            Else
                lcTileItem.Image = ImageCollection3.Images("default.png")
            End If
            lcTileItem.AppearanceItem.Normal.Font = New Font("Book Antiqua", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' Cycles the counter through 0 to 9: a value of 9 becomes 10 and is reset to 0.
            mnTileCoun = mnTileCoun + 1
            If mnTileCoun > 9 Then
                mnTileCoun = 0
            End If
            ' A double click goes to tile_Click; a right click opens the size menu.
            AddHandler lcTileItem.ItemDoubleClick, AddressOf tile_Click
            AddHandler lcTileItem.RightItemClick, AddressOf Tile_RightClick

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Reapplies the same skin colours used in CreateTileItem to every existing tile, so tiles
    ''' match the skin after a style change.
    ''' </summary>
    Private Sub Default_StyleChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim lcSkin As Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
        ' Set the default Highlight color, 
        Dim c1 As Color = lcSkin.Colors("HideSelection")
        Dim c2 As Color = lcSkin.Colors("Highlight")
        Dim c3 As Color = lcSkin.Colors("MenuText")
        Dim clrcontpnl As Color = lcSkin(CommonSkins.SkinGroupPanel).Color.BackColor

        For Each grp As TileGroup In TileControl1.Groups
            For Each lcTileItem As TileItem In grp.Items

                lcTileItem.AppearanceItem.Normal.BackColor = c1
                lcTileItem.AppearanceItem.Normal.BackColor2 = clrcontpnl
                lcTileItem.AppearanceItem.Normal.ForeColor = c3

            Next
        Next

    End Sub

    Private Sub Tile_RightClick(sender As Object, e As System.EventArgs)
        Try

            ' Only one context menu is kept alive; the previous one is disposed before a new one
            ' is built.
            If moContextMenuStrip IsNot Nothing Then moContextMenuStrip.Dispose()
            ' Assigning a new object to this WithEvents field moves the Handles
            ' moContextMenuStrip.ItemClicked subscription to the new menu.
            moContextMenuStrip = New ContextMenuStrip
            moContextMenuStrip.Items.Add("Default")
            moContextMenuStrip.Items.Add("Large")
            moContextMenuStrip.Items.Add("Wide")
            moContextMenuStrip.Items.Add("Small")
            moContextMenuStrip.Items.Add("Medium")
            Dim p = MousePosition
            moContextMenuStrip.Show(p.X, p.Y)
            ' Show does not block, so the Tag is set before the user can pick an item. Event args
            ' that are not TileItemEventArgs throw and are caught.
            moContextMenuStrip.Tag = DirectCast(e, DevExpress.XtraEditors.TileItemEventArgs).Item.Tag.ToString
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Finds the tile whose trimmed Tag matches the menu's Tag and applies the chosen size. Exit
    ''' For leaves only the inner loop, so the outer loop keeps scanning and, with duplicate Tags,
    ''' the last match wins. No match means nothing changes.
    ''' </summary>
    Private Sub moContextMenuStrip_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles moContextMenuStrip.ItemClicked

        Dim lcItem As New Object()

        Dim lcflag As Boolean = False

        For Each grp As TileGroup In TileControl1.Groups
            For Each item As TileItem In grp.Items
                If moContextMenuStrip.Tag = item.Tag.Trim Then
                    lcItem = item
                    lcflag = True
                    Exit For
                End If
            Next
        Next

        If Not lcflag Then
            Exit Sub
        End If

        ' ClickedItem.ToString gives the item's text, so these labels must stay identical to those
        ' added in Tile_RightClick.
        Select Case e.ClickedItem.ToString
            Case "Default"
                ' lcItem is typed Object, so this property assignment is resolved late, at run
                ' time.
                lcItem.ItemSize = TileItemSize.Default
            Case "Large"
                lcItem.ItemSize = TileItemSize.Large
            Case "Medium"
                lcItem.ItemSize = TileItemSize.Medium
            Case "Small"
                lcItem.ItemSize = TileItemSize.Small
            Case "Wide"
                lcItem.ItemSize = TileItemSize.Wide
        End Select
    End Sub

    Private Sub DockPanel1_ClosingPanel(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking.DockPanelCancelEventArgs) Handles DockPanel1.ClosingPanel
        ' Cancelling every close request keeps the dock panel from being closed by the user.
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Recursively attaches c_Click to every descendant control. Calling it twice on the same
    ''' parent attaches the handler twice.
    ''' </summary>
    Public Sub AssignClickEvent(ByVal cParent As Control)
        Dim c As Control
        For Each c In cParent.Controls()
            If c.Controls.Count <> 0 Then AssignClickEvent(c)
            AddHandler c.Click, AddressOf c_Click
        Next
    End Sub

    Private Sub c_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reads Name through late binding, so the sender must expose a name member. Clicking an
        ' unnamed control hides the sliding dock panel.
        If sender.name.ToString.Trim = "" Then
            DockPanel1.HideSliding()
        End If
    End Sub

    ''' <summary>
    ''' Each menu handler sets this form as the child's MdiParent, shows the child, and disables its
    ''' own menu item so the form cannot be opened twice from here. Some handlers call
    ''' MainformDisplay first and others do not.
    ''' </summary>
    Private Sub mnuProductschememaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuProductschememaster.ItemClick
        MainformDisplay()
        frmProductSchemeMaster.MdiParent = Me
        frmProductSchemeMaster.Show()
        mnuProductschememaster.Enabled = False
    End Sub

    Private Sub mnuPCRReports_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPCRReports.ItemClick
        MainformDisplay()

        frmPCRReports.MdiParent = Me
        frmPCRReports.Show()
        mnuPCRReports.Enabled = False
    End Sub

    Private Sub mnuPCRRequestMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPCRRequestMaster.ItemClick
        frmRequestDescription.MdiParent = Me
        frmRequestDescription.Show()
        mnuPCRRequestMaster.Enabled = False
    End Sub

    Private Sub mnuDalvezoBulkSearch_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoBulkSearch.ItemClick
        MainformDisplay()
        FrmDalvezoBulkSearch.MdiParent = Me
        FrmDalvezoBulkSearch.Show()
        mnuDalvezoBulkSearch.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets the menu index before Show so the shared report form starts in that mode. It disables
    ''' four related items rather than the one clicked.
    ''' </summary>
    Private Sub mnurptPCRRejectLet_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptPCRRejectLet.ItemClick
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 23
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnurptPCRModifyLet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuPcrScanUpdate_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPcrScanUpdate.ItemClick
        frmPcrDirectTransfer.MdiParent = Me
        frmPcrDirectTransfer.Show()
        mnuPcrScanUpdate.Enabled = False
    End Sub


    Private Sub mnuImportDebarred_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportDebarred.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        ' frmImpData serves several menu items; pcImpexpOption, set before Show, selects what it
        ' imports.
        frmImpData.pcImpexpOption = "Debarred"
        frmImpData.Show()
        mnuImportDebarred.Enabled = False
    End Sub

    Private Sub MnuCDSLChargesVar_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuCDSLChargesVar.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "CdslCharges"
        frmImpData.Show()
        MnuCDSLChargesVar.Enabled = False
    End Sub

    Private Sub mnuImpNSDlChg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpNSDlChg.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NsdlCharges"
        frmImpData.Show()
        mnuImpNSDlChg.Enabled = False
    End Sub

    Private Sub mnuBulkDealerCodeImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBulkDealerCodeImport.ItemClick
        ' The role check runs before anything is displayed. Without the role, the handler exits
        ' and the menu item stays enabled.
        If Not Checkrole("ImportBulkDealerCode", "Import Bulk Dealer Code") Then Exit Sub
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Dealer Code Import"
        frmImpData.Show()
        mnuBulkDealerCodeImport.Enabled = False
    End Sub

    Private Sub mnuUCCResponseImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUCCResponseImport.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "UCC Response"
        frmImpData.Show()
        mnuUCCResponseImport.Enabled = False
    End Sub

    Private Sub mnuBulkCallconfirmation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBulkCallconfirmation.ItemClick
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Call Confirmation"
        frmImpData.Show()
        mnuBulkCallconfirmation.Enabled = False
    End Sub
    Private Sub mnuClientImportView_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientImportView.ItemClick
        frmClientViewImport.MdiParent = Me
        frmClientViewImport.Show()
        mnuClientImportView.Enabled = False
    End Sub

    Private Sub MnuDebarredFileImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuDebarredFileImport.ItemClick
        FrmDalvezoImpDebarred.MdiParent = Me
        FrmDalvezoImpDebarred.Show()
        MnuDebarredFileImport.Enabled = False

    End Sub
End Class
