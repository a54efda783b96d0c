' Fills a checked combo box with family members read from Oracle and switches that box on or off
' from a checkbox. The query is built from numbered message-table fragments, run through the
' shared LD connection and, for one Period value, has a random number appended and is encrypted
' first. A helper quotes each item of a delimited string for use in SQL. Option Compare Text makes
' the Period test and the Split in this file case-insensitive.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmLDBrokSlabClientverify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared connection wrapper used for the family query; it is not created in this file, so it
    ''' must be set before getClientfamilymember runs.
    ''' </summary>
    Dim oLDconnection As LDconnection

    Private Sub getClientfamilymember()
        Dim odr As OracleDataReader
        Dim sql As String = ""
        Dim ErrMsg As String = ""
        Dim itl As Integer = 0

        Try
            ' Clearing first keeps repeated loads from stacking duplicate items.
            ccbofamily.Properties.Items.Clear()
            '------------------------------------------------- Search customer code --------------------------------------------------
            sql = ""
            sql = sql & GetCommonMsg(5211384) '"SELECT RELATION, CLIENT_CODE,"
            sql = sql & GetCommonMsg(5211536) '"DFC_CUSTOMER_ID CUST_CODE,"
            sql = sql & GetCommonMsg(5211643) '" ('  || DFC_CUSTOMER_ID ||')   '  || TRIM(EMP_FULL_NAME) CLIENT_NAME"
            sql = sql & GetCommonMsg(5211740) '" ('  || DFC_CUSTOMER_ID ||')   '  || AA_TITLE ||'[ '|| AA_FNAME|| ' ' || AA_LNAME ||']' CLIENT_NAME"
            sql = sql & GetCommonMsg(5211829) '"FROM XV_EMPLOYEEDETAIL_BANCVERIFY "
            sql = sql & GetCommonMsg(5211896) '"WHERE DFC_CUSTOMER_ID IN (Select DFC_ACCOUNT_NO FROM XV_FAMILY_DETAIL_BROK  WHERE AA_CODE IN (SELECT CUSTOMER_ID FROM LGO_MARGIN_CALL_SETUP WHERE SYSTEM_NO='"
            ' Only in this Period is the random number stored, appended and the SQL encrypted,
            ' with debug logs written before and after encryption.
            If PublicVariable.Period = GetCommonMsg(38015) Then       ' Store Period
                PublicVariable.RndNo = Rnd()
                sql = sql & GetCommonMsg(38018) & PublicVariable.RndNo '"; "
                Logger.WriteLog(LogCategory.Debug, GetCommonMsg(38023) & sql) '"sql generated passing pl/sql before encryption: "
                sql = CommonCryptoEngine.EncryptSql(sql, GetCommonMsg(38056)) '"ldportfoliomaintain_ld_datareader"
                Logger.WriteLog(LogCategory.Debug, GetCommonMsg(38089) & sql) '"sql: "
            End If
            ' A Nothing reader ends the load silently, and ErrMsg is not read afterwards.
            odr = oLDconnection.LD_DataReader(sql, PublicVariable.RepInit, PublicVariable.Cryptstring, PublicVariable.sysnoa(0), ErrMsg, , PublicVariable.Period)
            If odr Is Nothing Then
                Exit Sub
            End If
            ' With no rows, the user is told, the reader is closed and the combo stays empty.
            If Not odr.HasRows = True Then
                Dim a As DialogResult = XtraMessageBox.Show(GetCommonMsg(5211945), GetCommonMsg(1127371) & Me.Text) '"There are no able select data!!"," Broking Slab Setup "
                odr.Close()
                Exit Sub
            End If
            With odr
                Do While odr.Read
                    ' A NULL column becomes an empty item, so every row adds one entry; itl only
                    ' receives the new index.
                    itl = ccbofamily.Properties.Items.Add(IIf(IsDBNull(odr.Item(GetCommonMsg(1664741))) = True, "", odr.Item(GetCommonMsg(1664741))))
                    ' These display settings are set again on every row, and never when no row is
                    ' read.
                    ccbofamily.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ccbofamily.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                Loop
            End With
            odr.Close()
            ccbofamily.Properties.Appearance.Font = New System.Drawing.Font(GetCommonMsg(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception

            HandleException(ex, Me)

        End Try
    End Sub

    Private Function getStringInArray(ByRef params As Object) As String
        Try
            getStringInArray = ""
            ' A limit of -1 keeps all pieces.
            Dim outArray() = Split(params, GetCommonMsg(4386), -1, CompareMethod.Text)
            For i = 0 To outArray.Length - 1
                getStringInArray += GetCommonMsg(4414)'"'"
                ' Trimming removes edge spaces and doubling single quotes keeps each value inside
                ' its SQL literal, so O'Neil becomes O''Neil.
                getStringInArray += Replace(Trim(outArray(i)), "'", "''")
                getStringInArray += GetCommonMsg(1217594)'"'"
            Next
            Exit Function
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Function

    Private Sub chkentirefamily_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkentirefamily.CheckStateChanged
        ' Both Checked and Indeterminate disable the combo; only Unchecked enables it.
        If chkentirefamily.CheckState = CheckState.Unchecked Then
            ccbofamily.Enabled = True
        Else
            ccbofamily.Enabled = False
        End If

    End Sub
End Class
