' Maintains a client's promoter ISIN list for the CDSL or NSDL depository. The ISIN grid is edited
' against a lookup loaded into mtSaveStringStock. Add, edit and delete all end in
' InsertCDSLPromoterDef. That method writes the grid to a tab-separated file, copies it into a
' vault folder for the segment, and passes the file name and the current operation to the
' CDSLImportFilesPromotersLoad procedure. Display and find go through the helper, which
' FillDNFillDisplay creates inside cfFMSMenu, so cfFMSMenu must run before any display or search
' call. With Option Compare Text, string "=" tests here ignore case, so mCucat = "add" also counts
' as "Add".
Option Compare Text
Imports System.Net
Imports System.IO
Imports DevExpress.XtraEditors
Public Class frmCDSLPromotersDefMasters : Inherits FrmCDSLBase : Implements IZensatroOperation, Interface_frmFMS, IOperationRole
    ''' <summary>
    ''' Stays Nothing until FillDNFillDisplay runs; frmFind, frmBrowse, GetDisplayQuery and
    ''' DisplayRecord all dereference it.
    ''' </summary>
    Dim moClsCDSLPromotersDefMasterHelper As ClsCDSLPromotersDefMaster_Helper = Nothing
    ''' <summary>
    ''' Holds the ISIN/firmno rows from the last FillISINLookup. The lookup editor binds to this
    ''' table, and GrVwISINDetails_FocusedColumnChanged searches it to fill FirmNo.
    ''' </summary>
    Dim mtSaveStringStock As System.Data.DataTable = New System.Data.DataTable()
    Public RepoLeGrISIN As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()

    Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it configures grid columns and the menu bar,
        ' which must already exist.
        cfFMSMenu()
    End Sub
    Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        ' The depository is assigned before cfFMSMenu, which chooses the menu, the window title
        ' and the lookup query through GetProperValue and GetSegmentValue.
        AssignCurrentDp(pCurrentDp)
        cfFMSMenu()
    End Sub
    Sub frmAdd() Implements IZensatroOperation.frmAdd
        ' Focuses the firm number box, reloads the ISIN lookup and unbinds the firm grid. Both
        ' FirmNo and ISIN stay editable so new rows can be keyed in.
        Dim lobooleanval As Boolean = chkCboEditFirmNo.Focus
        FillISINLookup()
        grconFirmDetails.DataSource = Nothing
        GrVwISINDetails.Columns("FirmNo").OptionsColumn.AllowEdit = True
        GrVwISINDetails.Columns("ISIN").OptionsColumn.AllowEdit = True

    End Sub

    Sub frmEdit() Implements IZensatroOperation.frmEdit
        chkCboEditFirmNo.Focus()
        FillISINLookup()
        ' In edit mode FirmNo is locked. The ISIN column keeps whatever AllowEdit state it already
        ' had.
        GrVwISINDetails.Columns("FirmNo").OptionsColumn.AllowEdit = False
    End Sub

    Sub frmDelete() Implements IZensatroOperation.frmDelete
        ' Delete takes the same file-and-procedure route as save. The procedure tells the
        ' operations apart by the mCucat value that InsertCDSLPromoterDef passes to it.
        InsertCDSLPromoterDef()
        CommonAfterOperation(grVwFirmDetails)
    End Sub

    Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    Private Sub InsertCDSLPromoterDef()
        ' A blank client code stops here, before any file is written or copied.
        If cTxtClientCode.Text = "" Then
            moCcmTooltip.ShowToolTip(cTxtClientCode, "Please specify ClientCode.", SystemIcons.Information.ToBitmap(), 8, True)
            Exit Sub
        End If

        ' Builds a name such as "CDSLPromoFileKQWERTZUI.IMS". If GetRandomFileName fails it
        ' returns "", and the name becomes "CDSLPromoFile.IMS".
        Dim lcMainFileName As String = "CDSLPromoFile" & GetRandomFileName() & ".IMS"
        Dim objStreamWriter As StreamWriter
        ' Opened with append = False, so an existing file of the same name is overwritten. It is
        ' written in the system default encoding.
        objStreamWriter = New StreamWriter(p_filepath & lcFilePath & lcMainFileName, False, System.Text.Encoding.Default)
        Dim lcStringDetailsStock As String = ""
        Dim strSaver As String = ""


        If GrVwISINDetails.RowCount <> 0 Then
            With GrVwISINDetails

                For intCount = 0 To (.RowCount - 1)

                    ' Each grid row becomes one line of the form "ISIN<Tab>FirmNo". For example,
                    ' ISIN INE000A01010 with firm 12 gives "INE000A01010\t12".
                    lcStringDetailsStock &= .GetRowCellValue(intCount, "ISIN") & ControlChars.Tab
                    lcStringDetailsStock &= .GetRowCellValue(intCount, "FirmNo")


                    objStreamWriter.WriteLine(lcStringDetailsStock)
                    lcStringDetailsStock = ""
                Next

                ' A blank line closes the row block. It is written only when the grid has at least
                ' one row.
                objStreamWriter.WriteLine("")

            End With

        End If
        objStreamWriter.Close()

        Dim targetAddress As String = ""


        ' The file is copied into a segment-specific vault folder. Only the bare file name, not
        ' the folder, is sent to the procedure below.
        If GetSegmentValue() = "NSDL" Then
            targetAddress = ls_NSDL_vault_path & "NSDL Promoters Master\" & lcMainFileName
        Else
            targetAddress = ls_vault_path & "CDSL Promoters Master\" & lcMainFileName
        End If


        FileCopy(p_filepath & lcFilePath & lcMainFileName, targetAddress)


        Dim arrList As New ArrayList


        ' Positional procedure parameters: an empty value, a tab-separated column header, the
        ' operation name in mCucat, "CG<Tab>clientcode", then "FILELOC" plus the file name between
        ' two empty values.
        arrList.Add("")
        arrList.Add("Client Group" & vbTab & "Client Code" & vbTab & "ISIN Code" & vbTab & "Multiplicity")
        arrList.Add(mCucat)
        arrList.Add("CG" & vbTab & cTxtClientCode.Text)
        If GetSegmentValue() = "NSDL" Then
            arrList.Add("")
            arrList.Add("FILELOC" & lcMainFileName)
            arrList.Add("")
        Else
            arrList.Add("")
            arrList.Add("FILELOC" & lcMainFileName)
            arrList.Add("")
        End If
        strSaver = SqlConnectionclass.ExecuteProcedure("CDSLImportFilesPromotersLoad", arrList, mloconApp, p_CLientConnectionType, p_Connection_TimeOut(0), 1)

        ' The reply starts with a two-character status. For "OKSaved", the text after the status
        ' ("Saved") is shown, the form is reset and all data is reloaded. Any other prefix only
        ' shows the remaining text and leaves the form as it is.
        If strSaver.Substring(0, 2) <> "OK" Then
            Dim objResult As DialogResult = XtraMessageBox.Show(strSaver.Substring(2), "Message")
        Else
            XtraMessageBox.Show(strSaver.Substring(2), "Message")
            CommonAfterOperation(Nothing)
            GetAllData()
        End If

    End Sub

    Sub frmSave() Implements IZensatroOperation.frmSave
        ' Acts on the answer recorded by the menu bar. Yes saves through InsertCDSLPromoterDef. No
        ' and Cancel both reset the form without saving.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then

            InsertCDSLPromoterDef()
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then

            CommonAfterOperation(Nothing)

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then

            CommonAfterOperation(Nothing)
        End If
    End Sub

    Sub frmFind() Implements IZensatroOperation.frmFind, Interface_frmFMS.frmFMSFind
        moClsCDSLPromotersDefMasterHelper.GetFind_helper()
    End Sub

    Sub frmBrowse() Implements IZensatroOperation.frmBrowse, Interface_frmFMS.frmFMSBrowse
        moClsCDSLPromotersDefMasterHelper.GetBrowse_Helper()
    End Sub

    Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    ''' <summary>
    ''' After the base reset, the ISIN grid is made read-only. It stays read-only until
    ''' FillISINLookup sets Editable again.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)

        GrVwISINDetails.OptionsBehavior.Editable = False
    End Sub

    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Escape clears the form only in Add or Edit mode. Any other key, or any other mode,
        ' leaves the form untouched, and the base ClearForm is not called.
        If mCucat = "Add" OrElse mCucat = "Edit" Then
            If e.KeyCode = Keys.Escape Then
                MyBase.ClearForm(e, grVwFirmDetails)
                GrVwISINDetails.OptionsBehavior.Editable = False
            End If
        End If
    End Sub

    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        GetDisplayQuery()

    End Sub
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim currentRow As System.Data.DataRow = Me.grVWAllData.GetFocusedDataRow()
        ' The client_code of the focused summary row is used as the firmno value in the FindIndex
        ' filter.
        Dim firmNoStr As String = CStr(currentRow("client_code").ToString())


        FindIndex(String.Format("firmno='{0}'", firmNoStr), Nothing, True, True)

    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' Creates a new helper bound to this form on every call, replacing any earlier one.
        ' cfFMSMenu calls this each time the depository changes.
        moClsCDSLPromotersDefMasterHelper = New ClsCDSLPromotersDefMaster_Helper(Me)
        moClsCDSLPromotersDefMasterHelper.FillDnFillDisplay_Helper()

    End Sub
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moClsCDSLPromotersDefMasterHelper.GetDisplayrecord()

    End Function
    Public Function GetRandomFileName() As String
        Try
            Dim ObjRandom As System.Random, i As Integer
            Dim Result As String = ""

            'Create new object to generate random numbers 
            ObjRandom = New System.Random()

            ' Builds nine letters. Int(26 * NextDouble() + 65) falls between 65 and 90, so each
            ' character is A–Z. For example, NextDouble 0.5 gives 78, which is "N".
            For i = 0 To 8
                Result &= Chr(Int(26 * ObjRandom.NextDouble() + 65))
            Next i

            Return Result
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Uploads a file that already exists under p_filepath &amp; lcFilePath to p_ftppath with the
    ''' same name. The whole file is read into memory and written to the request stream in one call.
    ''' </summary>
    Private Sub FTPUsingNewLogic(ByVal FTPFileName As String)
        Dim lcExcCom As String = ""
        If GetSegmentValue() = "NSDL" Then
            lcExcCom = "NSDLFTPFILE:password=<PASSWORD>"
        Else
            lcExcCom = "CDSLFTPFILE:password=<PASSWORD>"
        End If

        Dim username As String = "<FTP_USER>"
        Dim pwd As String = "<FTP_PASSWORD>"
        Dim tempupload As String = String.Format("{0}:{1}", username, pwd)

        Dim request As FtpWebRequest
        request = FtpWebRequest.Create(Trim(p_ftppath) & Trim(FTPFileName))
        request.Credentials = New NetworkCredential(username, pwd)
        request.Method = WebRequestMethods.Ftp.UploadFile
        request.Proxy = Nothing
        Dim localFile As Byte() = File.ReadAllBytes(p_filepath & lcFilePath & FTPFileName)
        Dim reqstream As Stream = request.GetRequestStream()
        reqstream.Write(localFile, 0, localFile.Length)
        reqstream.Close()
        reqstream.Dispose()

    End Sub

    Private Sub cfFMSMenu()
        ' The menu parent and the caption suffix come from GetProperValue's CDSL or NSDL choice.
        ' FillDNFillDisplay must come before any display call because it creates the helper.
        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, msNewFMSMenu.mnuCDSLPromotersMast, msNewFMSMenu.mnuNSDLPromotersMaster)
        FillDNFillDisplay()

        FillISINLookup()


        Text = GetProperValue(Nothing, "(CDSL)", "(NSDL)")
    End Sub

    Public Sub DisplayRecord(Optional ByVal lnStr As String = Nothing, Optional pFirmNo As String = Nothing)

        Dim PfirmNoLocal = pFirmNo
        Dim lcQueryString As String = ""
        Dim lcWhere As String = ""
        Dim lcExcState As String = ""
        ' In crypt mode the helper's query arrives encrypted. It is decrypted and cut at
        ' p_crypt_Tilda, which drops its old random suffix, so that filters can be appended before
        ' it is encrypted again further down.
        lcQueryString = lcQueryString + moClsCDSLPromotersDefMasterHelper.GetDisplayrecord()
        If mcApplicationDBMode = DBMode_Crypt Then
            lcQueryString = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQueryString, "GBP")
            Dim parts As String() = Split(lcQueryString, p_crypt_Tilda, , CompareMethod.Text)
            lcQueryString = parts(0) & ""
        End If
        Dim datatable As New System.Data.DataTable
        ' lnStr is used as a row index into moDataTable. The display query is narrowed to that
        ' row's firmno, client_code and ISIN, with single quotes doubled.
        If moDataTable.Rows.Count > 0 Then
            lcQueryString = lcQueryString & "  And FirmNo='" & moDataTable.Rows(lnStr)("firmno").ToString.Replace("'", "''") & "'"
            lcQueryString = lcQueryString & "  And Client_code='" & moDataTable.Rows(lnStr)("client_code").ToString.Replace("'", "''") & "'"
            lcQueryString = lcQueryString & "  And ISIN='" & moDataTable.Rows(lnStr)("ISIN").ToString.Replace("'", "''") & "'"
        End If
        ' This is the same ISIN lookup query as in FillISINLookup. For the BSE segment it joins on
        ' Tmark_ac only; for NSDL it also requires Demataccno to equal Tmark_ac.
        lcWhere &= " Select distinct  isnull(i.Isin,'') ISIN,I.firmno,'FALSE' AS [Select] from cdsl_iinmst_vw I  inner join CDSL_Clientmst_VW c on   i.firmno=c.firmno and " & IIf(GetSegmentValue() = "BSE", " c.Tmark_ac  = '" & GetSegmentValue(), " isnull(i.Demataccno,'')= c.Tmark_ac and   c.Tmark_ac  = '" & GetSegmentValue()) & "'   "

        If moDataTable.Rows.Count > 0 Then
            lcWhere = lcWhere & " And client_code = '" & moDataTable.Rows(lnStr)("client_code").ToString.Replace("'", "''") & "'"
        End If

        ' Calling the Query from the function Returns the Datatable Contatining Result of the query generated by function
        If mcApplicationDBMode = DBMode_Crypt Then
            ' Before encryption, each query gets p_crypt_Tilda plus a fresh Rnd value appended.
            ' This mirrors the tilde split applied after decryption above.
            Cryptlckrandom = Rnd()
            lcWhere = lcWhere & p_crypt_Tilda & Cryptlckrandom
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcWhere)
            lcWhere = CCMService.Common.CommonCryptoEngine.EncryptSql(lcWhere, "EUR")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcWhere)
        End If
        datatable = SqlConnectionclass.FillRecordset(lcWhere, mloconApp, p_CLientConnectionType, p_Connection_TimeOut(0), lcExcState, mcApplicationDBMode)

        Dim dtDisplay1 As New System.Data.DataTable
        If mcApplicationDBMode = DBMode_Crypt Then
            Cryptlckrandom = Rnd()
            lcQueryString = lcQueryString & p_crypt_Tilda & Cryptlckrandom
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcQueryString)
            lcQueryString = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQueryString, "EUR")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcQueryString)
        End If
        dtDisplay1 = SqlConnectionclass.FillRecordset(lcQueryString, mloconApp, p_CLientConnectionType, p_Connection_TimeOut(0), lcExcState, mcApplicationDBMode)
        Dim selectnewrow As Integer = 0

        ' selectnewrow becomes the index of the first display row whose firmno equals pFirmNo. It
        ' stays 0 when pFirmNo is Nothing or has no match.
        If PfirmNoLocal IsNot Nothing Then
            Dim matchedRows = (From row In dtDisplay1.Rows.Cast(Of Object)() Where row.Item("firmno") = PfirmNoLocal Select row).ToList()
            If matchedRows.Count > 0 Then
                selectnewrow = dtDisplay1.Rows.IndexOf(matchedRows(0))
            End If
        End If

        If dtDisplay1.Rows.Count > 0 Then
            ' The header fields always come from row 0. Only the DP details use the row matched to
            ' pFirmNo.
            chkCboEditFirmNo.Text = dtDisplay1.Rows(0)("firmno").ToString


            cTxtClientCode.Text = dtDisplay1.Rows(0)("client_code").ToString
            cTxtClientName.Text = dtDisplay1.Rows(0)("clientname").ToString
            chkCboEditFirmNo.Text = dtDisplay1.Rows(0)("firmno").ToString
            FillAndSetDpDetails(dtDisplay1.Rows(selectnewrow)("firmno"))
            SetSelect(dtDisplay1, grVwFirmDetails)
            grVwFirmDetails.RefreshData()


        End If
        If PfirmNoLocal IsNot Nothing Then
            FocusProperRow(PfirmNoLocal, grVwFirmDetails)
        End If

        If datatable.Rows.Count > 0 Then
            ' With no source rows, only the first lookup row is copied into a new ISIN/FirmNo
            ' table for the grid. Otherwise the grid binds the full lookup result.
            If moDataTable.Rows.Count = 0 Then
                Dim myTable As System.Data.DataTable = New System.Data.DataTable()
                Dim dc3, dc4 As Data.DataColumn
                dc3 = myTable.Columns.Add("ISIN")
                dc4 = myTable.Columns.Add("FirmNo")
                Dim dr2 As Data.DataRow = myTable.Rows.Add(New Object() {datatable.Rows(0)("ISIN").ToString, datatable.Rows(0)("FirmNo").ToString})
                GrConISINDetails.DataSource = myTable
                myTable.Dispose()
            Else
                GrConISINDetails.DataSource = datatable
            End If
        End If

    End Sub

    Private Function GetSegmentValue() As String
        ' Returns "BSE" or "NSDL" through GetProperValue. Every segment branch in this form tests
        ' against these two strings.
        Return GetProperValue("", "BSE", "NSDL")
    End Function
    Private Sub PromoterEditddFIrm()

        Dim lcExcState As String = ""
        Dim lcQueryString As String = ""
        Dim lcWhere As String = ""
        Dim datatable As New System.Data.DataTable
        Dim datatable2 As New System.Data.DataTable
        Dim frmcommosearch As New frmCommonSearch
        gcSearchHelpLimit = ""
        'For Idtt
        Dim SearchSql As String = ""
        ' Finds client names for CDSL-type accounts of the current segment. The client code is
        ' taken from the firm number box.
        SearchSql &= " SELECT distinct ClientName,client_code FROM  cdsl_clientmst_vw c  "
        If GetSegmentValue() = "NSDL" Then
            SearchSql = SearchSql & " Where (comp_code = '" & GetSegmentValue() & " ' or  tmark = '" & GetSegmentValue() & "') "
            SearchSql &= " and tmark_dp_type2 ='CDSL'"
            SearchSql = SearchSql & " and Client_code ='" & chkCboEditFirmNo.Text.Replace("'", "''") & "'"
        Else
            SearchSql = SearchSql & " Where (comp_code ='" & GetSegmentValue() & " ' or   tmark = '" & GetSegmentValue() & "')  "
            SearchSql &= " and tmark_dp_type2 ='CDSL'"
            SearchSql = SearchSql & " and Client_code ='" & chkCboEditFirmNo.Text.Replace("'", "''") & "'"
        End If
        With frmcommosearch
            .pcSearchFormCap = "Search CL A/C Code and Name"
            .SearchFiledsList = "Client Code,Client Name"
            .SearchSQL = SearchSql
            .ShowDialog(Me)
        End With

        Dim nameArray2 As String()
        ' The search dialog returns fields joined by p_Delm: client code first, then client name.
        ' An empty return leaves both text boxes unchanged.
        nameArray2 = Split(frmcommosearch.pcSearchRetString, p_Delm, , CompareMethod.Text)
        If frmcommosearch.pcSearchRetString <> "" Then
            cTxtClientCode.Text = nameArray2(0)
            cTxtClientName.Text = nameArray2(1)
        End If

    End Sub
    Private Sub FillISINLookup()
        Dim lcQueryString As String = ""
        Dim lcExcState As String = ""
        lcQueryString = " Select distinct  isnull(i.Isin,'') ISIN,I.firmno,'FALSE' AS [Select] from cdsl_iinmst_vw I  inner join CDSL_Clientmst_VW c on   i.firmno=c.firmno and " & IIf(GetSegmentValue() = "BSE", " c.Tmark_ac  = '" & GetSegmentValue() & "'  ", " isnull(i.Demataccno,'')= c.Tmark_ac and   c.Tmark_ac  = '" & GetSegmentValue() & "'   ")

        If mcApplicationDBMode = DBMode_Crypt Then
            Cryptlckrandom = Rnd()
            lcQueryString = lcQueryString & p_crypt_Tilda & Cryptlckrandom
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcQueryString)
            lcQueryString = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQueryString, "EUR")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcQueryString)
        End If

        ' Rebinds the lookup to fresh data on every call. FillISINLookup runs at construction, in
        ' frmAdd and in frmEdit, and it also makes the ISIN grid editable again.
        mtSaveStringStock = SqlConnectionclass.FillRecordset(lcQueryString, mloconApp, p_CLientConnectionType, p_Connection_TimeOut(0), lcExcState, mcApplicationDBMode)

        With RepositoryItemSearchLookUpEdit1
            .DataSource = Nothing
            .DataSource = mtSaveStringStock
            .DisplayMember = "ISIN"
            .ValueMember = "ISIN"
            .ImmediatePopup = True
            .PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Default
            .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .ShowPopupShadow = False
            .PopupSizeable = False
        End With
        GrConISINDetails.RepositoryItems.Add(RepositoryItemSearchLookUpEdit1)

        GrVwISINDetails.Columns("ISIN").ColumnEdit = RepositoryItemSearchLookUpEdit1
        GrVwISINDetails.OptionsBehavior.Editable = True
    End Sub

    Private Sub chkCboEditFirmNo_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCboEditFirmNo.KeyDown
        If e.KeyCode = Keys.Space Then
            chkCboEditFirmNo.ShowPopup()
        End If
    End Sub

    Private Sub cTxtClientCode_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtClientCode.EditValueChanged
        Dim lobooleanval As Boolean = GrConISINDetails.Focus()
    End Sub

    Private Sub GrVwISINDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles GrVwISINDetails.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on a row with both ISIN and FirmNo empty only shows a hint. Otherwise a new
            ' row is appended, except in View mode.
            If GrVwISINDetails.GetFocusedRowCellValue("ISIN").ToString = "" And GrVwISINDetails.GetFocusedRowCellValue("FirmNo").ToString = "" Then
                moCcmTooltip.ShowToolTip("Please fill the code", GrVwISINDetails, GrVwISINDetails.FocusedRowHandle.ToString, GrVwISINDetails.Columns("ISIN"), SystemIcons.Exclamation.ToBitmap())
                Exit Sub
            ElseIf mCucat <> "View" Then
                GrVwISINDetails.AddNewRow()
            End If
        End If

        If e.KeyCode = Keys.Delete Then
            ' Delete removes every selected row, and only after the user confirms.
            If XtraMessageBox.Show("Do You Want to Delete the Row?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                GrVwISINDetails.DeleteSelectedRows()
            End If
        End If
    End Sub

    Private Sub cTxtClientCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTxtClientCode.KeyDown
        If e.KeyCode = Keys.F2 Then
            PromoterEditddFIrm()
        End If

    End Sub

    Private Sub chkCboEditFirmNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkCboEditFirmNo.Validating
        ' A blank firm number blocks leaving the box, except in View mode.
        If chkCboEditFirmNo.Text = "" And mCucat <> "View" Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Please Fill Firm No.", SystemIcons.Exclamation.ToBitmap(), 8, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtClientCode.Validating
        Dim lcQueryString As String = ""
        Dim lcExcState As String = ""
        Dim datatable As New System.Data.DataTable
        If cTxtClientCode.Text = "" Then
            moCcmTooltip.ShowToolTip(cTxtClientCode, "Please Fill Client Code.", SystemIcons.Exclamation.ToBitmap(), 8, True)
            e.Cancel = True
        Else
            ' Checks that the client code exists in the current segment, using the same BSE/NSDL
            ' split as the lookup query. On a match, the client name is filled in.
            lcQueryString = " select     Distinct  clientname  from cdsl_clientmst_vw where " & IIf(GetSegmentValue() = "BSE", " Tmark_ac  = '" & GetSegmentValue(), " isnull(demataccno,'')= Tmark_ac and Tmark_ac  = '" & GetSegmentValue()) & "' and Client_code='" & cTxtClientCode.Text.Replace("'", "''") & "'"
            If mcApplicationDBMode = DBMode_Crypt Then
                Cryptlckrandom = Rnd()
                lcQueryString = lcQueryString & p_crypt_Tilda & Cryptlckrandom
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcQueryString)
                lcQueryString = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQueryString, "EUR")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Data readed: " & lcQueryString)
            End If
            datatable = SqlConnectionclass.FillRecordset(lcQueryString, mloconApp, p_CLientConnectionType, p_Connection_TimeOut(0), lcExcState, mcApplicationDBMode)
            If datatable.Rows.Count = 0 Then
                moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Invalid Client Code.", SystemIcons.Exclamation.ToBitmap(), 8, True)
                ' Cancelling keeps the focus in the client code box. The hint is attached to the
                ' firm number box.
                e.Cancel = True
            Else
                cTxtClientName.Text = datatable.Rows(0)("clientname").ToString
            End If
        End If
    End Sub

    Private Sub GrVwISINDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GrVwISINDetails.FocusedColumnChanged

        If mtSaveStringStock.Rows.Count > 0 Then

            If GrVwISINDetails.RowCount.ToString <> "0" Then
                ' When the focus moves between columns, the focused row's ISIN is looked up in
                ' mtSaveStringStock. The FirmNo of the first match is written into the row. If
                ' nothing matches, FirmNo is set to Nothing.
                If GrVwISINDetails.GetFocusedRowCellValue("ISIN").ToString = Nothing Then
                    Exit Sub
                Else
                    Dim firmnovalue As String = ""
                    Dim lcastrDatQuery = From rowSelect As DataRow In mtSaveStringStock.Rows
                                         Where rowSelect("ISIN") = GrVwISINDetails.GetFocusedRowCellValue("ISIN")
                                         Select rowSelect("FirmNo")
                    firmnovalue = lcastrDatQuery.FirstOrDefault
                    GrVwISINDetails.SetFocusedRowCellValue("FirmNo", firmnovalue)
                End If
            End If
        End If
    End Sub

    Public Sub AssignRequiredDp() Implements IOperationRole.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me)
    End Sub

    Public Sub ChangeCurrentDp() Implements IOperationRole.ChangeCurrentDp

        ' Reruns cfFMSMenu, which creates a new helper, reloads the ISIN lookup and retitles the
        ' form for the new depository.
        cfFMSMenu()
    End Sub
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Returns a role only for CDSL or NSDL. Any other depository gives Nothing.
        If CurrentDp = CCMDPBase.Depository.CDSL Then
            Return (New CCMRole("3369", "2048", "2391", Me))
        ElseIf CurrentDp = CCMDPBase.Depository.NSDL Then
            Return (New CCMRole("3440", "5216", "5217", Me))
        Else
            Return Nothing
        End If
    End Function
End Class
