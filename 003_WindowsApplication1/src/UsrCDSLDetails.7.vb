' Fills this control's lookup editors with attribute lists and runs the F2 search pop-ups for its
' branch, family and bank MICR fields. Each lookup is loaded once, when its window handle is
' created, from an attributes_master query. When gEncryptSqlFlag is 1, the query gets a random
' salt, is logged and is then encrypted before ClsMain.CmnFillComboMsSQL runs it. The search
' handlers pass their type and text to frmCommonSearch through the globals gSearchType and
' gSearchText, then split the returned "||" string into the fields. Every handler except the
' gender one first exits unless gFrmClientMaster_New has a client code.
Option Compare Text

#Region "Imports"


#End Region

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads occupation codes only when no data source is set yet, so the query and column setup
    ''' run once per control.
    ''' </summary>
    Private Sub lecdsloccupation_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdsloccupation.HandleCreated
        Dim pcWhereStr As String = ""
        Dim pcErrorStr As String = ""
        Try
            With lecdsloccupation
                If .Properties.DataSource Is Nothing Then
                    pcWhereStr += "Select * from ("
                    pcWhereStr += "Select ATTRIB_VALUE||'  '|| DESCRIPTION,attrib_value as TEXT_CODE, description,printingsequence,Active "
                    pcWhereStr += "from attributes_master where ATTRIB_TYPE='OCCUP'"
                    ' The union adds a fixed "Other" row with printing sequence 99999999, so the
                    ' outer order by printingsequence puts it after every real occupation. UNION
                    ' (not UNION ALL) also drops duplicate rows.
                    pcWhereStr += "union Select 'ZZZZZ'||'   '|| 'Other', 'ZZZZZ' as TEXT_CODE, 'Other', 99999999 as printingsequence,1 from dual"
                    pcWhereStr += ") order by  printingsequence"
                    ' With encryption on, CStr(Rnd()) gives a random fraction such as "0.7055475"
                    ' as the salt, stored in the shared gSqlSalt. The salted text is written to
                    ' the Sql log before encryption, so the log holds the readable query.
                    If CDbl(gEncryptSqlFlag) = 1 Then
                        gSqlSalt = CStr(Rnd())
                        pcWhereStr = pcWhereStr & "<SQL_SALT_SEPARATOR>" & gSqlSalt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "<SQL_LOG_PREFIX>" & pcWhereStr)
                        pcWhereStr = CCMService.Common.CommonCryptoEngine.EncryptSql(pcWhereStr, "<SQL_ENCRYPTION_KEY>")
                    End If
                    ' The returned table's DefaultView becomes the list source. Any failure here
                    ' or in column setup goes to the Catch and leaves the list unloaded.
                    .Properties.DataSource = ClsMain.CmnFillComboMsSQL(pcWhereStr, ConstCCMDBName, gDbType, gConnectionStrings(0), pcErrorStr, gEncryptSqlFlag).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TEXT_CODE", 10, "Occupation"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("printingsequence", 10, "printingsequence"))
                    .Properties.Columns("printingsequence").Visible = False
                    .Properties.DisplayMember = "TEXT_CODE"
                    ' The user sees TEXT_CODE, but EditValue holds printingsequence, the hidden
                    ' column, so code reading EditValue gets the sequence number, not the code.
                    .Properties.ValueMember = "printingsequence"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other lookups, this handler is Friend and clears DataSource first. The Nothing
    ''' test therefore always passes, and the gender query reruns each time the handle is created.
    ''' </summary>
    Friend Sub lecdslsex_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslsex.HandleCreated
        Dim pcWhereStr As String = ""
        Dim pcErrorStr As String = ""
        With lecdslsex
            .Properties.DataSource = Nothing
            Try
                If .Properties.DataSource Is Nothing Then
                    ' decode turns 'M' into 'Male' and 'F' into 'Female'. Other codes get a null
                    ' attribute_value, though only attribute_code is shown and used as the value.
                    pcWhereStr += "Select ATTRIB_VALUE as attribute_code,decode(attrib_value,'M','Male','F','Female') as attribute_value "
                    pcWhereStr += "from attributes_master where ATTRIB_TYPE='GENDER'"
                    If CDbl(gEncryptSqlFlag) = 1 Then
                        gSqlSalt = CStr(Rnd())
                        pcWhereStr = pcWhereStr & "<SQL_SALT_SEPARATOR>" & gSqlSalt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "<SQL_LOG_PREFIX>" & pcWhereStr)
                        pcWhereStr = CCMService.Common.CommonCryptoEngine.EncryptSql(pcWhereStr, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = ClsMain.CmnFillComboMsSQL(pcWhereStr, ConstCCMDBName, gDbType, gConnectionStrings(0), pcErrorStr, gEncryptSqlFlag).DefaultView
                    ' Because this handler can run again on the same control, columns are added
                    ' only while the collection is empty, which prevents a duplicate
                    ' attribute_code column.
                    If CType(.Properties.Columns, System.Collections.CollectionBase).Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("attribute_code", 10, "Attribute_value"))
                    End If
                    .Properties.DisplayMember = "attribute_code"
                    .Properties.ValueMember = "attribute_code"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            Catch ex As Exception
                LogError(ex, Nothing)
            End Try
        End With
    End Sub

    Private Sub lecdslstaffrelative_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslstaffrelative.HandleCreated
        Dim pcWhereStr As String = ""
        Dim pcErrorStr As String = ""
        Try
            With lecdslstaffrelative
                If .Properties.DataSource Is Nothing Then
                    ' UNION ALL puts a single-space row first, giving the user a blank choice
                    ' ahead of the active staff-relative descriptions. Display and value are both
                    ' the description text.
                    pcWhereStr += "Select ' ' as TEXT_CODE from dual "
                    pcWhereStr += "union all "
                    pcWhereStr += "Select DESCRIPTION as TEXT_CODE from attributes_master where ATTRIB_TYPE='STRELTV'"
                    pcWhereStr += " and active=1"
                    If CDbl(gEncryptSqlFlag) = 1 Then
                        gSqlSalt = CStr(Rnd())
                        pcWhereStr = pcWhereStr & "<SQL_SALT_SEPARATOR>" & gSqlSalt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "<SQL_LOG_PREFIX>" & pcWhereStr)
                        pcWhereStr = CCMService.Common.CommonCryptoEngine.EncryptSql(pcWhereStr, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = ClsMain.CmnFillComboMsSQL(pcWhereStr, ConstCCMDBName, gDbType, gConnectionStrings(0), pcErrorStr, gEncryptSqlFlag).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TEXT_CODE", 10, "staff relation"))
                    .Properties.DisplayMember = "TEXT_CODE"
                    .Properties.ValueMember = "TEXT_CODE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslstatementfrequency_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslstatementfrequency.HandleCreated
        Dim pcWhereStr As String = ""
        Dim pcErrorStr As String = ""
        Try
            With lecdslstatementfrequency
                If .Properties.DataSource Is Nothing Then
                    ' Shows active frequency descriptions but stores ATTRIB_VALUE as EditValue.
                    ' That column is added so the value member exists, then hidden.
                    pcWhereStr += "Select DESCRIPTION as TEXT_CODE,ATTRIB_VALUE FROM ATTRIBUTES_MASTER where ATTRIB_TYPE='STMTFREQ' and active=1"
                    If CDbl(gEncryptSqlFlag) = 1 Then
                        gSqlSalt = CStr(Rnd())
                        pcWhereStr = pcWhereStr & "<SQL_SALT_SEPARATOR>" & gSqlSalt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "<SQL_LOG_PREFIX>" & pcWhereStr)
                        pcWhereStr = CCMService.Common.CommonCryptoEngine.EncryptSql(pcWhereStr, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = ClsMain.CmnFillComboMsSQL(pcWhereStr, ConstCCMDBName, gDbType, gConnectionStrings(0), pcErrorStr, gEncryptSqlFlag).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TEXT_CODE", 10, "statement_freq"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ATTRIB_VALUE", 10, "ATTRIB_VALUE"))
                    .Properties.Columns("ATTRIB_VALUE").Visible = False
                    .Properties.DisplayMember = "TEXT_CODE"
                    .Properties.ValueMember = "ATTRIB_VALUE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' After the DP lookup is left, the selected id and code are copied into globals before the
    ''' client master form refreshes its repository lookups and CDSL grids.
    ''' </summary>
    Private Sub lecdsldpid_Validated(sender As Object, e As EventArgs) Handles lecdsldpid.Validated


        Try
            If gFrmClientMaster_New.pcClientCode = "" Then Exit Sub
            ' CInt and CLng throw if EditValue or the text is not numeric. The Catch then logs the
            ' error and skips the grid refresh.
            gDpId = CInt(lecdsldpid.EditValue)
            gDpCode = CLng(lecdsldpid.Text)
            gFrmClientMaster_New.SetRepoGridLookupEdit("<DP account serial query>", "<value column>", "<display column>", "")
            gFrmClientMaster_New.SetRepoGridLookupEdit("Select DISTINCT Company_Code,Company_Description from LANDMARK_ORG_MASTER", "<value column>", "<display column>", "")

            ' The string argument labels the caller for setCDSLGrids.
            gFrmClientMaster_New.setCDSLGrids("from UsrCDSLDetails(1)")
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the common search seeded with the upper-cased branch text. Other keys do nothing.
    ''' </summary>
    Private Sub ctxtcdslbranchcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtcdslbranchcode.KeyDown
        Dim gSearch As New frmCommonSearch
        Dim gResult As System.Windows.Forms.DialogResult

        Try

            If gFrmClientMaster_New.pcClientCode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                gSearchType = "commoncollectiondetailsbranch"
                gSearchText = UCase(ctxtcdslbranchcode.Text)
                gResult = gSearch.ShowDialog(Me)
                ' gSearchType is cleared right after the modal dialog closes, so a later search
                ' does not reuse the branch search type.
                gSearchType = ""

                If gSearch.pcSearchRetString <> "" Then
                    ' Expects "name||code". For example, "Main Branch||B01" puts B01 in the text
                    ' box and "Main Branch" padded to 15 characters in the label. A result without
                    ' "||" makes n(1) throw, and the Catch logs it.
                    Dim n() As String = Split(gSearch.pcSearchRetString, "||", , CompareMethod.Text)
                    ctxtcdslbranchcode.Text = n(1).ToString
                    lblcdslbranchname.Text = n(0).ToString.PadRight(15)
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            ' Finally disposes the dialog on every path, including the early Exit Sub when there
            ' is no client code.
            gSearch.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the branch search, but with the family search type and the family code and name
    ''' fields.
    ''' </summary>
    Private Sub ctxtcdslfamilycode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtcdslfamilycode.KeyDown
        Dim gSearch As New frmCommonSearch
        Dim gResult As System.Windows.Forms.DialogResult

        Try

            If gFrmClientMaster_New.pcClientCode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                gSearchType = "commoncollectiondetailsfamily"
                gSearchText = UCase(ctxtcdslfamilycode.Text)
                gResult = gSearch.ShowDialog(Me)
                gSearchType = ""

                If gSearch.pcSearchRetString <> "" Then
                    Dim n() As String = Split(gSearch.pcSearchRetString, "||", , CompareMethod.Text)
                    ctxtcdslfamilycode.Text = n(1).ToString
                    lblcdslfamilyname.Text = n(0).ToString.PadRight(15)
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            gSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The bank search result is expected as "bank name||MICR||IFSC". n(2) is read in either branch
    ''' below, so fewer than three parts raises an exception that the Catch logs.
    ''' </summary>
    Private Sub ctxtcdsldivibankmicr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtcdsldivibankmicr.KeyDown
        Dim gSearch As New frmCommonSearch
        Dim gResult As System.Windows.Forms.DialogResult

        Try

            If gFrmClientMaster_New.pcClientCode = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                gSearchType = "commondivibankdetailsmicr"
                gSearchText = UCase(ctxtcdsldivibankmicr.Text)
                gResult = gSearch.ShowDialog(Me)
                gSearchType = ""

                If gSearch.pcSearchRetString <> "" Then
                    Dim n() As String = Split(gSearch.pcSearchRetString, "||", , CompareMethod.Text)
                    ctxtcdsldivibankmicr.Text = n(1).ToString
                    ' Names longer than 30 characters are cut to 30, and shorter ones are padded
                    ' to 30. In the short-name branch, IFSC is always overwritten with n(2).
                    If Len(n(0).ToString) > 30 Then
                        lblcdsldivibankname.Text = n(0).ToString.Substring(0, 30)
                    Else
                        lblcdsldivibankname.Text = n(0).ToString.PadRight(30)
                        ctxtcdsldivibankifsccode.Text = n(2).ToString.Trim
                    End If
                    ' In the long-name branch, IFSC is filled from n(2) only if the box is blank,
                    ' so an IFSC the user already typed is kept there.
                    If ctxtcdsldivibankifsccode.Text.Trim = "" Then
                        ctxtcdsldivibankifsccode.Text = n(2).ToString.Trim
                    End If

                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            gSearch.Dispose()
        End Try
    End Sub
End Class
