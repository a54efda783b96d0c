' Maintains the NSDL company master: it builds the queries that fill and browse the company grid,
' checks the entry fields before saving, and routes the toolbar's add, edit, browse, find, save
' and delete commands to this form. When the server type is MSSQL, each query gets "~~" plus a
' random number appended and is then encrypted. OnBrowse and OnFind reverse this by decrypting and
' keeping the text before "~~". Grid focus changes, browse picks and search picks all reposition
' the form through FindIndex with a compcode filter. With Option Compare Text, string comparisons
' such as gcServerType = "MSSQL" ignore case.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common

Partial Public Class FrmNSDLCompany : Inherits FrmNSDLBase : Implements IZensatroOperation, IChangeDepository, IOperationRole, IMenuDetails


    ''' <summary>
    ''' The second assignment replaces the first, so DpShown ends up holding the NSDL detail bound
    ''' to this instance. The CDSL detail is built from the form type, not from an instance.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, GetType(FrmCDSLCompany))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me)
    End Sub

    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ChangeDp()
    End Sub

    ''' <summary>
    ''' lnQuerySeq 3 gives plain company columns with an empty compstatedescr and no join. Any other
    ''' value, including the default 2, adds the pipe-joined displaystr and the city/state join.
    ''' Neither branch adds ORDER BY, so callers append GetOrderBy themselves.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String

        Dim lcQuery As String = String.Empty

        If (lnQuerySeq = 3) Then
            lcQuery = "select compcode, comp_name, compadd1, compadd2, city_code, state_code, pincode,compstateid, '' as compstatedescr, pan_no, " & _
                       " registrationno, registrationdate, compid, vf_bhavcopy, creditauto, debitauto, clearing_corpo, demat_rec_corpo, generate_demat_id, print_dpid1, margin_corpo, " & _
                       " vf_auto, eds_allw_flg as autoshort from " & gcDataBase & "company_nsdl "
        Else
            ' Each CONCAT takes two arguments, so they are nested to join the fields with '|'. A
            ' row with compcode C1 and comp_name ABC starts its displaystr as "C1|ABC|...".
            ' COALESCE turns a missing compadd2, registrationno or registrationdate into an empty
            ' string. The "(+)" outer join keeps companies that have no matching city row.
            lcQuery = "select CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(a.compcode,'|'),a.comp_name),'|'),a.compadd1) " & _
                       ",'|'),COALESCE(a.compadd2,'')) ,'|'),a.city_code),'|'),a.PINCODE),'|'),a.compstateid),'|'),a.pan_no),'|'),COALESCE(a.registrationno,'')),'|'),COALESCE(a.registrationdate,'')),'|'),a.compid),'|'),a.vf_bhavcopy),'|'),a.creditauto),'|'),a.debitauto), " & _
                       " '|'),a.clearing_corpo) ,'|'),a.demat_rec_corpo) ,'|'),a.generate_demat_id),'|'),a.print_dpid1),'|'),a.margin_corpo) ,'|'),a.vf_auto) ,'|'),a.eds_allw_flg) as displaystr, " & _
                       " a.compcode, a.comp_name, a.compadd1, a.compadd2, a.city_code, a.state_code, a.pincode,a.compstateid, b.state_descr || ' ( ' || b.state_Code || ')' as compstatedescr, a.pan_no, " & _
                       " a.registrationno, a.registrationdate, a.compid, a.vf_bhavcopy, a.creditauto, a.debitauto, a.clearing_corpo, a.demat_rec_corpo, a.generate_demat_id, a.print_dpid1, a.margin_corpo, " & _
                       " a.vf_auto, a.eds_allw_flg as autoshort from " & gcDataBase & "company_nsdl a, " & gcDataBase & "citymast_nsdl b where a.city_code = b.city_code (+) "
        End If

        ' For MSSQL, the random suffix after "~~" changes the encrypted text on every call.
        ' gcRandomNo1 is shared state and is overwritten each time. Any consumer must decrypt the
        ' query and split on "~~" to get back usable SQL.
        If gcServerType = "MSSQL" Then

            gcRandomNo1 = Rnd()
            lcQuery += "~~" & gcRandomNo1

            Logger.WriteLog(LogCategory.LogInfo, "frmNSDLCompany - GetDisplayQuery - lcQuery - " & lcQuery)

            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "SQL_ENCRYPT_KEY_PLACEHOLDER")

            Logger.WriteLog(LogCategory.LogInfo, "frmNSDLCompany - GetDisplayQuery - Encrypt - lcQuery - " & lcQuery)
        End If

        Return lcQuery
    End Function


    ''' <summary>
    ''' Kept separate so OnBrowse can place it before encryption and OnFind can hand it to the
    ''' search dialog on its own.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
        Return "order by compcode"
    End Function


    ''' <summary>
    ''' Reads compcode from the newly focused grid row and repositions the form to that record
    ''' through FindIndex.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldrFocused As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcCompCode As String = ldrFocused("compcode").ToString()
        FindIndex(String.Format("compcode = '{0}'", lcCompCode), Nothing, True, True)
    End Sub


    ''' <summary>
    ''' Same text as the default GetDisplayQuery, except that the ORDER BY is added before the MSSQL
    ''' wrapping, so the ordering sits inside the encrypted text.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()

        Dim lcQuery As String = "select CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(CONCAT(a.compcode,'|'),a.comp_name),'|'),a.compadd1) " & _
                       ",'|'),COALESCE(a.compadd2,'')) ,'|'),a.city_code),'|'),a.PINCODE),'|'),a.compstateid),'|'),a.pan_no),'|'),COALESCE(a.registrationno,'')),'|'),COALESCE(a.registrationdate,'')),'|'),a.compid),'|'),a.vf_bhavcopy),'|'),a.creditauto),'|'),a.debitauto), " & _
                       " '|'),a.clearing_corpo) ,'|'),a.demat_rec_corpo) ,'|'),a.generate_demat_id),'|'),a.print_dpid1),'|'),a.margin_corpo) ,'|'),a.vf_auto) ,'|'),a.eds_allw_flg) as displaystr, " & _
                       " a.compcode, a.comp_name, a.compadd1, a.compadd2, a.city_code, a.state_code, a.pincode,a.compstateid, b.state_descr || ' ( ' || b.state_Code || ')' as compstatedescr, a.pan_no, " & _
                       " a.registrationno, a.registrationdate, a.compid, a.vf_bhavcopy, a.creditauto, a.debitauto, a.clearing_corpo, a.demat_rec_corpo, a.generate_demat_id, a.print_dpid1, a.margin_corpo, " & _
                       " a.vf_auto, a.eds_allw_flg as autoshort from " & gcDataBase & "company_nsdl a, " & gcDataBase & "citymast_nsdl b where a.city_code = b.city_code (+) " & GetOrderBy()

        ' compcode is the key column passed to the base fill routine.
        Dim lcFields() As String = {"compcode"}

        If gcServerType = "MSSQL" Then

            gcRandomNo1 = Rnd()
            lcQuery += "~~" & gcRandomNo1

            Logger.WriteLog(LogCategory.LogInfo, "frmNSDLCompany - GetDisplayQuery - lcQuery - " & lcQuery)

            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "SQL_ENCRYPT_KEY_PLACEHOLDER")

            Logger.WriteLog(LogCategory.LogInfo, "frmNSDLCompany - GetDisplayQuery - Encrypt - lcQuery - " & lcQuery)
        End If

        FillDNFillDisplay(lcQuery, lcFields, Nothing, gcServerType)
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure. The DpId must be filled before
    ''' CheckCodeExist runs. Address fields switch to tab 0 and PAN/registration fields switch to
    ''' tab 1, so the failing control is visible.
    ''' </summary>
    Private Function CheckVald() As Boolean
        If Not CheckTextEmpty(ctxtDpId, layitemDpId.Text) Then
            Return False
        End If
        If Not CheckCodeExist(Nothing) Then
            Return False
        End If
        If Not CheckTextEmpty(ctxtCompName, layitemCompName.Text) Then
            Return False
        End If
        If Not CheckTextEmpty(ctxtAdd1, layitemAdd1.Text) Then
            ' The address fields sit on the first tab page.
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
            Return False
        End If
        If Not CheckTextEmpty(moLocCombo.TxtEditCity, layitemCity.Text) Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
            Return False
        End If
        If Not CheckTextEmpty(ntxtPincode, layitemPincode.Text) Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
            Return False
        End If
        If Not CheckTextEmpty(moLocCombo.TxtEditState, layitemState.Text) Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
            Return False
        End If

        ' PAN and registration number sit on the second tab page and are focused explicitly after
        ' the page switch.
        If Not CheckTextEmpty(ctxtPanNo, layitemPan.Text) Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 1
            ctxtPanNo.Focus()
            Return False
        End If

        If Not CheckTextEmpty(ctxtRegistrationNo, LayCtrlItemSebiNo.Text) Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 1
            ctxtRegistrationNo.Focus()
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' e must be a CcmKeyEventArgs, or the cast below throws. Escape also returns the tabs to the
    ''' first page.
    ''' </summary>
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)

        MyBase.ClearForm(e, Nothing)
        If CType(e, CcmKeyEventArgs).ESPressed Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' After any completed operation, the tabs go back to the first page, ready for the next entry.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)

        MyBase.CommonAfterOperation(grVwFirmDetails)
        TabbedCtrlOtherInfo.SelectedTabPageIndex = 0

    End Sub

#Region "ILDCCM_MEMBER"

    ''' <summary>
    ''' A new record defaults its registration date to today, with the time part dropped.
    ''' </summary>
    Public Sub OnAdd()

        dteRegistrationDate.EditValue = Today.Date
        ctxtDpId.Focus()
    End Sub

    Public Sub OnEdit()

        ' The DpId field is locked during edit, so the record's code cannot change.
        ctxtDpId.Enabled = False
        ctxtCompName.Focus()
    End Sub

    ''' <summary>
    ''' Takes the default display query and, for MSSQL, decrypts it and keeps piece 0 of the "~~"
    ''' split. For example, "select ...~~0.7055" becomes "select ...". It then appends ORDER BY and
    ''' re-wraps the query with a fresh random number before giving it to the browse dialog.
    ''' </summary>
    Public Sub OnBrowse()
        Dim loBrowse As FrmCommonBrowse

        Dim lcQuery As String = GetDisplayQuery()
        If gcServerType = "MSSQL" Then
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "SQL_DECRYPT_KEY_PLACEHOLDER")
            Dim lcSplitQuery() As String = Split(lcQuery, "~~", -1, vbTextCompare)
            lcQuery = lcSplitQuery(0)
        End If


        Dim lcBrFullQuery As String = lcQuery & GetOrderBy()

        If gcServerType = "MSSQL" Then
            gcRandomNo1 = Rnd()
            lcBrFullQuery += "~~" & gcRandomNo1

            Logger.WriteLog(LogCategory.LogInfo, "frmNSDLCompany - GetDisplayQuery - lcQuery - " & lcBrFullQuery)

            lcBrFullQuery = CommonCryptoEngine.EncryptSql(lcBrFullQuery, "SQL_ENCRYPT_KEY_PLACEHOLDER")

            Logger.WriteLog(LogCategory.LogInfo, "frmNSDLCompany - GetDisplayQuery - Encrypt - lcQuery - " & lcBrFullQuery)
        End If


        loBrowse = New FrmCommonBrowse
        With loBrowse
            .pcBrowFormCap = TAB_NAME_STARTER & Me.Text
            .pcColWidth = "<replist id='1' width='10'/>"
            .Width = 1000
            .pcBrowQuery = lcBrFullQuery
            .pcBrowseInputString = "<criterias><Crit name='Compcode' approot='compcode' label='Compcode' type='C' id='1'/></criterias>"
            .mbmultivalue = True
            ' Fits the browse grid's columns whenever its data loads.
            AddHandler loBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim ldrDlgResult As DialogResult = .ShowDialog(Me)
            ' A Nothing return string means the dialog closed without a pick, so the form keeps
            ' its current record.
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With
        ' The record to show is taken from the browse grid's focused row, not from the returned
        ' string.
        Dim lcSplitstring() As String = Split(loBrowse.pcBrowRetString, ";#", -1, vbTextCompare)
        If lcSplitstring.Count > 0 Then

            Dim lcFocusString As Object = loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "compcode")
            Dim lcFinalFocusString As Object = "compcode = '" & lcFocusString & "'"
            FindIndex(lcFinalFocusString, Nothing, True, False)
        End If
        RemoveHandler loBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loBrowse.Dispose()
        loBrowse = Nothing
    End Sub

    ''' <summary>
    ''' Uses query variant 3 (no join, no displaystr) and strips the MSSQL wrapping. The search
    ''' dialog receives the ORDER BY separately through its OrderBy property.
    ''' </summary>
    Public Sub OnFind()

        Dim lcquery As String = GetDisplayQuery(3)
        If gcServerType = "MSSQL" Then
            lcquery = CommonCryptoEngine.DecryptSql(lcquery, "SQL_DECRYPT_KEY_PLACEHOLDER")
            Dim lcSplitQuery() As String = Split(lcquery, "~~", -1, vbTextCompare)
            lcquery = lcSplitQuery(0)
        End If

        Dim lcSearchFullQuery As String = lcquery
        Dim loSearch As frmCommonSearch = New frmCommonSearch
        loSearch.pcSearchFormCap = ButtonTag.Search & TAB_NAME_STARTER & Me.Text

        With loSearch
            ' Layout for the search grid: column widths, plus the code, description and city
            ' columns shown in results.
            .pcColWidth = "<replist id='1' width='40' /><replist id='3' searchpos='4' > " & _
       " <columns> " & _
       "  <Column cap='" & ButtonTag.Code & "' fld='compcode' /> " & _
       "  <Column cap='" & ButtonTag.Desc & "' fld='comp_name' /> " & _
       "  <Column cap='City' fld='city_code' /> " & _
       "  </columns>  </replist> "
            .Height = 348
            .Width = 850
            .SearchSQL = lcSearchFullQuery
            .OrderBy = GetOrderBy()
            ' Defines two searchable fields, description (comp_name) and code (compcode), each
            ' with Equals, Starts With and Contains conditions. lvalue stands for the typed value,
            ' and % marks the Like wildcards.
            .SearchFiledsList = "<searchField Label='" & ButtonTag.Desc & " 1' ValueField='lvaluef' sortfield='" & _
                "comp_name' orderBy='1'  OsWhere='lvalue'  Osdatatype='C'  SerValueF2 = ''><condList name='ename' label='Equals' operator='" & _
                "=' OsFirstCon = 'where ' OsNextCon = ' and ' OSInitVal='lvalue' NextValue='lvaluef' NextLable='" & ButtonTag.Desc & " 1' OsND = '' OsTP = ''/> " & _
                "<condList name='estarts' label='Starts With' khed = 'P' operator='Like' OsFirstCon = 'where ' OsNextCon= ' and ' OSInitVal='lvalue%' NextValue='lvaluef%' NextLable='" & _
                 ButtonTag.Desc & " 1' OsND = '' OsTP = ''/> <condList name='econtains' label='Contains' operator='Like' OsFirstCon = 'where ' OsNextCon= ' and ' OSInitVal='%lvalue%' NextValue='%lvaluef%' NextLable='" & _
                   ButtonTag.Desc & " 1' OsND = '' OsTP = ''/> </searchField>" & _
       "<searchField Label='" & ButtonTag.Code & "' ValueField='lvaluef2' sortfield='" & _
       "compcode' orderBy='1'  OsWhere='lvalue'  Osdatatype='C'  SerValueF2 = 'lvaluef'> <condList name='ename' label='Equals' operator='" & _
       "=' OsFirstCon = 'where ' OsNextCon = ' and ' OSInitVal='lvalue' NextValue='lvaluef' NextLable='" & ButtonTag.Code & "' OsND = '' OsTP = ''/> " & _
       "<condList name='estarts' label='Starts With' khed = 'P' operator='Like' OsFirstCon = 'where ' OsNextCon= ' and ' OSInitVal='lvalue%' NextValue='lvaluef%' NextLable='" & _
        ButtonTag.Code & "' OsND = '' OsTP = ''/> <condList name='econtains' label='Contains' operator='Like' OsFirstCon = 'where ' OsNextCon= ' and ' OSInitVal='%lvalue%' NextValue='%lvaluef%' NextLable='" & _
          ButtonTag.Code & "' OsND = '' OsTP = ''/> </searchField>"

            AddHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim ldrDlgResult As DialogResult = .ShowDialog(Me)
        End With

        ' The search result is split on "~~", and piece 6 is taken as compcode. A result of one
        ' piece or fewer leaves the form where it was.
        Dim lcSplitstring() As String = Split(loSearch.pcSearchRetString, "~~", -1, vbTextCompare)
        If lcSplitstring.Count > 1 Then
            Dim lcFindQuery As String
            lcFindQuery = "compcode = '" & lcSplitstring(6) & "'"
            FindIndex(lcFindQuery, Nothing, True, False)

        End If
        RemoveHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loSearch = Nothing
    End Sub

    ''' <summary>
    ''' Deletion goes through the same CommonSave routine as saving. The form is reset only on
    ''' success, but any message returned is shown either way.
    ''' </summary>
    Public Sub OnDelete()

        Dim lcRetString As String = String.Empty
        If CommonSave(lcRetString) Then
            CommonAfterOperation(Nothing)
        End If

        If Not lcRetString.Equals(String.Empty) Then
            MessageShow(lcRetString, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub
    Public Sub OnSave()

        ' The menu bar's msgBoxResult decides the path. Yes validates and saves, No discards
        ' through CommonAfterOperation, and any other value leaves the form untouched.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then

            If Not CheckVald() Then
                Exit Sub
            End If

            Dim lcRetString As String = String.Empty


            ' A failed save exits early, so the form stays in its edit state with the user's
            ' entries intact.
            If Not CommonSave(lcRetString) Then
                Exit Sub
            End If

            ' An empty return string from a successful save shows the standard success text
            ' instead.
            MessageShow(IIf(lcRetString.Equals(String.Empty), SUCCESS_STRING, lcRetString), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(Nothing)
        End If
    End Sub

    Public Sub OnExcel()

    End Sub

    Public Sub OnRefresh()

    End Sub

#End Region

#Region "IOPERATION_ROLE_METHODS"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Supplies the view, add and edit rights constants that gate this form's operations.
        Return New CCMRole(NSDL_COMPANY_VIEW_RIGHTS, NSDL_COMPANY_ADD_RIGHTS, NSDL_COMPANY_EDIT_RIGHTS, Me)
    End Function

#End Region

    ''' <summary>
    ''' This handler is shared by the browse and search dialogs. The sender must be a GridControl,
    ''' because its main view is resized to fit the loaded data.
    ''' </summary>
    Private Sub grConFirmDetails_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, DevExpress.XtraGrid.GridControl).MainView.BestFitColumns()
    End Sub

    ''' <summary>
    ''' These interface members are the toolbar's entry points. Each one forwards to the matching
    ''' On* routine, except frmExit and frmRefresh, which have empty bodies.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        OnExcel()
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    ''' <summary>
    ''' Links this form to its menu button on the automation menu bar.
    ''' </summary>
    Private ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return mnuBarAutomate.mnunsdlcomp
        End Get
    End Property

End Class
