' Builds SQL query text for two export reports, filtered by a sale-letter date range given as
' dd/mm/yyyy strings. Each function doubles single quotes in the dates and logs the selection
' number. It then picks a query by that number and, when the caller passes the flag "CKS_IN_SQL",
' appends a random number and returns the text encrypted by CommonCryptoEngine.EncryptSql instead
' of plain. Neither function runs the query; the caller gets only the string.
Imports CCMService.Common
Partial Public Class clsImportExport
#Region "Export Procedures"
    ''' <summary>
    ''' Returns beneficiary rows from approvals joined to allocations and the beneficiary master;
    ''' the selection number chooses acknowledged (1) or rejected (2) sale letters.
    ''' </summary>
    Public Function getExportUCC(loclsconnect As clsconnection, tnAngleselection As Integer, tcfromdate As String, tctodate As String, gcksinsql As String) As String
        Try
            Dim Str = String.Empty
            ' Doubling quotes keeps each date inside its to_date literal, so an input such as 0'1
            ' becomes 0''1 in the SQL text.
            tcfromdate = Replace(tcfromdate, "'", "''")
            tctodate = Replace(tctodate, "'", "''")
            loclsconnect.WriteLog("** In " & Reflection.MethodBase.GetCurrentMethod().Name & " and Angle is " & tnAngleselection)

            ' Any selection other than 1 or 2 leaves Str empty, so the function returns an empty
            ' string, or its encrypted form when the flag is set.
            Select Case tnAngleselection
                Case 1
                    Str = ""
                    ' Entity_Type codes 01 to 05 map to labels, for example '03' gives 'HUF'; any
                    ' other code matches no branch and yields null for ENTITY.
                    Str = Str + "select saleletterno , case when x.Entity_Type='01' then 'INDIVIDUAL'"
                    Str = Str + " when x.Entity_Type='02' then 'COMPANY' when x.Entity_Type='03' then 'HUF' "
                    Str = Str + " when x.Entity_Type='04' then 'PARTNERSHIP' "
                    Str = Str + " when x.Entity_Type='05' then 'ASSOCIATION OF PERSONS' "
                    Str = Str + "  end  as ENTITY ,"
                    ' Each name part is trimmed and prefixed by a space only when present, so
                    ' first 'A', a blank second name and third 'C' give 'A C'.
                    Str = Str + " ltrim(rtrim(x.first_name)) ||  "
                    Str = Str + " case when trim(x.second_name) is not null then ' ' || ltrim(rtrim(x.second_name)) end ||  "
                    Str = Str + " case when trim(x.third_name) is not null then ' ' || ltrim(rtrim(x.third_name)) end "
                    Str = Str + " as ""BENEFICIARY_IND_NAME"","
                    Str = Str + " case when x.PAN is not null THEN x.PAN "
                    Str = Str + "when x.PAN is null THEN ''  end as ""PAN_BEN"""
                    Str = Str + ", r.GST_Registration_Number OA_GSTIN"
                    ' Voucher_No and Voucher_Date are always empty columns that only fix the shape
                    ' of the export.
                    Str = Str + ", '' Voucher_No"
                    Str = Str + ", '' Voucher_Date"
                    Str = Str + " from app_allocation r "
                    Str = Str + " inner join app_approval a on r.Services_Order_No = a.services_order_no"
                    Str = Str + " INNER JOIN APP_BAM_BENEFICIARY_MASTER X ON R.CUSTOMER_SEQ_NO = X.CUSTOMER_SEQ_NO"
                    Str = Str + " where a.sale_letter_status='ACK'"
                    ' Both bounds are inclusive, and both dates must parse with the dd/mm/yyyy
                    ' mask or the database rejects the query.
                    Str = Str + " and a.Sale_Letter_Date >=to_date('" + tcfromdate + "','dd/mm/yyyy')"
                    Str = Str + " And a.Sale_Letter_Date <=to_date('" + tctodate + "','dd/mm/yyyy')"
                Case 2
                    Str = ""
                    Str = Str + "select saleletterno , case when x.Entity_Type='01' then 'INDIVIDUAL' "
                    Str = Str + " when x.Entity_Type='02' then 'COMPANY' when x.Entity_Type='03' then 'HUF' "
                    Str = Str + " when x.Entity_Type='04' then 'PARTNERSHIP' "
                    Str = Str + " when x.Entity_Type='05' then 'ASSOCIATION OF PERSONS' "
                    Str = Str + "  end  as ENTITY ,"
                    Str = Str + " ltrim(rtrim(x.first_name)) ||  "
                    Str = Str + " case when trim(x.second_name) is not null then ' ' || ltrim(rtrim(x.second_name)) end ||  "
                    Str = Str + " case when trim(x.third_name) is not null then ' ' || ltrim(rtrim(x.third_name)) end "
                    Str = Str + " as ""BENEFICIARY_IND_NAME"","
                    Str = Str + " case when x.PAN is not null THEN x.PAN "
                    Str = Str + "when x.PAN is null THEN ''  end as ""PAN_BEN"""
                    Str = Str + ", r.GST_Registration_Number OA_GSTIN"
                    Str = Str + ", '' Voucher_No"
                    Str = Str + ", '' Voucher_Date"
                    Str = Str + " from app_allocation r "
                    Str = Str + " inner join app_approval a on r.Services_Order_No = a.services_order_no"
                    Str = Str + " INNER JOIN APP_BAM_BENEFICIARY_MASTER X ON R.CUSTOMER_SEQ_NO = X.CUSTOMER_SEQ_NO"
                    ' This branch matches selection 1 line for line except for the 'REJ' status
                    ' filter.
                    Str = Str + " where a.sale_letter_status='REJ'"
                    Str = Str + " and a.Sale_Letter_Date >=to_date('" + tcfromdate + "','dd/mm/yyyy')"
                    Str = Str + " And a.Sale_Letter_Date <=to_date('" + tctodate + "','dd/mm/yyyy')"
            End Select

            If gcksinsql = "CKS_IN_SQL" Then
                ' Rnd returns a value from 0 up to but not including 1, so two calls with the same
                ' inputs usually produce different text before encryption.
                randomnum = Rnd()
                Str = Str & " " & randomnum
                Logger.WriteLog(LogCategory.Runtime, "getExportUCC:  " & Str)
                Str = CCMService.Common.CommonCryptoEngine.EncryptSql(Str, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Runtime, "getExportUCC Encrypted is:  " & Str)
            End If

            Return Str
        Catch ex As Exception
            ' After catchoperation handles the error, no Return runs, so the function yields
            ' Nothing rather than a string.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns stamp duty rows per sale letter with service name, corporate name, client, branch
    ''' and department, plus five always-empty voucher and payment columns.
    ''' </summary>
    Public Function getExportStampduty(loclsconnect As clsconnection, tnAngleselection As Integer, tcfromdate As String, tctodate As String, gcksinsql As String) As String
        Try
            Dim Str = String.Empty
            tcfromdate = Replace(tcfromdate, "'", "''")
            tctodate = Replace(tctodate, "'", "''")
            loclsconnect.WriteLog("** In " & Reflection.MethodBase.GetCurrentMethod().Name & " and Angle is " & tnAngleselection)

            ' Only selection 1 builds a query; any other number returns an empty string, or its
            ' encrypted form when the flag is set.
            Select Case tnAngleselection
                Case 1
                    Str = ""
                    Str = Str + "select SL.SALELETTERNO Order_Ref_No, S3.SERVICES_NAME , c.Name, "
                    Str = Str + "SL.CLIENTID, SL.BRANCH_CODE, E.DEPARTMENT_CODE, SL.STAMP_DUTY_AMOUNT, '' STAMP_DUTY_VOUCHER_NO"
                    Str = Str + ", '' STAMP_DUTY_VOUCHER_DATE"
                    Str = Str + ", '' STAMP_PAYMENT_DATE"
                    Str = Str + ", '' STAMP_PAYMENT_VOUCHER_NO"
                    Str = Str + ", '' STAMP_PAYMENT_VOUCHER_DATE"
                    Str = Str + " from App_Approval SL INNER JOIN APP_ALLOCATION E ON SL.SERVICES_ORDER_NO = E.SERVICES_ORDER_NO "
                    Str = Str + " Inner join App_cards_corporate_master d on d.app_no = e.app_no "
                    ' The corporate link requires both the application number and the customer
                    ' sequence number to match, so a card record for another customer is excluded.
                    Str = Str + " INNER JOIN app_corporate_master C ON d.corporate_seq_no = c.corporate_seq_no and e.customer_seq_no = d.customer_seq_no "
                    Str = Str + " INNER JOIN app_services S3 ON SL.SERVICES_CODE = S3.SERVICES_CODE"
                    Str = Str + " where SL.Sale_Letter_Date >=to_date('" + tcfromdate + "','dd/mm/yyyy') And SL.Sale_Letter_Date <=to_date('" + tctodate & "','dd/mm/yyyy')"
            End Select

            ' This follows the same random suffix and encryption steps as getExportUCC, including
            ' its log labels.
            If gcksinsql = "CKS_IN_SQL" Then
                randomnum = Rnd()
                Str = Str & " " & randomnum
                Logger.WriteLog(LogCategory.Runtime, "getExportUCC:  " & Str)
                Str = CCMService.Common.CommonCryptoEngine.EncryptSql(Str, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Runtime, "getExportUCC Encrypted is:  " & Str)
            End If
            Return Str
        Catch ex As Exception
            ' As in getExportUCC, a caught exception leaves the return value Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
#End Region
End Class
