' Loads the bank-name and bank-product lookup lists of the LD details control from
' CLTCONTACTDETAILS, filtered by the firm selected in leldfirmname. Each list gets its own SQL
' string, which is salted, logged and encrypted when liActualFlag is 1. The string is then run
' through ClsDbTable.TableOperations.GetTable and the result is bound to its lookup editor.
' leldfirmname must hold a value first, because its EditValue is read directly.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits XtraForm

    Public Sub FillleldBankProduct()

        Try
            Dim lsSql As String = ""
            Dim lsErrMsg As String = ""

            lsSql = String.Empty
            lsSql += " SELECT DISTINCT TRIM(A.BANKNAME)AS DISPLAYMEMBER"
            lsSql += " ,TRIM(A.BANKNAME)AS VALUEMEMBER FROM CLTCONTACTDETAILS A"
            lsSql += " WHERE 1=1"
            ' Single quotes in the firm name are doubled so the value stays inside the SQL string
            ' literal.
            lsSql += " AND A.FIRMNAME='" & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & "'"

            lsSql += " ORDER BY 1 "

            ' When liActualFlag is 1, a fresh random salt is appended after a separator, the plain
            ' query is logged, and the text is encrypted before GetTable; otherwise plain SQL is
            ' sent.
            If liActualFlag = 1 Then
                gsRandomSalt = CStr(Rnd())
                lsSql = lsSql & "<SEPARATOR>" & gsRandomSalt
                Logger.WriteLog(LogCategory.Sql, "Query : " & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, "<SQL_ENCRYPTION_KEY>")
            End If
            loUsrLDDetails.leldbankname.Properties.DataSource = ClsDbTable.TableOperations.GetTable(lsSql, ActualEntry, UserID, gaSessionInfo(0), lsErrMsg, liActualFlag).DefaultView
            With loUsrLDDetails.leldbankname.Properties
                ' Columns are added only on the first load, so repeated calls rebind data without
                ' duplicating columns.
                If .Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo("DISPLAYMEMBER", 30, "Bank Name"))
                    .Columns.Add(New LookUpColumnInfo("VALUEMEMBER", 10, "Value Member"))
                End If
                .DisplayMember = "DISPLAYMEMBER"
                .ValueMember = "VALUEMEMBER"
                .SearchMode = SearchMode.AutoComplete
            End With

            lsSql = String.Empty
            lsSql += " SELECT DISTINCT TRIM(A.BANKPRODUCTDESC)AS MODENAME"
            lsSql += " ,A.LDPRODCODE FROM CLTCONTACTDETAILS A"
            lsSql += " WHERE 1=1"
            lsSql += " AND A.FIRMNAME='" & loUsrLDDetails.leldfirmname.EditValue.ToString.Replace("'", "''") & "'"

            lsSql += " ORDER BY 1 "

            If liActualFlag = 1 Then
                gsRandomSalt = CStr(Rnd())
                lsSql = lsSql & "<SEPARATOR>" & gsRandomSalt
                Logger.WriteLog(LogCategory.Sql, "Query : " & lsSql)
                lsSql = CommonCryptoEngine.EncryptSql(lsSql, "<SQL_ENCRYPTION_KEY>")
            End If
            loUsrLDDetails.leldbankproddesc.Properties.DataSource = ClsDbTable.TableOperations.GetTable(lsSql, ActualEntry, UserID, gaSessionInfo(0), lsErrMsg, liActualFlag).DefaultView
            With loUsrLDDetails.leldbankproddesc.Properties
                If .Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo("MODENAME", 20, "Product Name"))
                    .Columns.Add(New LookUpColumnInfo("LDPRODCODE", 10, "Product Code"))
                End If
                .ShowPopupShadow = False
                .SearchMode = SearchMode.AutoComplete
                .DisplayMember = "MODENAME"
                .ValueMember = "LDPRODCODE"
                ' LDPRODCODE stays the value member but is hidden, so users pick by description
                ' alone.
                .Columns("LDPRODCODE").Visible = False
            End With
        Catch ex As Exception
            ' Any failure, including a null firm EditValue, goes to AddError instead of
            ' propagating.
            AddError(ex, Nothing)
        End Try
    End Sub

End Class
