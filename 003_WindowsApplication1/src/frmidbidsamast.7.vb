' Supports maintenance of individual branch master rows, each tying a region, branch, city, pin
' code and state, and shows them in a grid. loadLookup fills four lookup editors from master
' tables, and fillGrid reloads the display grid when a refresh is requested. The Leave handlers
' check entries only while oid holds the new or edit mode and strGoPreOK is False. The KeyDown
' handler acts only outside those modes. Each query goes through the same optional step of adding
' a random suffix and encrypting before it reaches FillLookUp or GetDataTable.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService
Imports CCMService.Common

Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Current form mode, compared with CCMCONST.oidNew and CCMCONST.oidEdit. Under Option Compare
    ''' Text those comparisons ignore case.
    ''' </summary>
    Private oid As String
    ''' <summary>
    ''' While True, all three Leave handlers skip their checks, so focus can move without an error
    ''' box.
    ''' </summary>
    Private strGoPreOK As Boolean

    ''' <summary>
    ''' Runs four independent queries in this order: region, branch, city, state. Each one sets
    ''' gRandomKey again before it is encrypted.
    ''' </summary>
    Private Sub loadLookup()
        Dim strsql As String = ""
        ' SELECT * keeps RM_RegnNm among the region columns, and leRegionCode_LostFocus reads that
        ' column by name.
        strsql = strsql + " Select * from ZENSATRO_MASTER.MasRegionmast where RM_STATUS = 'C' "
        strsql = strsql + " order by rm_regncd asc "
        ' Only for the matching database type is the plain query logged, then sent through
        ' CommonCryptoEngine.EncryptSql. The encrypted form is logged too, and that form is what
        ' FillLookUp receives.
        If gDatabaseType = "<ENCRYPTED_DB_TYPE>" Then
            gRandomKey = CStr(Rnd())
            strsql = strsql + "<SQL_NONCE_SEPARATOR>" + gRandomKey
            Logger.WriteLog(LogCategory.Debug, "<PLAIN_SQL_LOG_PREFIX>" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<ENCRYPTED_SQL_LOG_PREFIX>" + strsql)
        End If
        Dim strResult As String = FillLookUp(leRegionCode, strsql, gDbServer, gDbUser, gDbNames(0), Nothing, gDatabaseType)

        strsql = ""
        ' The aliases BRANCHCODE, BRANCHDESCRIPTION and REGIONCODE are the names
        ' leBranchCode_LostFocus and the lookup columns depend on. The inner join drops branches
        ' whose BM_REGNID has no matching region.
        strsql = strsql + "Select  BM_BRNHCD AS BRANCHCODE, BM_BRNHNM AS BRANCHDESCRIPTION, rm_regncd as REGIONCODE from ZENSATRO_MASTER.MasBranchmast "
        strsql = strsql + " Inner Join ZENSATRO_MASTER.MasRegionmast on ZENSATRO_MASTER.Masregionmast.rm_RegnId = ZENSATRO_MASTER.MASBRANCHMAST.BM_REGNID"
        If gDatabaseType = "<ENCRYPTED_DB_TYPE>" Then
            gRandomKey = CStr(Rnd())
            strsql = strsql + "<SQL_NONCE_SEPARATOR>" + gRandomKey
            Logger.WriteLog(LogCategory.Debug, "<PLAIN_SQL_LOG_PREFIX>" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<ENCRYPTED_SQL_LOG_PREFIX>" + strsql)
        End If
        strResult = FillLookUp(leBranchCode, strsql, gDbServer, gDbUser, gDbNames(0), Nothing, gDatabaseType)

        strsql = ""
        strsql = strsql + " select CITYCODE, CITYNAME from ZENSATRO_MASTER.MASCITYMAST"
        strsql = strsql + " where STATUS='C' order by CITYCODE"
        If gDatabaseType = "<ENCRYPTED_DB_TYPE>" Then
            gRandomKey = CStr(Rnd())
            strsql = strsql + "<SQL_NONCE_SEPARATOR>" + gRandomKey
            Logger.WriteLog(LogCategory.Debug, "<PLAIN_SQL_LOG_PREFIX>" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<ENCRYPTED_SQL_LOG_PREFIX>" + strsql)
        End If
        strResult = FillLookUp(leCityMast, strsql, gDbServer, gDbUser, gDbNames(0), Nothing, gDatabaseType)

        strsql = ""
        strsql = strsql + " SELECT ZENSATRO_MASTER.MASSTATEMAST.SM_STATCD as STATECODE, ZENSATRO_MASTER.MASSTATEMAST.SM_STATNM as statename"
        strsql = strsql + " FROM ZENSATRO_MASTER.MASSTATEMAST"
        If gDatabaseType = "<ENCRYPTED_DB_TYPE>" Then
            gRandomKey = CStr(Rnd())
            strsql = strsql + "<SQL_NONCE_SEPARATOR>" + gRandomKey
            Logger.WriteLog(LogCategory.Debug, "<PLAIN_SQL_LOG_PREFIX>" + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<ENCRYPTED_SQL_LOG_PREFIX>" + strsql)
        End If
        strResult = FillLookUp(leStateMast, strsql, gDbServer, gDbUser, gDbNames(0), Nothing, gDatabaseType)
    End Sub

    ''' <summary>
    ''' Copies the region name from the selected lookup row into a read-only text box, so the name
    ''' follows whatever code is left in the editor.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtRegionName.Text = leRegionCode.GetColumnValue("RM_RegnNm")
        ctxtRegionName.Enabled = False
    End Sub

    Private Sub leBranchCode_LostFocus(sender As Object, e As System.EventArgs) Handles leBranchCode.LostFocus
        ' BRANCHDESCRIPTION must match the alias given in loadLookup's branch query.
        ctxtBranchName.Text = leBranchCode.GetColumnValue("BRANCHDESCRIPTION")
        ctxtBranchName.Enabled = False
    End Sub

    ''' <summary>
    ''' In new or edit mode, a blank or whitespace-only region code brings up an error and sends
    ''' focus back to the editor, which keeps the user on the field until it is filled.
    ''' </summary>
    Private Sub leRegionCode_Leave(sender As Object, e As System.EventArgs) Handles leRegionCode.Leave
        If strGoPreOK = False Then
            If leRegionCode.Text.Trim() = "" And (oid = CCMCONST.oidNew Or oid = CCMCONST.oidEdit) Then
                Dim diares As DialogResult = XtraMessageBox.Show("Pls enter code", "Master Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leRegionCode.Focus()
            End If
        End If
    End Sub

    Private Sub leBranchCode_Leave(sender As Object, e As System.EventArgs) Handles leBranchCode.Leave
        If strGoPreOK = False Then

            ' Same rule as the region code: required only in new or edit mode.
            If leBranchCode.Text.Trim() = "" And (oid = CCMCONST.oidNew Or oid = CCMCONST.oidEdit) Then
                Dim diares As DialogResult = XtraMessageBox.Show("Pls enter code", "Master Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leBranchCode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The pin code may be left empty. If it has text, that text must pass IsNumeric2, for example
    ''' "40A1" is rejected and focus goes back.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(sender As Object, e As System.EventArgs) Handles ctxtPinCode.Leave

        If strGoPreOK = False Then
            If oid = CCMCONST.oidNew Or oid = CCMCONST.oidEdit Then
                If ctxtPinCode.Text.Trim <> "" And IsNumeric2(ctxtPinCode.Text) = False Then
                    Dim diares As DialogResult = XtraMessageBox.Show("Please Enter Numeric Value", "Master Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtPinCode.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called through the GridRefreshRequested event. The rows come back sorted by pin code.
    ''' </summary>
    Private Sub fillGrid() Handles Me.GridRefreshRequested
        Try
            Dim dttable As DataTable
            Dim strSql As String = ""

            strSql = ""
            strSql = strSql + " select "
            strSql = strSql + " REGIONCODE as RegionCode"
            strSql = strSql + " ,BranchCode as BranchCode"
            strSql = strSql + " ,CityName as CityName"
            strSql = strSql + " ,PinCode as PinCode"
            strSql = strSql + " ,StateCode as StateCode"
            strSql = strSql + " ,Status as Status"
            strSql = strSql + " from ZENSATRO_MASTER.MasIndvBranchMast "
            strSql = strSql + " order by PINCODE"
            If gDatabaseType = "<ENCRYPTED_DB_TYPE>" Then
                gRandomKey = CStr(Rnd())
                strSql = strSql + "<SQL_NONCE_SEPARATOR>" + gRandomKey
                Logger.WriteLog(LogCategory.Debug, "<PLAIN_SQL_LOG_PREFIX>" + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "<ENCRYPTED_SQL_LOG_PREFIX>" + strSql)
            End If

            ' FillDisplayGrid is called only when the table has at least one row. A null or empty
            ' result leaves the grid as it was.
            dttable = GetDataTable(strSql, gDatabaseType)
            If dttable IsNot Nothing Then
                If dttable.Rows.Count > 0 Then
                    FillDisplayGrid(dttable, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            ' Any failure during the build, query or fill is logged against this form and not
            ' rethrown, so a failed refresh leaves the form open.
            LogException(ex, Me)
        End Try

    End Sub

    Private Sub frmidbidsamast_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the logo, logo panel and motto label on frmMenu are sent to
        ' the back.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu

            End With
        End If
    End Sub

    Private Sub frmidbidsamast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Shortcuts work only when the form is outside new and edit mode, so typing P or N while
        ' entering data does not move between records.
        If oid <> CCMCONST.oidNew And oid <> CCMCONST.oidEdit Then
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens help topic "165" from the help file found at gHelpPath under the
                ' application startup folder.
                Help.ShowHelp(Me, Application.StartupPath & gHelpPath, HelpNavigator.TopicId, "165")
            End If
        End If

    End Sub
End Class
