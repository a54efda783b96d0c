' Checks whether a depository participant code, ID and firm code match an active firm, and records
' the outcome in form-level fields. SetDPPoa builds the lookup query, may tag and encrypt it, runs
' it through CheckerTrans.GetData, then fills lPOADevMsg and the Rec fields from the first row.
' Callers read these fields after the call.
Imports ChilkatDotNet4
Imports CCMService.Common
Imports CCMService.MasterEntityAPI
Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Security.Cryptography

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Holds "1" on a match; otherwise it holds a message for the user.
    ''' </summary>
    Friend lPOADevMsg As String
    Friend RecIsFirm As Boolean
    Friend RecFirm As String
    Friend RecBranchId As Integer
    Friend RecCdpNo As String

    Public Sub SetDPPoa(ByRef lcdpcode As String, ByRef lcdpid As String, ByRef lcfirm As String)
        Try

            Dim lQuery As String = ""

            Dim lErrText As String = ""
            lQuery = String.Empty
            lQuery += "SELECT FK_D.firmid, " & vbCrLf
            lQuery += "       fi.NAME  AS Firmname, " & vbCrLf
            lQuery += "       FK_D.CDPID, " & vbCrLf
            lQuery += "       FK_D.CDPCODE" & vbCrLf
            lQuery += "FROM   SWA.T_FK_dpp_firm FK_D " & vbCrLf
            lQuery += "       INNER JOIN SWA.m_firm FI " & vbCrLf
            lQuery += "            ON  FK_D.firmid = FI.FIRMID" & vbCrLf
            lQuery += "            AND FI.isactive = 1 " & vbCrLf
            ' Each value has its single quotes doubled before it goes inside a SQL string literal,
            ' so O'Neil becomes O''Neil.
            lQuery += "WHERE  FK_D.CDPCODE = '" & Replace(lcdpcode, "'", "''") & "'"
            lQuery += " AND FK_D.CDPID='" & Replace(lcdpid, "'", "''") & "'"
            lQuery += " AND fi.FIRMCODE= '" & Replace(lcfirm, "'", "''") & "'"

            ' When the flag is 1, a random SQL comment is appended and the plain query is logged
            ' before encryption. The same flag goes to GetData.
            If LegacyCompleteCheckFlag = 1 Then
                validationval = Rnd()

                lQuery += " --" & validationval
                Logger.WriteLog(LogCategory.ENT, "QUERYENCSETDDPPOA : " & lQuery)
                lQuery = CommonCryptoEngine.EncryptSql(lQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If

            Dim DT_DPCode As DataTable = CheckerTrans.GetData(lQuery, ServerTypeCheck, selectedConnectionString, selectedServer(0), lErrText, LegacyCompleteCheckFlag)
            If DT_DPCode IsNot Nothing Then
                If DT_DPCode.Rows.Count > 0 Then
                    lPOADevMsg = "1"


                    ' Column 0 is firmid, converted from its string form into the Integer field.
                    ' RecFirm takes CDPCODE, not the firm name.
                    RecBranchId = DT_DPCode.Rows(0)(0).ToString
                    RecCdpNo = DT_DPCode.Rows(0)("CDPID").ToString
                    RecFirm = DT_DPCode.Rows(0)("CDPCODE").ToString
                    RecIsFirm = True
                Else
                    lPOADevMsg = "Authorised Person Does Not Exists, Please Authorise through Add Client Selection Screen"
                    ' Only RecIsFirm and lPOADevMsg are reset here. The other Rec fields keep
                    ' earlier values.
                    RecIsFirm = False
                End If
                DT_DPCode.Dispose()
            Else
                lPOADevMsg = "Authorised Person Does Not Exists, Please Authorise through Add Client Selection Screen"
                RecIsFirm = False
            End If
        Catch ex As Exception
            ' The exception is logged and swallowed, so every field keeps its previous value.
            LogError(ex, Nothing)
        End Try
    End Sub

End Class
