' Fills DevExpress lookup editors on this user control with rows read from the database, each load
' triggered when an editor's window handle is created. Each routine builds a SQL select, and when
' the debug flag is on it tags, logs and encrypts the query before passing it to GetDataSQL, then
' binds the result's DefaultView and sets which column is shown and which is the value. The three
' annual income editors share one loader, fed a product code chosen from the screen mode.
' Exceptions are logged and swallowed, so a failed load leaves the editor without data instead of
' breaking control creation. Option Compare Text makes the string comparisons here, such as the
' mode and database checks, ignore case.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' ctrl is late bound, so it must expose Properties with DataSource and Columns; any other
    ''' object fails at run time and the Catch only logs it.
    ''' </summary>
    Function loadcdslannualincome(ByVal strproductcode As String, ByVal ctrl As Object) As Object
        Dim strquery As String = ""
        Dim strcondition As String = ""
        Try
            With ctrl
                ' Clearing the source first makes the following test always pass, so every call
                ' requeries for the given product code, unlike the other editors, which load only
                ' once.
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    strquery = strquery & " select * from LMS_CDSL_PRODUCT_PRICE_LIST"
                    ' Single quotes are doubled so a code such as O'X becomes O''X and stays
                    ' inside the string literal.
                    strquery = strquery & " where PRODUCT_CODE ='" & Replace(strproductcode, "'", "''") & "'"
                    ' In debug mode a random number from Rnd, between 0 and 1, tags the query; the
                    ' tagged text is logged in plain form and then encrypted before it reaches
                    ' GetDataSQL.
                    If GstrDebugOnOff = 1 Then
                        GsDebugId = Rnd()
                        strquery = strquery & "||'" & " debug " & GsDebugId
                        Logger.WriteLog(LogCategory.SQLInfo, "CDSL" & strquery)
                        strquery = CommonCryptoEngine.EncryptSql(strquery, "CDSL")
                    End If
                    .Properties.DataSource = GetDataSQL(strquery, GstrConnectionString, GstrDbUser, GstrDbName(0), strcondition, GstrDebugOnOff).DefaultView
                    ' Columns are added only when none exist, because a reload of the same editor
                    ' would otherwise append a second Currency and Amount pair.
                    If (.Properties.Columns.Count = 0) Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CURRENCY_NAME", 10, "Currency"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MAXIMUM_AMOUNT", 6, "Amount"))
                    End If

                    ' The user picks by currency name while the editor's value becomes the hidden
                    ' maximum amount.
                    .Properties.Columns("MAXIMUM_AMOUNT").Visible = False
                    .Properties.DisplayMember = "CURRENCY_NAME"
                    .Properties.ValueMember = "MAXIMUM_AMOUNT"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteLogExp(ex, Nothing)
        End Try
    End Function


    ''' <summary>
    ''' One handler serves three editors, and sender says which one to fill; a new record uses
    ''' product code A, otherwise the trimmed text of ntxtcdslproduct, so the list follows the
    ''' product already entered.
    ''' </summary>
    Friend Sub lecdslaicode_HandleCreated(sender As Object, e As EventArgs) Handles lecdslaicode.HandleCreated,
        lecdslthaicode.HandleCreated, lecdslshaicode.HandleCreated
        Dim varstatus As String = ""
        If GobjScreenState.Mode = "NEW" Then
            varstatus = "A"
        Else
            varstatus = ntxtcdslproduct.Text.ToString.Trim
        End If
        loadcdslannualincome(varstatus, sender)
    End Sub

    Private Sub lecdslbillingfrequency_HandleCreated(sender As Object, e As EventArgs) Handles lecdslbillingfrequency.HandleCreated
        Dim strquery As String = ""
        Dim strcondition As String = ""
        Try
            With lecdslbillingfrequency
                If (.Properties.DataSource Is Nothing) Then
                    ' Setting 16 picks the database kind; for ORACLE or ORA, in any case, the
                    ' table is read through the GCDSL_DPM schema.
                    If GarrAppSettings(16) = "ORACLE" Or GarrAppSettings(16) = "ORA" Then
                        strquery = strquery & " select * from GCDSL_DPM.BILLING_FREQUENCY_MASTER"
                        strquery = strquery & " where ACTIVE='Y'"
                    Else
                        strquery = strquery & " select * from BILLING_FREQUENCY_MASTER where ACTIVE='Y'"
                    End If


                    ' Here the encrypted query is written to the log as well as the plain one.
                    If GstrDebugOnOff = "1" Then
                        GsDebugId = Rnd()
                        strquery = strquery & "||'" & " debug " & GsDebugId
                        Logger.WriteLog(LogCategory.SQLInfo, "CDSL" & strquery)
                        strquery = CommonCryptoEngine.EncryptSql(strquery, "CDSL")
                        Logger.WriteLog(LogCategory.SQLInfo, "CDSL" & strquery)
                    End If

                    .Properties.DataSource = GetDataSQL(strquery, GstrConnectionString, GstrDbUser, GstrDbName(0), strcondition, GstrDebugOnOff).DefaultView
                    ' The columns are added without a count check, which relies on the DataSource
                    ' test above so they are added only on the first load.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BILL_FREQ_CODE", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FREQUENCY_CODE", 10, "Frequency"))
                    .Properties.Columns("FREQUENCY_CODE").Visible = False
                    .Properties.DisplayMember = "BILL_FREQ_CODE"
                    .Properties.ValueMember = "FREQUENCY_CODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteLogExp(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslclearingmemberexchid_HandleCreated(sender As Object, e As EventArgs) Handles lecdslclearingmemberexchid.HandleCreated
        Dim strquery As String = ""
        Dim strcondition As String = ""
        Try
            With lecdslclearingmemberexchid
                If (.Properties.DataSource Is Nothing) Then
                    strquery = ""
                    strquery = strquery & " select EXCHCODE,EXCHDESC_LONG,EXCHDESC_SHRT from CLAS_EXCH_MAST"
                    ' nvl counts a null flag as Y, so exchanges with no flag set are listed; only
                    ' rows with CLASEXCH equal to C are kept.
                    strquery = strquery & " where nvl(ABIK_STATIC_DATA_FLG,'Y')='Y'"
                    strquery = strquery & " and CLASEXCH='C'"
                    strquery = strquery & " order by EXCHCODE"

                    If GstrDebugOnOff = 1 Then
                        GsDebugId = Rnd()
                        strquery = strquery & "||'" & " debug " & GsDebugId
                        Logger.WriteLog(LogCategory.SQLInfo, "CDSL" & strquery)
                        strquery = CommonCryptoEngine.EncryptSql(strquery, "CDSL")
                    End If
                    .Properties.DataSource = Nothing
                    .Properties.DataSource = GetDataSQL(strquery, GstrConnectionString, GstrDbUser, GstrDbName(0), strcondition, GstrDebugOnOff).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EXCHCODE", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EXCHDESC_LONG", 10, "Description"))
                    .Properties.DisplayMember = "EXCHDESC_LONG"
                    .Properties.ValueMember = "EXCHCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Index 0 is EXCHCODE because it was added first, so the code is hidden and
                    ' only the long description shows; reordering the Adds would hide the
                    ' description instead.
                    .Properties.Columns.Item(0).Visible = False
                End If
            End With
        Catch ex As Exception
            WriteLogExp(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslcurrency_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcurrency.HandleCreated
        Dim strquery As String = ""
        Dim strcondition As String = ""
        Try
            With lecdslcurrency
                If (.Properties.DataSource Is Nothing) Then
                    ' distinct lists a currency once even if several LPC_MASTER rows share its
                    ' code and name, and a null ACTIVE counts as active.
                    strquery = strquery & " select distinct CURRENCY_CODE,CURRENCY_NAME from LPC_MASTER where Nvl(ACTIVE,'Y')='Y'"

                    If GstrDebugOnOff = 1 Then
                        GsDebugId = Rnd()
                        strquery = strquery & "||'" & " debug " & GsDebugId
                        Logger.WriteLog(LogCategory.SQLInfo, "CDSL" & strquery)
                        strquery = CommonCryptoEngine.EncryptSql(strquery, "CDSL")
                    End If
                    .Properties.DataSource = GetDataSQL(strquery, GstrConnectionString, GstrDbUser, GstrDbName(0), strcondition, GstrDebugOnOff).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CURRENCY_NAME", 10, "Description"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CURRENCY_CODE", 10, "Code"))
                    .Properties.Columns("CURRENCY_CODE").Visible = False
                    .Properties.DisplayMember = "CURRENCY_NAME"
                    .Properties.ValueMember = "CURRENCY_CODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup does not open by itself while the user types; AutoComplete still
                    ' completes entries from the bound currency names.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                End If
            End With
        Catch ex As Exception
            WriteLogExp(ex, Nothing)
        End Try
    End Sub

End Class
