' Builds the drop-down editors used by grid columns on the CDSL details control, choosing which
' one to build from a key string passed by the caller. Most keys run one SQL query, send it
' through DBDAL.GetDataWithTarans, bind the returned rows to a DevExpress repository item and, for
' several keys, attach that item to a fixed column index of a grid on loUsrCDSLDetails. When
' gsDBType is empty, each query is given a random suffix and encrypted before it is sent. The
' HOLDER key is the exception: it builds its list in memory from which holder name boxes are
' filled in. Option Compare Text makes string comparison case-insensitive in this file, so the
' Select Case matches "ric" or "Ric" as well as "RIC".
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmcdslholdermove
    ''' <summary>
    ''' Only Repositoryname picks the branch and only the two risk-code branches read lcfirmcode; a
    ''' key that matches no Case does nothing beyond the two settings on RepositoryItemLookUpEdit1,
    ''' which run on every call.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String, Optional ByRef lcstr As String = "")
        Dim loDataTable As DataTable
        Dim lsSQL$ = ""
        Dim lcUniqueValue$ = ""
        Dim lsRegionCode$ = ""
        Dim lnresult As Integer = 0

        ' Space closes the popup and the hidden text box means a value can only be picked from the
        ' list, not typed; the branches below repeat this pattern for their own editors.
        RepositoryItemLookUpEdit1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        RepositoryItemLookUpEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

        Dim repositoryItemGridLookUpEdit As New RepositoryItemGridLookUpEdit
        Dim repositoryItemGridLookUpEditFolio As New RepositoryItemGridLookUpEdit
        Dim repositoryItemGridLookUpEditmultiplefolio As New RepositoryItemGridLookUpEdit

        Try
            Select Case Repositoryname
                ' The data source is cleared before querying, so an empty or failed result leaves
                ' this editor with no list rather than a stale one.
                Case Is = "RIC"
                    loDataTable = Nothing
                    RepositoryItemGridLookUpEditRIC.DataSource = Nothing
                    lsSQL = ""
                    ' The query returns the raw RIC and a RIC_ISIN column built with the ||
                    ' concatenation operator; only CU_DPC_RIC is bound below, as both the display
                    ' and the stored value.
                    lsSQL = lsSQL + ComNewLine + "SELECT CU_DPC_RIC,CU_DPC_RIC||' '||CU_DPC_ISIN RIC_ISIN  from CDSL_UCF_MST"
                    ' With gsDBType empty, "@#" plus a Rnd value (a Single in the range 0 to below
                    ' 1, such as 0.7055475) is appended, the plain text is logged, then
                    ' CommonCryptoEngine.EncryptSql with "Qrystr" replaces it and the encrypted
                    ' text is logged; gsUniqueValue is global, so it keeps the last suffix used by
                    ' any branch.
                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    ' lcUniqueValue starts as an empty string and is passed on as it stands; the
                    ' data layer receives either the encrypted string or plain SQL, depending on
                    ' the branch above.
                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    ' A Nothing result or zero rows skips the binding and the column assignment,
                    ' so the grid column keeps whatever editor it had before.
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemGridLookUpEditRIC

                                ' Binding the DefaultView rather than the table means any sort or
                                ' filter later set on that view shows up in the popup.
                                .DataSource = loDataTable.DefaultView

                                .DisplayMember = "CU_DPC_RIC"
                                .ValueMember = "CU_DPC_RIC"
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                            End With
                            ' Column index 4 is positional, so inserting or reordering columns in
                            ' grvwcdsldividendbankdetails would attach this editor to the wrong
                            ' column.
                            loUsrCDSLDetails.grvwcdsldividendbankdetails.Columns.Item(4).ColumnEdit = RepositoryItemGridLookUpEditRIC
                        End If
                    End If
                    loDataTable = Nothing
                ' Same query as RIC, but bound to a separate editor on column 8, so the two
                ' columns get their own data source and settings.
                Case Is = "HOLDERCUSTODIANRIC"
                    loDataTable = Nothing
                    RepositoryItemLookUpEditcustodianric.DataSource = Nothing
                    lsSQL = ""
                    lsSQL = lsSQL + ComNewLine + "SELECT CU_DPC_RIC,CU_DPC_RIC||' '||CU_DPC_ISIN RIC_ISIN  from CDSL_UCF_MST"
                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemLookUpEditcustodianric

                                .DataSource = loDataTable.DefaultView

                                .DisplayMember = "CU_DPC_RIC"
                                .ValueMember = "CU_DPC_RIC"
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                            End With
                            loUsrCDSLDetails.grvwcdsldividendbankdetails.Columns.Item(8).ColumnEdit = RepositoryItemLookUpEditcustodianric
                        End If
                    End If
                    loDataTable = Nothing
                ' Unlike the RIC branches, this one does not clear the editor's data source first,
                ' so an empty result leaves the previously bound fee list in place.
                Case Is = "FEES"
                    loDataTable = Nothing
                    lsSQL = ""
                    lsSQL = lsSQL + ComNewLine + "SELECT FI_DESCRIPTION ,FI_FEES_CODE from STP_FEEDET_INFO "

                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemGridLookUpEditFees
                                ' Display and value are both the fee code, so the cell stores and
                                ' shows FI_FEES_CODE, and FI_DESCRIPTION is only part of the bound
                                ' rows.
                                .DisplayMember = "FI_FEES_CODE"
                                .ValueMember = "FI_FEES_CODE"
                                .DataSource = loDataTable.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With

                            loUsrCDSLDetails.grvwcdslfeesdetails.Columns.Item(0).ColumnEdit = RepositoryItemGridLookUpEditFees
                        End If
                    End If
                    loDataTable = Nothing
                ' No query here: the item list depends on the holder name boxes. It is a blank
                ' entry alone, blank plus "02" when ctxtcdslshfirstname has text, or blank, "02"
                ' and "03" when ctxtcdslthfirstname has text.
                Case Is = "HOLDER"

                    With repositoryitemComboboxholder
                        .Items.Clear()
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0)})
                        If loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim <> "" Then
                            .Items.Clear()
                            .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("02", "02", 1)})
                        End If
                        ' This check replaces the list outright, so a filled ctxtcdslthfirstname
                        ' with an empty ctxtcdslshfirstname still yields blank, "02" and "03".
                        If loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim <> "" Then
                            .Items.Clear()
                            .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("02", "02", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("03", "03", 2)})
                        End If
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End With
                    ' One combo instance is shared by the first column of both grids, so any later
                    ' change to its items affects both.
                    loUsrCDSLDetails.grvwcdslholder.Columns.Item(0).ColumnEdit = repositoryitemComboboxholder
                    loUsrCDSLDetails.grvwcdslmasterpoa.Columns.Item(0).ColumnEdit = repositoryitemComboboxholder

                ' NullText and the data source are reset before the query, so an empty result
                ' leaves the editor blank rather than showing an old list.
                Case Is = "POCODE"
                    RepositoryItemGridLookupPoCode.NullText = ""
                    RepositoryItemGridLookupPoCode.DataSource = Nothing
                    loDataTable = Nothing
                    lsSQL = ""
                    ' A fixed row ('Document Number', '40') selected from DUAL is merged with
                    ' dp_manual rows; UNION drops duplicates, so if dp_manual also holds that
                    ' exact pair it appears once.
                    lsSQL = lsSQL + ComNewLine + "SELECT 'Document Number' dm_subtrans_Desc, '40' dm_subtrans_code FROM DUAL"
                    lsSQL = lsSQL + ComNewLine + " Union"
                    lsSQL = lsSQL + ComNewLine + "SELECT dm_subtrans_desc,dm_subtrans_code FROM dp_manual WHERE dm_msg_type='524'"
                    lsSQL = lsSQL + ComNewLine + " and dm_section_code='0202' and dm_field_code=11"
                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemGridLookupPoCode

                                .DataSource = loDataTable.DefaultView
                                ' The user sees the description while the cell stores the code, so
                                ' the value saved for this column is dm_subtrans_code.
                                .DisplayMember = "dm_subtrans_desc"
                                .ValueMember = "dm_subtrans_code"
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                            loUsrCDSLDetails.grvwcdslmasterpoa.Columns.Item(4).ColumnEdit = RepositoryItemGridLookupPoCode
                        End If
                    End If
                    loDataTable = Nothing
                ' Same pattern as POCODE: a fixed 'Married'/'MAR' row is merged with the dp_manual
                ' rows for the given message type, section and field.
                Case Is = "CLSDORSUS"
                    RepositoryItemGridLookUpEditclosurereasoncode.NullText = ""
                    RepositoryItemGridLookUpEditclosurereasoncode.DataSource = Nothing
                    loDataTable = Nothing
                    lsSQL = ""
                    lsSQL = lsSQL + ComNewLine + "SELECT 'Married' dm_subtrans_desc, 'MAR' dm_subtrans_code FROM DUAL"
                    lsSQL = lsSQL + ComNewLine + " UNION"
                    lsSQL = lsSQL + ComNewLine + "SELECT dm_subtrans_desc, dm_subtrans_code FROM dp_manual WHERE dm_msg_type='530'"
                    lsSQL = lsSQL + ComNewLine + " and dm_section_code='530-2' and dm_field_code=134"
                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemGridLookUpEditclosurereasoncode
                                .DataSource = loDataTable.DefaultView
                                ' Here both display and value are the code, so the user sees codes
                                ' like MAR rather than their descriptions.
                                .DisplayMember = "dm_subtrans_code"
                                .ValueMember = "dm_subtrans_code"
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                            loUsrCDSLDetails.grvwcdslmasterpoa.Columns.Item(1).ColumnEdit = RepositoryItemGridLookUpEditclosurereasoncode

                        End If
                    End If
                    loDataTable = Nothing
                ' The list depends on the holder type currently picked in lecdslcuststatus, so it
                ' has to be rebuilt after that choice changes to stay in step.
                Case Is = "HOLDERSUBSTATUUS1"

                    loDataTable = Nothing
                    lsSQL = ""
                    lsSQL = lsSQL + ComNewLine + "select dm_subtrans_desc,dm_subtrans_code from cdsl_dp_manual"
                    lsSQL = lsSQL + ComNewLine + "where dm_section_code = '530-1' And dm_field_code = 44 and dm_member_code>1"
                    ' Val then CStr turns the edit value into a plain number, so "03" becomes "3"
                    ' and "12abc" becomes "12", and that text is compared with
                    ' dm_holder_type_code.
                    lsSQL = lsSQL + ComNewLine + "and dm_holder_type_code='" + CStr(Val(loUsrCDSLDetails.lecdslcuststatus.EditValue)) + "'"

                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With loUsrCDSLDetails.Repolecdslsubstatus1
                                .DisplayMember = "dm_subtrans_desc"
                                ' Value and display are both the description, so the grid cell
                                ' stores the description text, not dm_subtrans_code.
                                .ValueMember = "dm_subtrans_desc"
                                .NullText = ""
                                .DataSource = loDataTable.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                            ' Unlike the editors declared on this form, this repository item
                            ' belongs to loUsrCDSLDetails itself and is attached to column 4 of
                            ' its grvwcdslmultiplereffornri grid.
                            loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns.Item(4).ColumnEdit = loUsrCDSLDetails.Repolecdslsubstatus1

                        End If
                    End If
                    loDataTable = Nothing


                ' The risk-code branches bind their editors but attach them to no column here, so
                ' the caller or other code must already have placed them on a grid.
                Case Is = "RISKCODE"

                    loDataTable = Nothing
                    ' lsSQL is appended to rather than reset, which works because it is
                    ' initialised empty and only one branch runs per call. Single quotes in
                    ' lcfirmcode are doubled (O'Brien becomes O''Brien), so the value stays inside
                    ' the SQL literal.
                    lsSQL = lsSQL + ComNewLine + "SELECT txN_CODE ,txn_code || '-' || dm_subtrans_desc sdm_subtrans_desc from CDSL_DP_MANUAL " + ComNewLine + "WHERE txn_code='" + Replace(lcfirmcode, "'", "''") + "'"

                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemGridLookupEditriskcode
                                .DataSource = loDataTable.DefaultView
                                .DisplayMember = "txN_CODE"
                                .ValueMember = "txN_CODE"
                                .ShowPopupShadow = False
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                        Else
                            RepositoryItemGridLookupEditriskcode.NullText = ""
                        End If
                    End If
                Case Is = "PREDEFINEDRISKCODE"

                    loDataTable = Nothing
                    ' The filter on section, field and the quote-doubled lcfirmcode narrows the
                    ' rows to one transaction code; the bound value is DM_SUBTRANS_CODE, while the
                    ' combined "code-description" column is returned but not bound.
                    lsSQL = lsSQL + ComNewLine + "SELECT TXN_CODE , DM_SUBTRANS_CODE  || '-' ||  DM_SUBTRANS_DESC pdm_subtrans_desc ,DM_SUBTRANS_CODE FROM CDSL_DP_MANUAL  " + ComNewLine + "WHERE dm_section_code = '540-6' and dm_field_code = 15 AND TXN_CODE ='" + Replace(lcfirmcode, "'", "''") + "'"
                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemGridLookupEditpredefinedriskcode
                                .DataSource = loDataTable.DefaultView
                                .DisplayMember = "DM_SUBTRANS_CODE"
                                .ValueMember = "DM_SUBTRANS_CODE"
                                .ShowPopupShadow = False
                                .NullText = ""

                            End With
                        Else
                            RepositoryItemGridLookupEditpredefinedriskcode.NullText = ""
                        End If
                    End If
                Case Is = "INTERMEDIARYNAME"

                    loDataTable = Nothing
                    lsSQL = ""
                    ' Grouping by TXN_CODE and DM_SUBTRANS_CODE with MAX over the description
                    ' gives one row per pair even when several field codes carry different
                    ' descriptions. The shown text is the transaction code, a space, then that
                    ' description.
                    lsSQL = lsSQL + ComNewLine + "SELECT TXN_CODE ,  TXN_CODE || ' ' || max( DM_SUBTRANS_DESC   ) dm_subtrans_desc, DM_SUBTRANS_CODE FROM CDSL_DP_MANUAL  "
                    lsSQL = lsSQL + ComNewLine + "WHERE dm_section_code = '540-2' and dm_field_code in ('3','7','16','19','22','27','29','31','33','35','36','6','4')"
                    lsSQL = lsSQL + ComNewLine + " GROUP BY TXN_CODE, DM_SUBTRANS_CODE"

                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With repositoryitemtcombocdslintermediary
                                .DisplayMember = "dm_subtrans_desc"
                                .ValueMember = "DM_SUBTRANS_CODE"
                                ' This branch binds the DataTable itself rather than its
                                ' DefaultView, and leaves the old data source in place when no
                                ' rows come back.
                                .DataSource = loDataTable
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                        End If
                    End If
                Case Is = "SURVEYDIRECTORY"

                    loDataTable = Nothing
                    lsSQL = ""

                    ' The rows come back in CO_Sequence order, and the alias CO_DESC replaces the
                    ' raw column with "element-description" text, so the popup shows, for example,
                    ' "A-Description" while the cell stores just the element.
                    lsSQL = lsSQL + ComNewLine + "SELECT CO_DIRECTORY_ELEMENT,CO_DIRECTORY_ELEMENT|| '-' || CO_DESC CO_DESC FROM CDSL_CO_DIRECTORY WHERE CO_DIRECTORY_TYPE = '10' Order by CO_Sequence asc"

                    If gsDBType = "" Then
                        gsUniqueValue = CStr(Rnd())
                        lsSQL = lsSQL + "@#" + gsUniqueValue
                        Logger.WriteLog(LogCategory.ALL, "QRYSTR " + lsSQL)
                        lsSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSQL, "Qrystr")
                        Logger.WriteLog(LogCategory.ALL, "EncodedQRYSTR " + lsSQL)
                    End If

                    loDataTable = DBDAL.GetDataWithTarans(lsSQL, gsConnString, glAppUniqueKey, gaUserDetails(0), lcUniqueValue, gsDBType)
                    If loDataTable IsNot Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            With RepositoryItemGridLookupEditsurveydirectory
                                .DisplayMember = "CO_DESC"
                                .ValueMember = "CO_DIRECTORY_ELEMENT"
                                .DataSource = loDataTable
                                .ShowPopupShadow = False
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""

                            End With
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Any exception from building the query, fetching or binding goes to
            ' ExceptionErrorInTryCatch, and the rest of that branch is skipped, so an editor can
            ' be left partly configured and unattached.
            Call ExceptionErrorInTryCatch(ex, Nothing)
        End Try

    End Sub
End Class
