' Builds and saves each user's tile menu. AddTilegroup turns each tree-list node into its own tile
' group. ChangeSkin recolours the existing tiles from the current skin, and ItemRightClick opens a
' context menu tagged with the clicked tile. CmdSave_Click clears the stored icon layout and
' writes the tile layout to an XML file under appPath. It then hands that file to
' LoadLayoutFromString, which upserts it as a BLOB into VIEWLEVEL. Under Option Compare Text, the
' gsDBType = "SERVICE" checks ignore case.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.IO
Imports CCMService.Common
Imports DevExpress.Skins
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Cycles from 0 through 9 and moves forward once for each tile AddTilegroup creates.
    ''' </summary>
    Private miIndex As Integer


    ''' <summary>
    ''' Renders text onto a new bitmap with a soft halo, or logs the error and returns Nothing if
    ''' any step throws. The halo is drawn at one fifth scale and stretched back to full size, so
    ''' the upscaling blurs it. The sharp text is then filled on top in foreColor, and the caller
    ''' owns the returned bitmap.
    ''' </summary>
    Public Function CreateGlowingText(ByVal text As String, ByVal fnt As Font, ByVal haloColor As Color, ByVal foreColor As Color) As Bitmap
        Try
            Dim g As Graphics = Me.CreateGraphics()
            ' Measures with a throwaway Graphics of the form, wrapping within the client area; the
            ' rounded size then sets both bitmaps and the layout rectangle for the path.
            Dim textSize As Size = Size.Round(g.MeasureString(text, fnt, Me.ClientSize))
            Dim rec As New Rectangle(New Point(0, 0), textSize)
            g.Dispose()

            ' Integer division shrinks the canvas, so a 200×50 measurement gives 40×10. Text under
            ' 5 pixels in either dimension gives a zero side, the Bitmap constructor throws, and
            ' the catch returns Nothing.
            Dim bmpSmall As New Bitmap(textSize.Width \ 5, textSize.Height \ 5)
            g = Graphics.FromImage(bmpSmall)
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Scales everything drawn by 0.2 so that the full-size path fits the small bitmap,
            ' with a slight shift up and to the left.
            Dim textmatrix As New Matrix(0.2F, 0, 0, 0.2F, -0.2F, -0.2F)
            g.Transform = textmatrix

            Dim RNDPath As New GraphicsPath()
            RNDPath.AddString(text, fnt.FontFamily, CInt(fnt.Style), fnt.Size, rec, StringFormat.GenericTypographic)
            Using haloPen As New Pen(haloColor, 1.0F)
                g.DrawPath(haloPen, RNDPath)
            End Using
            Using haloBrush As New SolidBrush(haloColor)
                g.FillPath(haloBrush, RNDPath)
            End Using
            g.Dispose()

            Dim bmp As New Bitmap(rec.Width, rec.Height)
            g = Graphics.FromImage(bmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            ' Stretching the small bitmap to full size with bicubic interpolation smears the halo,
            ' and the one-pixel offset moves it down and right of the sharp text.
            rec.Offset(1, 1)
            g.DrawImage(bmpSmall, rec)
            bmpSmall.Dispose()
            ' The path is reused unscaled here, so the foreground text lands exactly on the
            ' measured rectangle, over the blurred halo.
            Using foreBrush As New SolidBrush(foreColor)
                g.FillPath(foreBrush, RNDPath)
            End Using
            g.Dispose()
            RNDPath.Dispose()
            Return bmp

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Saves the current tile arrangement for CurrentUser. Tile tags are joined into sFuntion, the
    ''' stored icon is cleared, and the layout is written to appPath\LayoutIcon.xml for
    ''' LoadLayoutFromString to put in the database. The file is deleted only after a True result.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Try

            Dim sFuntion As String = String.Empty
            For Each mygroup As TileGroup In TileControl1.Groups
                For Each i As TileItem In mygroup.Items
                    ' Each tag is wrapped in pipes, so tags A and B give "|A||B|", and the
                    ' Substring below trims the last pipe to leave "|A||B". A control with no
                    ' tiles leaves the string empty and skips the trim.
                    sFuntion = sFuntion & "|" & i.Tag & "|"
                Next
            Next
            If sFuntion.Length > 0 Then
                sFuntion = sFuntion.Substring(0, sFuntion.Length - 1)
            End If
            Dim sSql As String = String.Empty
            sSql = "UPDATE VIEWLEVEL SET LAYOUTICON = NULL WHERE VIEWCODE = '" & SqlText(CurrentUser) & "'"
            Dim iReturn As Integer = 0
            ' In SERVICE mode, a random number is appended as an SQL line comment. This leaves the
            ' statement's effect unchanged but makes each sent text different, and the text is
            ' logged before and after encryption.
            If gsDBType = "SERVICE" Then
                gsSqlNonce = CStr(Rnd())
                sSql = sSql & " --" & gsSqlNonce
                Logger.WriteLog(LogCategory.Debug, "SQL: " & sSql)
                sSql = CommonCryptoEngine.EncryptSql(sSql, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & sSql)
            End If
            iReturn = CInt(ExecuteSql(sSql, gsDBType))
            ' Matches VIEWFUNC against the exact pipe-joined string built above, including its
            ' leading pipe.
            sSql = "SELECT VIEWFUNC FROM VIEWLEVEL WHERE VIEWCODE = '" & SqlText(CurrentUser) & "'"
            sSql = sSql & " AND VIEWFUNC = '" & SqlText(sFuntion) & "'"
            If gsDBType = "SERVICE" Then
                gsSqlNonce = CStr(Rnd())
                sSql = sSql & " --" & gsSqlNonce
                Logger.WriteLog(LogCategory.Debug, "SQL: " & sSql)
                sSql = CommonCryptoEngine.EncryptSql(sSql, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & sSql)
            End If
            iReturn = CInt(ExecuteSql(sSql, gsDBType))
            TileControl1.SaveLayoutToXml(appPath & "\LayoutIcon.xml")
            ' LoadLayoutFromString catches its own errors, so the file below is kept when
            ' storing fails.
            Dim oResult As Object = LoadLayoutFromString(0, "LayoutIcon.xml", "frmMenu", "TILE")
            ' Only a Boolean True counts as stored: Nothing from a logged exception and False from
            ' a row count other than one both skip the message and the delete.
            If TypeOf oResult Is Boolean AndAlso CBool(oResult) Then
                Dim strresult As DialogResult = XtraMessageBox.Show(Me, "Kho lưu vết.", "Thông báo hệ thống", MessageBoxButtons.OK)
                File.Delete(appPath & "\LayoutIcon.xml")
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reads appPath\sLayoutName and stores its bytes in LAYOUTICON for the row keyed by
    ''' CurrentUser, iType and sFormName. It updates that row when the lookup finds it and inserts
    ''' one otherwise. It returns True for exactly one affected row, False for any other count, and
    ''' Nothing after a logged exception. The command and connection are disposed in every case.
    ''' </summary>
    Private Function LoadLayoutFromString(ByVal iType As Integer, ByVal sLayoutName As String, ByVal sFormName As String, ByVal sField As String) As Object

        Dim Conn As OracleConnection = Nothing
        Dim goOraCmd As OracleCommand = Nothing
        Try
            Dim sSql As String = ""
            Dim sError As String = ""
            Dim dtResult As New DataTable
            Dim FS As New FileStream(appPath & "\" & sLayoutName, FileMode.Open, FileAccess.Read)
            ' VB array bounds are inclusive, so FS.Length - 1 as the upper bound gives exactly
            ' FS.Length bytes: a 1,200-byte file fills indices 0 to 1199.
            Dim Buffer(FS.Length - 1) As Byte
            FS.Read(Buffer, 0, Convert.ToInt32(FS.Length))
            FS.Close()

            Dim sConnection As String
            ' The write uses a direct Oracle connection with the user's own credentials and the
            ' first TNS name, whatever gsDBType is; only the lookup goes through GetDataTable.
            sConnection = "User ID=" & CurrentUser & ";Password=" & pas & ";Data Source=" & TNS_NAME(0) & ";"
            Conn = New OracleConnection(sConnection)
            Conn.Open()

            Dim value As Integer = 0
            Dim param As New OracleParameter

            sSql = ""
            sSql = sSql & "SELECT VIEWCODE FROM VIEWLEVEL WHERE VIEWCODE = '" & SqlText(CurrentUser) & "'"
            sSql = sSql & " AND LAYOUTTYPE = " & iType
            sSql = sSql & " AND FORMNAME = '" & SqlText(sFormName) & "'"
            If gsDBType = "SERVICE" Then
                gsSqlNonce = CStr(Rnd())
                sSql = sSql & " --" & gsSqlNonce
                Logger.WriteLog(LogCategory.Debug, "SQL: " & sSql)
                sSql = CommonCryptoEngine.EncryptSql(sSql, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & sSql)
            End If
            dtResult = GetDataTable(sSql, CurrentUser, pas, TNS_NAME(0), sError, gsDBType)
            ' Any returned row means the layout already exists, so the same parameters feed an
            ' UPDATE; otherwise an INSERT creates the row.
            If dtResult.Rows.Count > 0 Then
                sSql = "UPDATE VIEWLEVEL SET LAYOUTICON =:LAYOUTICON, LAYOUTFIELD = :LAYOUTFIELD WHERE VIEWCODE = :VIEWCODE AND LAYOUTTYPE = :LAYOUTTYPE AND FORMNAME = :FORMNAME"
            Else
                sSql = ""
                sSql = sSql & "INSERT INTO VIEWLEVEL (VIEWCODE, LAYOUTTYPE, FORMNAME, LAYOUTFIELD, LAYOUTICON) VALUES (:VIEWCODE, :LAYOUTTYPE, :FORMNAME, :LAYOUTFIELD, :LAYOUTICON)"
            End If
            goOraCmd = New OracleCommand(sSql, Conn)
            ' Parameters are added in a different order than their placeholders appear (LAYOUTICON
            ' comes first in the UPDATE but is added last). Binding by name therefore matters,
            ' because positional binding would pair values with the wrong columns.
            goOraCmd.BindByName = True
            goOraCmd.Parameters.Add("VIEWCODE", OracleDbType.Varchar2).Value = CurrentUser
            goOraCmd.Parameters.Add("LAYOUTTYPE", OracleDbType.Int32).Value = iType
            goOraCmd.Parameters.Add("FORMNAME", OracleDbType.Varchar2).Value = sFormName
            goOraCmd.Parameters.Add("LAYOUTFIELD", OracleDbType.Varchar2).Value = sField
            param = New OracleParameter
            ' The file bytes are bound as a BLOB parameter instead of being spliced into the SQL
            ' text, so the XML content needs no quoting.
            param.OracleDbType = OracleDbType.Blob
            param.ParameterName = "LAYOUTICON"
            param.Value = Buffer
            goOraCmd.Parameters.Add(param)
            value = goOraCmd.ExecuteNonQuery()
            ' An UPDATE that matches several rows still returns False here, even though every one
            ' of them was written.
            If value = 1 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            LogError(ex, Me)
        Finally
            If goOraCmd IsNot Nothing Then goOraCmd.Dispose()
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Prepares a value for embedding between single quotes: Nothing becomes an empty string and
    ''' each quote is doubled, so it's becomes it''s.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        Return If(sValue, String.Empty).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Adds one tile group holding a single tile for the given tree-list node. Column 0 gives the
    ''' caption and name, and column 2 gives the Id. Column 4 gives the Tag, the group-name suffix
    ''' and the image key, and that Tag is what CmdSave_Click joins and ItemRightClick hands to the
    ''' menu.
    ''' </summary>
    Private Sub AddTilegroup(ByVal dr As DevExpress.XtraTreeList.Nodes.TreeListNode)

        Try
            Dim gTileElement As New TileItemElement
            Dim itemGroup As New TileGroup
            itemGroup.Name = "Group" & dr.GetValue(4)
            Dim gvTile As New TileItem
            Dim idx As Integer = itemGroup.Items.Add(gvTile)
            gTileElement.Text = dr.GetValue(0)
            Dim x As Integer = gvTile.Elements.Add(gTileElement)
            ' The group joins TileControl1 before the tile's properties and appearance are set
            ' below.
            Dim index As Integer = TileControl1.Groups.Add(itemGroup)
            gvTile.AppearanceItem.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            gvTile.Id = dr.GetValue(2)
            gvTile.Tag = dr.GetValue(4)
            gvTile.Name = dr.GetValue(0)
            Dim curSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)

            ' These are the same skin colours ChangeSkin applies, so new tiles match tiles
            ' recoloured after a skin change.
            Dim color1 As Color = curSkin.Colors("Control")
            Dim color2 As Color = curSkin.Colors("ControlDark")
            Dim color3 As Color = curSkin.Colors("ControlText")
            Dim color4 As Color = curSkin(CommonSkins.SkinGroupPanel).Color.BackColor

            gvTile.ImageAlignment = TileItemContentAlignment.TopCenter
            gvTile.AppearanceItem.Normal.BackColor = color1
            gvTile.AppearanceItem.Normal.BackColor2 = color4
            gvTile.AppearanceItem.Normal.ForeColor = color3
            gvTile.AppearanceItem.Normal.GradientMode = LinearGradientMode.Vertical
            gvTile.TextAlignment = TileItemContentAlignment.BottomLeft
            ' The image key is column 4 plus ".jpg", so a value of A12 looks up "A12.jpg"; a
            ' missing key falls back to one fixed image from the collection.
            If Me.ImageCollection3.Images.Keys.IndexOf(dr.GetValue(4) & ".jpg") >= 0 Then
                gvTile.Image = Me.ImageCollection3.Images.Item(dr.GetValue(4) & ".jpg")
            Else
                gvTile.Image = Me.ImageCollection3.Images("1126108_ES97_calculator001.jpg")
            End If
            gvTile.AppearanceItem.Normal.Font = New Font("Segoe UI", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' From 9 the increment gives 10, which resets the counter to 0.
            miIndex += 1
            If miIndex > 9 Then miIndex = 0

            AddHandler gvTile.ItemDoubleClick, AddressOf ItemDoubleClick
            AddHandler gvTile.RightItemClick, AddressOf ItemRightClick

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reapplies the current skin's Control, panel back and ControlText colours to every existing
    ''' tile, matching what AddTilegroup gives new tiles. Gradient mode, font and images are left as
    ''' they were.
    ''' </summary>
    Private Sub ChangeSkin(ByVal sender As Object, ByVal e As EventArgs)
        Dim curSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)

        Dim color1 As Color = curSkin.Colors("Control")
        Dim color2 As Color = curSkin.Colors("ControlDark")
        Dim color3 As Color = curSkin.Colors("ControlText")
        Dim color4 As Color = curSkin(CommonSkins.SkinGroupPanel).Color.BackColor
        For Each mygroup As TileGroup In TileControl1.Groups
            For Each i As TileItem In mygroup.Items
                i.AppearanceItem.Normal.BackColor = color1
                i.AppearanceItem.Normal.BackColor2 = color4
                i.AppearanceItem.Normal.ForeColor = color3
            Next
        Next

    End Sub

    ''' <summary>
    ''' Replaces any earlier context menu with a new one holding five fixed entries, shown at the
    ''' cursor's screen position.
    ''' </summary>
    Private Sub ItemRightClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Disposing the earlier strip first keeps only one menu object alive between
            ' right-clicks.
            If moContextMenuStrip IsNot Nothing Then moContextMenuStrip.Dispose()
            moContextMenuStrip = New ContextMenuStrip

            moContextMenuStrip.Items.Add("Sắp xếp")
            moContextMenuStrip.Items.Add("Quản lý")
            moContextMenuStrip.Items.Add("Ẩn")
            moContextMenuStrip.Items.Add("Hiện")
            moContextMenuStrip.Items.Add("Huỷ")
            Dim oPoint As Point = Control.MousePosition
            moContextMenuStrip.Show(oPoint.X, oPoint.Y)

            ' The tag is set after the menu is shown. If e is not a TileItemEventArgs, the cast
            ' throws, the error is logged, and the visible menu keeps no Tag.
            moContextMenuStrip.Tag = CType(e, TileItemEventArgs).Item.Tag.ToString()
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
End Class
