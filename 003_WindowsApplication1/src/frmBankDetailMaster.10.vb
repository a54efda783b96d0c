' Loads a client's mutual-fund and CDSL bank details into this form and fills three lookup editors
' with their choice lists. Each loader asks clsClientMaster for rows for the client code in
' ctxtclientcode and turns the returned string into a DataTable with Fillstrdtset over
' strConnection. It then copies only the first row into the editors. The HandleCreated handlers
' load their lists through clsMasterLookup only while the editor has no data source. The CDSL
' loader also runs a penny-drop lookup through the clientlevel connection and ekyc data when
' UCC_CODE is empty. Option Compare Text makes string comparisons here case-insensitive, so "wc"
' passes the "WC" check.
Option Compare Text

Imports TORVEDOR

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Local Variables"
#Region "MFbank var"

    ''' <summary>
    ''' Set as the editor of the MF grid's AS_RECORD_STATUS column each time call_Bankdet rebuilds
    ''' the columns.
    ''' </summary>
    Dim rpIMFBank As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    ''' <summary>
    ''' Assigned to the grid column whose name is the empty string in call_Bankdet.
    ''' </summary>
    Dim rpIRMFBankpoaflag As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    ''' <summary>
    ''' Editor for the CODE_SUB_TYPE grid column; declared Friend, unlike its two neighbours, so
    ''' code elsewhere in the assembly can reach it.
    ''' </summary>
    Friend rpIMFBankactype As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Passed unchanged as the rights argument of getLDBankdetails.
    ''' </summary>
    Private sRights As String

