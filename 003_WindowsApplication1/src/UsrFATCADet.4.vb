' Binds the FATCA address-type and ID-proof lookup editors to rows from the common tables when
' each control's handle is created, and does nothing in maker mode. Both handlers build an SQL
' string, append a random comment and encrypt it when gc_strSqlEncrypt is 1, then bind the
' DefaultView of the returned table. They then set the key column as the hidden value member and
' the description as the display member. The ID-proof query reads the KRA entity text from
' gc_frmCustomer's KRA details control. Each call overwrites the shared gc_strRandomKey, and any
' exception goes to HandleException.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "ApplicantFATCA"
    Private Sub leFatcaSHAddressType_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHAddressType.HandleCreated, leFatcaTHAddressType.HandleCreated, leFatcaAddressType.HandleCreated
        ' In maker mode the editor is left without a data source.
        If gc_strAppMode = CCMeModeMaker Then Exit Sub
        Dim sql As String = ""
        Dim ptsenc As String = ""
        Try
            With sender
                ' The address list is bound only once; an editor that already has a data source
                ' keeps it and its columns.
                If .Properties.DataSource Is Nothing Then
                    sql += "Select * "
                    sql += "from quicksupport.CMNTBL_06_COMMON03 "
                    sql += "where FK_CMNTBL_010_COMMON19='" & cCMConstant.AddressType & "' "
                    ' Only the row with key 'R' is selected, so the list holds at most one address
                    ' type.
                    sql += "AND PK_CMNTBL_06_COMMON03 IN ('R') "
                    sql += "ORDER BY " & cCMConstant.Description
                    ' The random suffix makes each query text differ before encryption, and the
                    ' log keeps the readable form.
                    If CDbl(gc_strSqlEncrypt) = 1 Then
                        gc_strRandomKey = CStr(Rnd())
                        sql = sql & " --" & gc_strRandomKey
                        Logger.WriteLog(LogCategory.Query, "SQL Query : " & sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = DBHelper.GetDataTable(sql, gc_strConnString, gc_strDBProvider, gc_arrDBParams(0), ptsenc, gc_strSqlEncrypt).DefaultView
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup does not open on a click in the text; the Space shortcut set next
                    ' opens it instead.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShortcutKeyToShowPopup = New KeyShortcut(Keys.Space)
                    Dim info As LookUpColumnInfo
                    Dim info1 As LookUpColumnInfo
                    info = New LookUpColumnInfo(cCMConstant.Description, 8, "")
                    info1 = New LookUpColumnInfo(cCMConstant.PKTable, 8, cCMConstant.PKTable)
                    .Properties.Columns.Add(info)
                    .Properties.Columns.Add(info1)
                    .Properties.DisplayMember = cCMConstant.Description
                    .Properties.ValueMember = cCMConstant.PKTable
                    ' The key column stays in the column set so ValueMember can supply the
                    ' EditValue, but it is hidden from the user.
                    .Properties.Columns(cCMConstant.PKTable).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "FatcaIDProofs"
    Friend Sub leFatcaSHIDProof1_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHIDProof1.HandleCreated, leFatcaSHIDProof2.HandleCreated, leFatcaSHIDProof3.HandleCreated, leFatcaSHIDProof4.HandleCreated, leFatcaTHIDProof1.HandleCreated, leFatcaTHIDProof2.HandleCreated, leFatcaTHIDProof3.HandleCreated, leFatcaTHIDProof4.HandleCreated, leFatcaIDProof1.HandleCreated, leFatcaIDProof2.HandleCreated, leFatcaIDProof3.HandleCreated, leFatcaIDProof4.HandleCreated
        If gc_strAppMode = CCMeModeMaker Then Exit Sub
        Dim sql As String = ""
        Dim ptsenc As String = ""
        Try
            ' Clearing the source first makes the check below always pass, so the branch list is
            ' queried again on every handle creation.
            sender.Properties.DataSource = Nothing
            If sender.Properties.DataSource Is Nothing Then
                ' Single quotes are doubled to keep the entity text inside the SQL literal, so
                ' O'Neil is sent as O''Neil.
                sql = "SELECT PK_CMNTBL_04_Branch,BranchDesc FROM quicksupport.CMNTBL_04_Branch where KRAEntity='" & gc_frmCustomer.loUsrKRADetails.ctxtfhkraentity.Text.ToString().Trim().Replace("'", "''") & "'"
                With sender
                    If CDbl(gc_strSqlEncrypt) = 1 Then
                        gc_strRandomKey = CStr(Rnd())
                        sql = sql & " --" & gc_strRandomKey
                        Logger.WriteLog(LogCategory.Query, "SQL Query : " & sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = DBHelper.GetDataTable(sql, gc_strConnString, gc_strDBProvider, gc_arrDBParams(0), ptsenc, gc_strSqlEncrypt).DefaultView
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShortcutKeyToShowPopup = New KeyShortcut(Keys.Space)
                    ' Columns are added only when none exist, so repeated handle creation does not
                    ' add the same two columns twice.
                    If .Properties.Columns.Count = 0 Then
                        Dim info As LookUpColumnInfo
                        Dim info1 As LookUpColumnInfo
                        info = New LookUpColumnInfo("BranchDesc", 20, "")
                        info1 = New LookUpColumnInfo("PK_CMNTBL_04_Branch", 20, "")
                        .Properties.Columns.Add(info)
                        .Properties.Columns.Add(info1)
                    End If
                    .Properties.DisplayMember = "BranchDesc"
                    .Properties.ValueMember = "PK_CMNTBL_04_Branch"
                    ' The lookup by name relies on the column added above.
                    .Properties.Columns("PK_CMNTBL_04_Branch").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
