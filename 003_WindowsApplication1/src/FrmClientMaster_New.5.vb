' Builds the client master form's starting state: it creates the detail panels, and for one
' product it loads licence and firm data into shared clientlevel fields, then picks which
' product-specific page to enable. Control moves in one pass through DefaultValues, in this order:
' create and dock the panels, set signing values, send two encrypted queries through GetUDPData,
' copy the returned rows into clientlevel, hide the optional pages, call loadIntoControls, add
' panels to pages, then enable pages by product and category. The clientlevel fields written here
' are shared state that later checks in this method read back. Because of Option Compare Text,
' every string comparison with = in this file ignores case, so "uti" matches "UTI".
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Registers this form as the active client form before any panel is built; UsrGenInfo is the
    ''' only panel given a reference to the form.
    ''' </summary>
    Private Sub DefaultValues()
        clientlevel.g_ActiveClientForm = Me

        Me.loUsrGenInfo = New UsrGenInfo(Me)
        Me.loUsrKRADetails = New UsrKRADetails
        Me.loUsrFATCADet = New UsrFATCADet
        Me.loUsrNSDLDetails = New UsrNSDLDetails
        Me.loUsrMultiFirm = New UsrMultiFirmDet
        Me.loUsrLDDetails = New UsrLDDetails
        Me.loUsrCDSLDetails = New UsrCDSLDetails
        Me.loUsrNORBENODetails = New UsrNORBENODet
        Me.loUsrJVDetails = New UsrJVDetails
        Me.loUsrSpecDetails = New UsrSpecDet
        Me.loUsrDalveZoDet = New UsrDalveZoDet
        Me.loUsrStockHolding = New UsrStockHolding

        ' Each of the twelve panels is docked Fill so it takes the whole tab page it is later
        ' placed on.
        Me.loUsrGenInfo.Dock = DockStyle.Fill
        Me.loUsrKRADetails.Dock = DockStyle.Fill
        Me.loUsrFATCADet.Dock = DockStyle.Fill
        Me.loUsrLDDetails.Dock = DockStyle.Fill
        Me.loUsrCDSLDetails.Dock = DockStyle.Fill
        Me.loUsrNSDLDetails.Dock = DockStyle.Fill
        Me.loUsrNORBENODetails.Dock = DockStyle.Fill
        Me.loUsrJVDetails.Dock = DockStyle.Fill
        Me.loUsrMultiFirm.Dock = DockStyle.Fill
        Me.loUsrSpecDetails.Dock = DockStyle.Fill
        Me.loUsrDalveZoDet.Dock = DockStyle.Fill
        Me.loUsrStockHolding.Dock = DockStyle.Fill
        'udp Crypto Signing
        If System.Windows.Forms.Application.ProductName.Trim() = clientlevel.g_ProductName Then
            ' Fills slots 0 to 2 of the shared signing array and sets the system code, only when
            ' the trimmed product name matches g_ProductName.
            clientlevel.gc_custom_SigningData(0) = clientlevel.g_UDPCrypto
            clientlevel.gc_custom_SigningData(1) = "UTI"
            clientlevel.gc_custom_SigningData(2) = ""
            clientlevel.g_SystemCode = clientlevel.g_UDPCode
        End If
        ' Runs under the same product-name test as the block above, so both blocks run together or
        ' not at all.
        If System.Windows.Forms.Application.ProductName.Trim() = clientlevel.g_ProductName Then
            ' strPan collects the encrypted query strings in the order GetUDPData receives them;
            ' strStatement is passed in empty.
            Dim strPan As New ArrayList
            Dim strStatement As String = String.Empty
            Dim strSQL As String = "SELECT YDATA, YVER, YMAXUSER FROM LDSPASS WHERE YDATA = '" & "UDPCerai" & "'"
            ' Rnd returns a fresh random Single in [0, 1) that is both stored in g_LimitData and
            ' appended as a literal; the second query overwrites it, so only the second value
            ' stays in g_LimitData.
            clientlevel.g_LimitData = Rnd()
            strSQL &= " AND NVL(:n0,:n1) = " & clientlevel.g_LimitData
            Logger.WriteLog(LogCategory.Debug, "C0117 :" & strSQL)
            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
            ' ArrayList.Add returns the new item's index, so j is 0 here and K is 1 below.
            Dim j As Integer = strPan.Add(strSQL)

            strSQL = "SELECT YDATA, YVER, YMAXUSER FROM LDPASS WHERE YDATA = '" & "UDPWater" & "'"
            clientlevel.g_LimitData = Rnd()
            strSQL &= " AND NVL(:n0,:n1) = " & clientlevel.g_LimitData
            Logger.WriteLog(LogCategory.Debug, "C0117 :" & strSQL)
            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
            Dim K As Integer = strPan.Add(strSQL)

            ' The result is expected to hold at least two tables: table 0 with at least 21 columns
            ' and table 1 with the named firm columns read below.
            Dim tbl As DataSet = GetUDPData(strPan, strStatement)
            If Not tbl Is Nothing Then
                If tbl.Tables(0) IsNot Nothing Then
                    If tbl.Tables(0).Rows.Count > 0 Then
                        ' The shared list is cleared before refilling, so values from an earlier
                        ' call do not remain in front of the sixteen new ones taken from columns 0
                        ' to 15.
                        clientlevel.gc_aryudp.Clear()
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(0).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(1).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(2).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(3).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(4).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(5).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(6).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(7).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(8).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(9).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(10).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(11).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(12).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(13).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(14).ToString, Nothing, Nothing, Nothing)
                        clientlevel.gc_aryudp.Add(tbl.Tables(0).Rows(0)(15).ToString, Nothing, Nothing, Nothing)
                        ' Columns 16 to 20 go through Deserialize and Trim; for the PAN field Val
                        ' keeps only the leading numeric part, so "12AB" gives 12 and "AB12" gives
                        ' 0.
                        clientlevel.print_Login_Sector = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(0).Rows(0)(16))) : clientlevel.print_Login_State = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(0).Rows(0)(17))) : clientlevel.print_Login_Grd = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(0).Rows(0)(18))) : clientlevel.print_Login_PANNo = Val(Trim(clientlevel.Deserialize(Of String)(tbl.Tables(0).Rows(0)(19)))) : clientlevel.print_Login_Add = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(0).Rows(0)(20)))
                    End If
                End If
                If tbl.Tables(1) IsNot Nothing Then
                    If tbl.Tables(1).Rows.Count > 0 Then
                        ' Only the first row of table 1 is read; the firm fields are copied into
                        ' clientlevel print fields for later use.
                        clientlevel.print_finm_user_id = tbl.Tables(1).Rows(0)("finm_user_id").ToString
                        clientlevel.print_finm_cmpy_nm = tbl.Tables(1).Rows(0)("finm_cmpy_nm").ToString
                        clientlevel.print_finm_cmpy_addr1 = tbl.Tables(1).Rows(0)("finm_cmpy_addr1").ToString
                        clientlevel.print_finm_cmpy_addr2 = tbl.Tables(1).Rows(0)("finm_cmpy_addr2").ToString
                        clientlevel.print_finm_cmpy_addr3 = tbl.Tables(1).Rows(0)("finm_cmpy_addr3").ToString
                        clientlevel.print_finm_cmpy_addr4 = tbl.Tables(1).Rows(0)("finm_cmpy_addr4").ToString
                        clientlevel.print_finm_iso_ctry_cd = tbl.Tables(1).Rows(0)("finm_iso_ctry_cd").ToString
                        clientlevel.print_finm_legal_ident = tbl.Tables(1).Rows(0)("finm_legal_ident").ToString
                        clientlevel.print_finm_othr_ident = tbl.Tables(1).Rows(0)("finm_othr_ident").ToString
                        clientlevel.print_finm_phnm = tbl.Tables(1).Rows(0)("finm_phnm").ToString
                        clientlevel.print_finm_email = tbl.Tables(1).Rows(0)("finm_email").ToString
                        clientlevel.print_finm_sebi_regn_nmbr = tbl.Tables(1).Rows(0)("finm_sebi_regn_nmbr").ToString
                        clientlevel.print_finm_dtls = tbl.Tables(1).Rows(0)("finm_dtls").ToString
                        clientlevel.print_finm_loca_code = tbl.Tables(1).Rows(0)("finm_loca_code").ToString
                        clientlevel.print_finm_tolrnc_ofst = tbl.Tables(1).Rows(0)("finm_tolrnc_ofst").ToString
                        clientlevel.print_finm_user_typ = tbl.Tables(1).Rows(0)("finm_user_typ").ToString
                        ' CInt on the text of finm_rowid throws when the column is null or
                        ' non-numeric, because a null's ToString gives an empty string.
                        clientlevel.print_finm_rowid = CInt(tbl.Tables(1).Rows(0)("finm_rowid").ToString())
                        clientlevel.print_finm_entty_clsfn = tbl.Tables(1).Rows(0)("finm_entty_clsfn").ToString
                        clientlevel.print_finm_sett_seg = tbl.Tables(1).Rows(0)("finm_sett_seg").ToString().Trim()
                        clientlevel.print_finm_code_need = tbl.Tables(1).Rows(0)("finm_code_need").ToString
                        clientlevel.g_Value_Add_ID = tbl.Tables(1).Rows(0)("FINM_VALUE_ADD_ID").ToString().Trim()
                        clientlevel.finm_user_brch = tbl.Tables(1).Rows(0)("finm_user_brch").ToString().Trim()
                        clientlevel.print_finm_pan_no = tbl.Tables(1).Rows(0)("finm_pan").ToString().Trim()
                        clientlevel.print_finm_ack_dt1 = tbl.Tables(1).Rows(0)("FINM_ACK_DT_1").ToString
                        clientlevel.print_finm_ack_dt2 = tbl.Tables(1).Rows(0)("FINM_ACK_DT_2").ToString
                        clientlevel.print_finm_ack_dt3 = tbl.Tables(1).Rows(0)("FINM_ACK_DT_3").ToString
                        ' Val makes finm_version tolerant: "3x" becomes 3 and an empty value
                        ' becomes 0 before CInt.
                        clientlevel.print_finm_version = CInt(Val(tbl.Tables(1).Rows(0)("finm_version").ToString()))
                        ' The CDSL flag becomes 1 only when the trimmed value parses to exactly 1
                        ' ("1" or "1.0"); any other number gives 0, and an empty or non-numeric
                        ' value makes CDbl throw.
                        clientlevel.print_CDSL_CDSL = CInt(IIf(CDbl(Trim(CStr(tbl.Tables(1).Rows(0)("FINM_CDSL_CDSL")))) = 1, 1, 0))
                        ' This category is the value compared with "VELNEDEX" near the end of the
                        ' method.
                        clientlevel.g_SebiCate = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_CDSL_CTGRY_ID")))
                        clientlevel.print_IM_STATUS = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_IMIDBI_STS")))
                        ' BSE
                        clientlevel.BSE_AwaitingCode = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_BSE_AWAITING_CD")))
                        clientlevel.BSE_AwaitingChnageCode = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_BSE_AWAT_CD_CHANGE")))
                        clientlevel.BSE_AwaitingCancellationCode = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_BSE_AWAT_CD_CANCEL")))
                        clientlevel.BSE_TotalCodeEntered = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_MIN_NO_CD")))
                        clientlevel.BSE_CodeCreated = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_NO_CD_CREATED")))
                        clientlevel.print_finm_ext_info1 = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_EXT_INFO1")))
                        clientlevel.print_finm_ext_info2 = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_EXT_INFO2")))
                        clientlevel.print_finm_ext_info3 = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_EXT_INFO3")))
                        clientlevel.print_finm_ext_info4 = Trim(CStr(tbl.Tables(1).Rows(0)("FINM_EXT_INFO4")))
                        ' IIf evaluates both branches, but ToString on DBNull gives an empty
                        ' string, so nothing throws; a null column yields g_SysNull.
                        clientlevel.print_usm_mapping_clt = IIf(IsDBNull(tbl.Tables(1).Rows(0)("usm_mapping_clt")), clientlevel.g_SysNull, tbl.Tables(1).Rows(0)("usm_mapping_clt").ToString())
                        clientlevel.print_usm_mapping_user = IIf(IsDBNull(tbl.Tables(1).Rows(0)("usm_mapping_user")), clientlevel.g_SysNull, tbl.Tables(1).Rows(0)("usm_mapping_user").ToString())

                        ' These login fields are deserialized and trimmed the same way as columns
                        ' 16 to 20 of table 0.
                        clientlevel.print_Login_CO = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("Dpam_crn_no")))
                        clientlevel.print_Login_PDFPWD = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("dsam_bo_sba_code")))
                        clientlevel.print_Login_DPID = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("dsam_olta_tmid")))
                        clientlevel.print_Login_CDSLCUSID = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("dsam_bo_acct_type")))
                        clientlevel.print_Login_DPNAME = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("dpam_sba_name")))
                        clientlevel.print_Login_Extra1 = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("login_extra1")))
                        clientlevel.print_Login_Extra2 = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("login_extra2")))
                        clientlevel.print_Login_Extra3 = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("login_extra3")))
                        clientlevel.print_Login_Extra4 = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("login_extra4")))
                        clientlevel.print_Login_Extra5 = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("login_extra5")))
                        clientlevel.print_Login_Extra6 = Trim(clientlevel.Deserialize(Of String)(tbl.Tables(1).Rows(0)("login_extra6")))
                    Else
                        ' With no firm row, only the first three address lines are set to a single
                        ' space; every other print field keeps whatever value it held before.
                        clientlevel.print_finm_cmpy_addr1 = " "
                        clientlevel.print_finm_cmpy_addr2 = " "
                        clientlevel.print_finm_cmpy_addr3 = " "
                    End If
                End If
                ' Drops the local reference to the dataset once all its values have been copied
                ' into clientlevel.
                tbl = Nothing
            End If
        End If

        ' Hides every optional page first; the branches below only set PageEnabled and never
        ' PageVisible.
        tablddetails.PageVisible = False
        tabcdsldetails.PageVisible = False
        tabnsdldetails.PageVisible = False
        tabpageNORBENODetails.PageVisible = False

        tabpageVELNEDEXDetails.PageVisible = False
        tbPageMultifirm.PageVisible = False
        tabpageUTIDetails.PageVisible = False
        tbpagStkHoldPg.PageVisible = False
        tbpagDalvezoSpecific.PageVisible = False
        ' Called on the whole form before any panel is added to a page, and again below only for
        ' the one product panel chosen.
        loadIntoControls(Me, True)

        Me.loUsrGenInfo.Dock = DockStyle.Fill
        ' Five panels are put onto pages here: general info, KRA, FATCA, NSDL and LD.
        Me.tabgeneralinfo.Controls.Add(Me.loUsrGenInfo)
        Me.tbpgkradetails.Controls.Add(Me.loUsrKRADetails)
        Me.tbpagFatcaDetails.Controls.Add(Me.loUsrFATCADet)
        ' Each panel goes on its own page and both are docked Fill.
        Me.tabnsdldetails.Controls.Add(Me.loUsrNSDLDetails)
        Me.tablddetails.Controls.Add(Me.loUsrLDDetails)

        ' Item 16 of the shared list picks at most one product branch; the first match wins, and a
        ' value matching none of the four leaves all four product pages disabled.
        If clientlevel.gc_aryudp(16) = "NORBENO" Then
            loadIntoControls(Me.loUsrNORBENODetails, True)
            tabpageNORBENODetails.PageEnabled = True
        ElseIf clientlevel.gc_aryudp(16) = "UTI" Then
            loadIntoControls(Me.loUsrSpecDetails, True)
            tabpageUTIDetails.PageEnabled = True
        ElseIf clientlevel.gc_aryudp(16) = "DALVEZO" Then
            loadIntoControls(Me.loUsrDalveZoDet, True)
            tbpagDalvezoSpecific.PageEnabled = True
        ElseIf clientlevel.gc_aryudp(16) = "DRARINEX" Then
            loadIntoControls(Me.loUsrStockHolding, True)
            ' For this product the margin-trading check box on the stock-holding panel is disabled
            ' after that panel's controls are loaded.
            Me.loUsrStockHolding.chkMarginTrading.Enabled = False
            tbpagStkHoldPg.PageEnabled = True
        End If


        ' This test is separate from the chain above, so the JV page can be enabled together with
        ' one of the product pages.
        If g_SebiCate = "VELNEDEX" Then
            loadIntoControls(Me.loUsrJVDetails, True)
            tabpageVELNEDEXDetails.PageEnabled = True
        End If

    End Sub


End Class