#End Region

    ''' <summary>
    ''' Must be set before either loader runs; if it is Nothing, the call throws and
    ''' common_error_handling receives the error.
    ''' </summary>
    Dim oclsclientmaster As clsClientMaster
    ''' <summary>
    ''' Supplies the lookup lists for the HandleCreated handlers; the same Nothing rule applies
    ''' there.
    ''' </summary>
    Dim omasterlookup As clsMasterLookup

    ''' <summary>
    ''' Opens the connection checked against "WC" and is passed into the penny-drop query.
    ''' </summary>
    Dim clsClientole As clientlevel.Cliole
    Dim clsekyc As ekyc.ekycdata

#End Region
#Region "Bank Det related subs"
    ''' <summary>
    ''' Rebuilds the MF bank grid and fills the detail editors from the first row returned for the
    ''' client. flg is sent as a string together with mode 3 and sRights.
    ''' </summary>
    Private Sub call_Bankdet(ByVal flg As Integer)
        Dim dtldbank As New DataTable
        Dim strldbank As String = ""

        ' Unbinding first keeps old rows off screen while columns are re-added; if the query then
        ' fails, the grid stays unbound.
        grConMFBankDetails.DataSource = Nothing

        AddGridColumn("", dbname, "")
        AddGridColumn("", dbname, "")
        AddGridColumn("", dbname, "")
        AddGridColumn("", "", "")
        ' Column editors are attached before any data is bound, so the first display already uses
        ' the lookups.
        grvwMFBankDetails.Columns(CommonBook.AS_RECORD_STATUS).ColumnEdit = rpIMFBank
        grvwMFBankDetails.Columns("").ColumnEdit = rpIRMFBankpoaflag
        grvwMFBankDetails.Columns(CommonBook.CODE_SUB_TYPE).ColumnEdit = rpIMFBankactype
        FormatMFBankGrid()
        Try
            ' The editors are blanked only after this query and Fillstrdtset succeed, so on an
            ' exception they keep the previous client's values.
            strldbank = oclsclientmaster.getLDBankdetails(GetAxis_data, 3, ctxtclientcode.Text, CStr(flg), sRights, strConnection)
            dtldbank = Fillstrdtset(strldbank, strConnection)
            ' The grid and editors are filled only when rows come back. The editors are blanked
            ' first, so an empty result leaves them empty.
            leMFBankName.EditValue = ""
            leMFBankName.Text = ""
            leMFbankactype.EditValue = ""
            leMFbankactype.Text = ""
            leMFbankpoaflag.EditValue = ""
            leMFbankpoaflag.Text = ""
            leMFproddesc.EditValue = Nothing
            leMFbankdefaultmode.EditValue = ""
            leMFbankdefaultmode.Text = ""
            ctxtMFbankacno.Text = ""
            ctxtMFbrcode.Text = ""
            ctxtMFbankmicr.Text = ""
            ctxtldmfbankupiid.Text = ""
            lemupiopt.EditValue = ""
            lemupiopt.Text = ""
            If dtldbank.Rows.Count > 0 Then
                ' The grid is bound to the table's DefaultView and made read-only; the reads below
                ' use grid row handle 0, so they take the first row as the grid orders it.
                grConMFBankDetails.DataSource = dtldbank.DefaultView
                grvwMFBankDetails.OptionsBehavior.Editable = False

                ' EditValue and Text come from different columns, FUND_BANK_NAME and
                ' AS_RECORD_STATUS, so the stored value and the shown text can differ.
                leMFBankName.EditValue = grvwMFBankDetails.GetRowCellValue(0, CommonBook.FUND_BANK_NAME).ToString
                leMFBankName.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.AS_RECORD_STATUS).ToString


                leMFbankactype.EditValue = grvwMFBankDetails.GetRowCellValue(0, CommonBook.CCM_LD_CHQ_PY_PR).ToString
                leMFbankactype.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.CCM_LD_CHQ_PY_PR).ToString

                leMFbankpoaflag.EditValue = grvwMFBankDetails.GetRowCellValue(0, CommonBook.CCM_DATA_FLAG).ToString
                leMFbankpoaflag.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.CCM_DATA_FLAG).ToString


                ' The raw cell value is assigned without ToString, so a DBNull passes through as
                ' is; the ToString reads turn DBNull into an empty string.
                leMFproddesc.EditValue = grvwMFBankDetails.GetRowCellValue(0, CommonBook.ISIN_CODE)

                leMFbankdefaultmode.EditValue = grvwMFBankDetails.GetRowCellValue(0, CommonBook.DEFAULT_MODE).ToString.Trim
                leMFbankdefaultmode.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.DEFAULT_MODE).ToString.Trim

                ctxtMFbankacno.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.AC_NO).ToString

                ctxtMFbrcode.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.CCM_PY_BK_NM).ToString
                ctxtMFbankmicr.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.IFSC).ToString
                Call grvwMFBankDetails.GetRowCellValue(0, CommonBook.BANK_CODE).ToString.Trim()

                ctxtldmfbankupiid.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.UPI_HANDLE)
                lemupiopt.EditValue = grvwMFBankDetails.GetRowCellValue(0, CommonBook.CODE_SUB_TYPE).ToString
                lemupiopt.Text = grvwMFBankDetails.GetRowCellValue(0, CommonBook.CODE_SUB_TYPE).ToString
            End If

        Catch ex As Exception
            common_error_handling(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the POA-flag lookup once, when its window handle is created; the DataSource check
    ''' stops a recreated handle from reloading the list or adding the column twice.
    ''' </summary>
    Private Sub Bank07Editor_ActivatedLookup(sender As Object, e As EventArgs) Handles leldbankpoaflag.HandleCreated

        Dim strpoa As String = ""
        Dim strAccountType As String = ""
        Try
            If leldbankpoaflag.Properties.DataSource Is Nothing Then
                strpoa = omasterlookup.getComboYesNo(GetAxis_data, 1, CommonBook.CCM_DATA_FLAG, strConnection)

                Dim dtbankname As DataTable = Fillstrdtset(strpoa, strConnection)

                Dim repositoryItemLookUpEdit = leldbankpoaflag.Properties
                repositoryItemLookUpEdit.DataSource = dtbankname.DefaultView
                repositoryItemLookUpEdit.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CommonBook.CCM_DATA_FLAG, 8, CommonBook.POA))
                ' Display and value use the same column, so the stored value equals the shown flag
                ' text.
                repositoryItemLookUpEdit.DisplayMember = CommonBook.CCM_DATA_FLAG
                repositoryItemLookUpEdit.ValueMember = CommonBook.CCM_DATA_FLAG
                repositoryItemLookUpEdit.ShowPopupShadow = False
                repositoryItemLookUpEdit.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Clearing the local reference only drops the variable; the settings above stay on
                ' the editor.
                repositoryItemLookUpEdit = Nothing
            End If
        Catch ex As Exception
            common_error_handling(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the default-mode list with mode 4 and an empty filter the first time the editor's
    ''' handle is created.
    ''' </summary>
    Private Sub Bank07defaultmode_ActivatedLookup(sender As Object, e As EventArgs) Handles leldbankdefaultmode.HandleCreated

        Dim strdefmedlookupstr As String = ""
        Dim strAccountType As String = ""
        Try
            If leldbankdefaultmode.Properties.DataSource Is Nothing Then
                strdefmedlookupstr = omasterlookup.getLDbanklookup(GetAxis_data, 4, "", strConnection)
                Dim dtbankname As DataTable = Fillstrdtset(strdefmedlookupstr, strConnection)

                leldbankdefaultmode.Properties.DataSource = dtbankname.DefaultView

                With leldbankdefaultmode.Properties
                    ' The column is added only when none exists, which guards against duplicates
                    ' even if the data source is reset.
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CommonBook.DEFAULT_MODE, 20, CommonBook.MODE))
                    End If
                    .ValueMember = CommonBook.DEFAULT_MODE
                    .DisplayMember = CommonBook.DEFAULT_MODE
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Space closes the open popup, so the keyboard can confirm a choice.
                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            common_error_handling(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the account types once; users pick from the list and cannot type, because the text box
    ''' is hidden.
    ''' </summary>
    Private Sub BankactypeEditor_ActivatedLookup(sender As Object, e As EventArgs) Handles leAcType.HandleCreated

        Dim strBankactype As String = ""
        Dim strAccountType As String = ""
        Try
            If leAcType.Properties.DataSource Is Nothing Then
                strBankactype = omasterlookup.getAccounttype(GetAxis_data, 1, strConnection)

                Dim dtbankactype As DataTable = Fillstrdtset(strBankactype, strConnection)

                leAcType.Properties.DataSource = dtbankactype.DefaultView

                With leAcType.Properties
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CommonBook.ACCT_DESCRIP, 20, CommonBook.ACTYPE))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CommonBook.CODE_CODE, 10, CommonBook.CASH_CHQ_UTR_FLAG))

                    .DisplayMember = CommonBook.ACCT_DESCRIP
                    ' The hidden CODE_CODE column is what gets stored, while ACCT_DESCRIP is
                    ' shown; e.g. choosing a description stores its code.
                    .ValueMember = CommonBook.CODE_CODE
                    .Columns(CommonBook.CODE_CODE).Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            common_error_handling(ex, Me)
        End Try

    End Sub
#End Region
#Region "cdsl Bankdetail section"
    ''' <summary>
    ''' Unlike call_Bankdet, this clears the fields before the query, so a failed query leaves them
    ''' blank. It reads straight from the DataTable, not through a grid.
    ''' </summary>
    Private Sub callcdsl_Bankdet(ByVal flg As Integer)
        Dim dtcdsl As New DataTable
        Dim strcdsl As String = ""

        Try
            lblcdslBankName.Text = ""
            ctxtcdslBankMICR.Text = ""
            lecdslBankactype.EditValue = ""
            lecdslBankactype.Text = ""
            ctxtcdsldivflag.Text = ""
            ctxtcdslInstruction.Text = ""
            ctxtcdslIFSC.Text = ""
            ctxtcdslID.Text = ""
            ctxtcdslacno.Text = ""
            lecdslcurrency.EditValue = ""
            lecdslcurrency.Text = ""
            lblcdslBankName.Text = ""

            strcdsl = oclsclientmaster.getcdslclientdetails(GetAxis_data, 3, ctxtclientcode.Text, CStr(flg), strConnection)
            dtcdsl = Fillstrdtset(strcdsl, strConnection)
            If dtcdsl.Rows.Count > 0 Then
                ctxtcdslBankMICR.Text = dtcdsl.Rows(0)(CommonBook.CDS_RDSL_BNK_MICR).ToString
                ' A DBNull account type becomes 0 instead of an empty string; the display text
                ' comes from ACTYPE_CHA_NS.
                lecdslBankactype.EditValue = IIf(IsDBNull(dtcdsl.Rows(0)("ld_cheque_py_pr")), 0, dtcdsl.Rows(0)("ld_cheque_py_pr"))
                lecdslBankactype.Text = dtcdsl.Rows(0)(CommonBook.ACTYPE_CHA_NS).ToString.Trim
                ctxtcdsldivflag.Text = dtcdsl.Rows(0)(CommonBook.DIVIDEND_PRIORITY).ToString
                ctxtcdslInstruction.Text = dtcdsl.Rows(0)(CommonBook.CDS_DIVIDEND_INSTRUCTION).ToString
                ctxtcdslIFSC.Text = dtcdsl.Rows(0)(CommonBook.DPID_CODE).ToString
                ctxtcdslID.Text = dtcdsl.Rows(0)(CommonBook.CCM_ID).ToString
                ctxtcdslacno.Text = dtcdsl.Rows(0)(CommonBook.AC_NO).ToString
                ' The currency value and its text come from different columns, CURRENCY and
                ' CODE_CODE.
                lecdslcurrency.EditValue = dtcdsl.Rows(0)(CommonBook.CURRENCY).ToString.Trim
                lecdslcurrency.Text = dtcdsl.Rows(0)(CommonBook.CODE_CODE).ToString.Trim
                lblcdslBankName.Text = dtcdsl.Rows(0)(CommonBook.CDS_RDSL_BNK_NM).ToString
            End If
            ' Penny-drop controls are shown and cleared only when UCC_CODE is empty; otherwise the
            ' branch below hides them.
            If UCC_CODE = "" Then
                btncdslverify.Visible = True
                ctxtpennydrop.Visible = True
                ctxtcdslpennyname.Visible = True
                ddatepennydrop.Visible = True
                lblcdslpeny.Visible = True
                lblcdslname.Visible = True
                ctxtpennydrop.Text = ""
                ctxtcdslpennyname.Text = ""
                ddatepennydrop.Text = ""
                Dim clientConnectionString As Object = ldconnectionstring()
                ' The result string is used only for its first two characters in the check below.
                Dim clientConnection As String = clsClientole.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                ' The penny-drop lookup runs only when the connection result starts with "WC". Any
                ' other result shows a message and leaves the sub. The penny-drop controls stay
                ' visible but are left blank.
                If clientConnection.Substring(0, 2) <> "WC" Then
                    ' Exit Sub skips the penny-drop query. A result shorter than two characters
                    ' makes Substring throw, so common_error_handling runs instead of this
                    ' message.
                    MsgBox("UCC is Down Please Try after sometime")
                    Exit Sub
                End If
                ' The lookup uses the account number and IFSC boxes filled above, so it has to run
                ' after them. The penny-drop fields are blanked above. When no row comes
                ' back, they stay empty.
                Dim dttable As DataTable = clsekyc.getPennydropcount(clsClientole, ctxtcdslacno.Text.Trim, ctxtcdslIFSC.Text.Trim, True, "")
                ' Only the first returned row is used, for the response, the name held by the bank
                ' and the last verification date.
                If dttable.Rows.Count > 0 Then
                    ctxtpennydrop.Text = dttable.Rows(0)("RESPONSE").ToString.Trim

                    ctxtcdslpennyname.Text = dttable.Rows(0)("NAME_AS_PER_BANK").ToString.Trim

                    ddatepennydrop.Text = dttable.Rows(0)("LAST_VERIFIED_DATE").ToString.Trim

                End If
            Else
                ' Hides the penny-drop controls, including lblcdslpennyname, which the other
                ' branch does not touch.
                btncdslverify.Visible = False
                ctxtpennydrop.Visible = False
                ctxtcdslpennyname.Visible = False
                ddatepennydrop.Visible = False
                lblcdslpeny.Visible = False
                lblcdslpennyname.Visible = False
                lblcdslname.Visible = False
            End If
        Catch ex As Exception
            ' Any exception in the blanking, the query or the penny-drop step ends here, leaving
            ' the fields set so far as they are.
            common_error_handling(ex, Me)
        End Try

    End Sub



#End Region

End Class
