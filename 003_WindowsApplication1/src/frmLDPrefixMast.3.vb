' Loads prefix-number and firm configuration data into the form's grids and fields, binds the
' exchange and book-type lookups, and routes toolbar clicks to the form's events. Every query is
' built as text. When the application's database mode matches the configured mode, the query gets
' a random transaction id appended as a SQL line comment, is logged, and is encrypted before it
' runs. FillFirmParameters writes exchange and book values in the same formats that the two
' HandleCreated handlers use as lookup value members, so the values set there match rows in those
' lookups. The shared flag cblnLoadParam lets a caller skip the firm-template grid reload once.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLDPrefixMast
    Inherits XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Fills the prefix-number grid from a join of mparmtersequence and mparametercode. The grid is
    ''' cleared first, so an empty or failed result leaves it blank rather than showing stale rows.
    ''' </summary>
    Private Sub FillPrefixNumbers()
        Try
            Dim sSQL As String = ""
            Dim dTPrefixNumber As DataTable
            Dim strError As String = ""

            sSQL = ""
            sSQL = sSQL & "SELECT mparmtersequence.*,mparametercode.parametername "
            sSQL = sSQL & "FROM mparmtersequence,mparametercode "
            sSQL = sSQL & "WHERE mparmtersequence.parametercode = mparametercode.parametercode "

            ' The random id follows "--", so the database treats it as a comment and the query's
            ' result is unchanged. CTranID is shared state in clsCommon and is overwritten by each
            ' query built here.
            If clsCommon.i_ApplicationDBMode = clsCommon.ApplicationDBMode Then
                clsCommon.CTranID = Rnd()
                sSQL = sSQL & " --" & clsCommon.CTranID
                Logger.WriteLog(LogCategory.FileOnly, "SQL with CTranID " & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.FileOnly, "Encrypted sql " & sSQL)
            End If
            dTPrefixNumber = CustFillDataTable(sSQL, clsCommon.i_ApplicationDBMode)

            grConPrefixNumber.DataSource = Nothing

            If Not dTPrefixNumber Is Nothing Then
                If dTPrefixNumber.Rows.Count > 0 Then
                    grConPrefixNumber.DataSource = dTPrefixNumber
                    ' Column setup runs only after binding, because the grid view creates its
                    ' columns from the bound table. PARAMETERNAME, the joined-in column, is
                    ' hidden.
                    grvwPrefixNumber.OptionsBehavior.Editable = False
                    grvwPrefixNumber.Columns("PARAMETERNAME").Visible = False
                    CreateGridViewColumnHeadder(grvwPrefixNumber)
                    CreateConGridviewColumns(grvwPrefixNumber)
                End If
            End If
        Catch ex As Exception
            logError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Populates the entry fields from the first row of a four-table join filtered by firm, module
    ''' name and usercode, and by product when one is given. Then, unless cblnLoadParam is set, it
    ''' reloads the firm-template grid for the same firm, module and usercode.
    ''' </summary>
    Private Sub FillFirmParameters(pFirmProductCode As String, pFirmNumber As String, pModuleName As String, pFirmTemplateflag As String)
        Try
            Dim sSQL As String = ""
            Dim dTParamValue As DataTable
            Dim dTFirmDetails As DataTable
            Dim strError As String = ""

            sSQL = ""
            sSQL = sSQL & "SELECT mfirm.firmcode,mexchange.exchangecode,mexchange.exchangename,mbook.settlementtypecode,mbook.bookname,mmodulereprtmap.reportid,mmodulereprtmap.reportlocation,mmodulereprtmap.activityid,mmodulereprtmap.frequencycode "
            sSQL = sSQL & "FROM mfirm,mexchange,mbook,mmodulereprtmap "
            ' Single quotes in each argument are doubled so the value stays inside its SQL
            ' literal; for example, O'Neil becomes 'O''Neil'.
            sSQL = sSQL & "WHERE mfirm.firmcode = '" & Replace(pFirmNumber, "'", "''") & "' "
            sSQL = sSQL & "AND modulename = '" & Replace(pModuleName, "'", "''") & "'"
            sSQL = sSQL & " AND usercode = '" & Replace(pFirmTemplateflag, "'", "''") & "'"
            ' An empty product code drops the product filter, so rows for any product can match.
            If pFirmProductCode <> "" Then
                sSQL = sSQL & " AND mfirm.product = '" & Replace(pFirmProductCode, "'", "''") & "'"
            End If
            sSQL = sSQL & " AND mfirm.firmcode = mexchange.firmcode AND mmodulereprtmap.firmnumber = mfirm.firmcode AND mmodulereprtmap.exchangenumber = mexchange.exchangecode AND mmodulereprtmap.exchangenumber = mbook.exchangecode AND mmodulereprtmap.booknumber = mbook.booksettypecode "

            If clsCommon.i_ApplicationDBMode = clsCommon.ApplicationDBMode Then
                clsCommon.CTranID = Rnd()
                sSQL = sSQL & " --" & clsCommon.CTranID
                Logger.WriteLog(LogCategory.FileOnly, "SQL with CTranID " & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.FileOnly, "Encrypted sql " & sSQL)
            End If
            dTFirmDetails = CustFillDataTable(sSQL, clsCommon.i_ApplicationDBMode)

            If Not dTFirmDetails Is Nothing Then
                If dTFirmDetails.Rows.Count > 0 Then
                    ' Only the first row is used and extra matching rows are ignored. With no
                    ' rows, the fields keep their previous values.
                    ccboFirmnumber.Text = dTFirmDetails.Rows(0)("firmcode").ToString.Trim

                    ' The exchange value is built as "(code) name"; for example, code X1 and name
                    ' Main give "(X1) Main". This is the same text the exchange lookup uses as its
                    ' value member.
                    leexchange.EditValue = "(" & dTFirmDetails.Rows(0)("exchangecode").ToString & ") " & dTFirmDetails.Rows(0)("exchangename").ToString
                    leexchange.Text = "(" & dTFirmDetails.Rows(0)("exchangecode").ToString & ") " & dTFirmDetails.Rows(0)("exchangename").ToString

                    ' EditValue takes the settlement type code, which is the book lookup's value
                    ' member, while Text shows the book name.
                    leBookType.EditValue = dTFirmDetails.Rows(0)("Settlementtypecode").ToString.Trim
                    leBookType.Text = dTFirmDetails.Rows(0)("bookname").ToString.Trim

                    ctxtSettlement.Text = dTFirmDetails.Rows(0)("reportid").ToString.Trim
                    ctxtBillPrefix.Text = dTFirmDetails.Rows(0)("reportlocation").ToString.Trim
                    ctxtDeliveryNote.Text = dTFirmDetails.Rows(0)("activityid").ToString.Trim
                    ctxtContractPrefix.Text = dTFirmDetails.Rows(0)("frequencycode").ToString.Trim
                End If
            End If
            dTParamValue = Nothing

            ' When cblnLoadParam is True, the template grid is left untouched. When it is False,
            ' the grid is cleared first, so it shows nothing if the query returns no rows or
            ' fails.
            If cblnLoadParam = False Then
                grConFirmDetail.DataSource = dTParamValue
                sSQL = ""
                ' The query gives the grid an empty templatedecription column and excludes mapping
                ' rows whose exchangenumber is '0'.
                sSQL = sSQL & "SELECT mfirm.firmcode,mexchange.exchangename,'' as templatedecription,mbook.bookname,mfirmtemplatemap.templateid,mfirmtemplatemap.settlementnumber,mfirmtemplatemap.fcmtemplateid,mfirmtemplatemap.passwordfileid FROM mfirm,mexchange,mfirmtemplatemap,mbook WHERE mfirm.firmcode = mexchange.firmcode AND mfirmtemplatemap.exchangenumber = mexchange.exchangecode AND mfirm.firmcode = mfirmtemplatemap.firmnumber AND mfirmtemplatemap.exchangenumber <> '0' AND mbook.booksettypecode = mfirmtemplatemap.booknumber AND mbook.exchangecode = mfirmtemplatemap.exchangenumber "
                sSQL = sSQL & "AND mfirm.firmcode = '" & Replace(pFirmNumber, "'", "''") & "' "
                sSQL = sSQL & "AND modulename = '" & Replace(pModuleName, "'", "''") & "'"
                sSQL = sSQL & " AND usercode = '" & Replace(pFirmTemplateflag, "'", "''") & "'"

                If clsCommon.i_ApplicationDBMode = clsCommon.ApplicationDBMode Then
                    clsCommon.CTranID = Rnd()
                    sSQL = sSQL & " --" & clsCommon.CTranID
                    Logger.WriteLog(LogCategory.FileOnly, "SQL with CTranID " & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.FileOnly, "Encrypted sql " & sSQL)
                End If
                dTParamValue = GetDataTable(sSQL, ApllicationDBConString, ApplicationDBProvider, ApplicationDBCredentials(0), strError, clsCommon.i_ApplicationDBMode)

                If Not dTParamValue Is Nothing Then
                    If dTParamValue.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = dTParamValue
                        grvwFirmDetail.OptionsBehavior.Editable = False
                        CreateGridViewColumnHeadder(grvwFirmDetail)
                    End If
                End If
            End If
            ' The flag is reset on every call, so setting it True suppresses the grid reload for
            ' just the next call.
            cblnLoadParam = False

            dTFirmDetails = Nothing

        Catch ex As Exception
            logError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when EvBarExit is raised, for example from the toolbar's Exit item. Answering No leaves
    ''' the form open and changes nothing.
    ''' </summary>
    Private Sub btnClose_Click() Handles Me.EvBarExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close the Screen not Saved Data will be Erased.", "Close - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Before closing, this sets cFastLoadFlag, drops the shared report and customer
                ' form references, and re-enables the frmMenu items.
                cFastLoadFlag = True
                objfrmmarginanalysisreport = Nothing
                objfrmcustomerdetail = Nothing
                objfrmmarginreport = Nothing
                objfrmdetailedcustomer = Nothing

                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldPrefixNumbermast.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            logError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the clicked toolbar item's Name to the matching form event. Because of Option Compare
    ''' Text the match ignores case, and names not listed do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add"
                    RaiseEvent evbarNew()
                Case "Save"
                    RaiseEvent EvBarSave()
                Case "Edit"
                    RaiseEvent evbarEdit()
                Case "Delete"
                    RaiseEvent EvBarDelete()
                Case "Cancel"
                    RaiseEvent EvBarCancel()
                Case "Exit"
                    RaiseEvent EvBarExit()
                Case "Find"
                    RaiseEvent EvBarFind()
                Case "Print"
                    RaiseEvent EvBarPrint()
                Case "Refresh"
                    RaiseEvent EvBarRefresh()
            End Select
        Catch ex As Exception
            logError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the exchange lookup when its window handle is created. Since DataSource is cleared
    ''' just before the check, the list is queried again each time the handle is created.
    ''' </summary>
    Private Sub leexchange_HandleCreated(sender As Object, e As EventArgs) Handles leexchange.HandleCreated
        Dim sSQL As String = ""
        Dim strError As String = ""

        leexchange.Properties.DataSource = Nothing
        Try
            With leexchange
                If .Properties.DataSource Is Nothing Then

                    sSQL = ""
                    ' The concatenation builds the "(code) name" text that FillFirmParameters
                    ' writes into this lookup.
                    sSQL = sSQL & "SELECT exchangecode, '('||exchangecode||') '|| exchangename Exchange_list FROM mexchange"

                    If clsCommon.i_ApplicationDBMode = clsCommon.ApplicationDBMode Then
                        clsCommon.CTranID = Rnd()
                        sSQL = sSQL & " --" & clsCommon.CTranID
                        Logger.WriteLog(LogCategory.FileOnly, "SQL with CTranID " & sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.FileOnly, "Encrypted sql " & sSQL)
                    End If
                    ' If GetDataTable returns Nothing, reading DefaultView throws and the catch
                    ' below logs it, leaving the lookup unbound.
                    .Properties.DataSource = GetDataTable(sSQL, ApllicationDBConString, ApplicationDBProvider, ApplicationDBCredentials(0), strError, clsCommon.i_ApplicationDBMode).DefaultView

                    ' Columns are added only when none exist, so a recreated handle does not
                    ' duplicate them.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("Exchange_list", 30, "Exchange Code"))
                    End If

                    .Properties.DisplayMember = "Exchange_list"
                    ' Display and value members are the same column, so EditValue holds the
                    ' formatted text rather than the bare exchange code.
                    .Properties.ValueMember = "Exchange_list"
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            logError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the book-type lookup from msettlementtypemap each time its handle is created, storing
    ''' the settlement type code as the value and showing the book name.
    ''' </summary>
    Private Sub leBookType_HandleCreated(sender As Object, e As EventArgs) Handles leBookType.HandleCreated
        Dim sSQL As String = ""
        Dim strError As String = ""

        leBookType.Properties.DataSource = Nothing
        Try
            With leBookType
                If .Properties.DataSource Is Nothing Then

                    sSQL = ""
                    sSQL = sSQL & "SELECT Settlementtypecode,booktype,booksettypecode,bookname FROM msettlementtypemap "

                    If clsCommon.i_ApplicationDBMode = clsCommon.ApplicationDBMode Then
                        clsCommon.CTranID = Rnd()
                        sSQL = sSQL & " --" & clsCommon.CTranID
                        Logger.WriteLog(LogCategory.FileOnly, "SQL with CTranID " & sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.FileOnly, "Encrypted sql " & sSQL)
                    End If
                    .Properties.DataSource = GetDataTable(sSQL, ApllicationDBConString, ApplicationDBProvider, ApplicationDBCredentials(0), strError, clsCommon.i_ApplicationDBMode).DefaultView

                    ' Columns are added only on the first binding, with the settlement type code
                    ' first.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("Settlementtypecode", 30, "Settlement Type Code"))
                        .Properties.Columns.Add(New LookUpColumnInfo("bookname", 30, "Book Name"))
                    End If

                    .Properties.DisplayMember = "bookname"
                    .Properties.ValueMember = "Settlementtypecode"
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Hides the first column so the drop-down shows only book names, while the
                    ' code remains the stored value.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            logError(ex, Me)
        End Try
    End Sub

End Class
