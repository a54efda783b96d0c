' Counts, for each segment in a semicolon-separated list, how many checked client rows in the grid
' have a matching transfer record. Each check builds a SQL count query for one client, transfer
' number and segment, then compares the text that clsValidate.GetRecord returns. Results go to the
' moexchangewisetotalrec field as "segment~count" entries. Option Compare Text makes those message
' comparisons case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.ServiceModel
Imports System.DirectoryServices
Imports System.IO.Compression
Imports Renci.SshNet
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Rebuilt from empty on every FillTotalrecArray call, so entries never accumulate across
    ''' calls.
    ''' </summary>
    Dim moexchangewisetotalrec As ArrayList

    Private Function FillTotalrecArray(ByVal lcexchange As String)



        moexchangewisetotalrec = New ArrayList

        Dim strarr() As String = Split(lcexchange, ";")
        Dim i As Integer
        Dim lcstr As String
        Dim lstrsql As String
        Dim lctctrecmsg As String = ""
        Dim clsvalobj As New clsValidate
        Dim lcmcxcdslval As Integer = 0
        Dim lcmcxcdslrec As Integer = 0
        ' Clearing filters makes RowCount and row handles 0 to RowCount-1 span all rows, not just
        ' the visible ones.
        If grvwClientList.FilteredColumnsCount > 0 Then
            grvwClientList.ClearColumnsFilter()
        End If

        Try
            ' --- Fix Start: Focus خارج loop ---
            Dim lnfocr As Integer = CInt(grvwClientList.FocusedRowHandle = -1)
            ' --- Fix End ---
            For Each lcstr In strarr
                ' The count restarts per segment, so "NSE;BSE" with one confirmed checked row
                ' under NSE only yields "NSE~1" and "BSE~0".
                lcmcxcdslval = 0
                For i = 0 To grvwClientList.RowCount - 1
                    If grvwClientList.GetRowCellValue(i, "CHECKED_YN") = 1 Then
                        lstrsql = ""
                        lctctrecmsg = ""

                        ' Embedded single quotes are doubled so the grid values stay inside the
                        ' SQL string literals.
                        lstrsql = "Select count(*) TOTCNT from transfer_details where client_cd='" & Replace(Convert.ToString(grvwClientList.GetRowCellValue(i, "CLIENT_CD")), "'", "''") & "'" & " and transfer_number='" & Replace(Convert.ToString(grvwClientList.GetRowCellValue(i, "TRANSFER_NUMBER")), "'", "''") & "'" & " and segment='" & Replace(lcstr, "'", "''") & "'"
                        ' Closure mode counts status A records; otherwise only status P records
                        ' are counted.
                        If ChkSegmentClosoure.Checked Then
                            lstrsql &= " and upper(status)='A'"
                        Else
                            lstrsql &= " and upper(status)='P'"
                        End If


                        If strAllowCCMMenuCryptURL = 1 Then
                            RandomNum = Rnd()
                            lstrsql &= " and upper(company_cd)='" & RandomNum
                            Logger.WriteLog(LogCategory.Information, "Before Encypt Query" & lstrsql)
                            ' When the flag is 1, the query is encrypted with the "CCM" key before
                            ' GetRecord runs it.
                            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "CCM")
                        End If

                        lctctrecmsg = clsvalobj.GetRecord(lstrsql, strAllowCCMMenuCryptURL)

                        ' The expected message depends on the same checkbox that chose the status
                        ' filter.
                        If ChkSegmentClosoure.Checked Then
                            If lctctrecmsg = "Request To Transfer Under Transit" Then


                                lcmcxcdslval += 1

                            End If
                        Else
                            If lctctrecmsg = "Request To Transfer Confirmed" Then


                                lcmcxcdslval += 1

                            End If


                        End If

                    End If
                Next

                moexchangewisetotalrec.Add(lcstr & "~" & CStr(lcmcxcdslval))



            Next

        Catch ex As Exception
            Logger.WriteLog(LogCategory.Information, "FillTotalrecArray failed: " & ex.Message)
            ' The error is logged and then rethrown, so callers still see the failure.
            Throw
        End Try

    End Function

End Class
