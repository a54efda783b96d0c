' Loads NSDL records for the client in mnpcommonclientnumber into two grids on loUsrNSDLDetails:
' holder and other-account details, and nominee records. Both methods follow the same path. They
' build SQL text filtered by client number, and when Gstrocharge is 1 they salt, log and encrypt
' it. They send it through objclsSendReceive.SendReceivemessage, bind the returned table's
' DefaultView, call setNSDLGrids with a grid key, and then style named columns. Set
' mnpcommonclientnumber before calling either method; each call also overwrites the shared
' Gstrrandomno. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Net.Http
Imports System.Text.Json
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Data
Imports DevExpress.Spreadsheet.Commands.Internal
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.TileNavPane.ButtonPanelControl
Imports DevExpress.XtraExport.Xls
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.VisualBasic.Devices

Partial Public Class FrmClientMaster_New : Inherits XtraForm : Implements IMenuDetails

#Region "Pro"
#End Region


    ''' <summary>
    ''' Fills grconnsdlnholderdetails with one row per other-detail record and nominee pair. The
    ''' left outer nominee join repeats an account row for each nominee it has. An account with no
    ''' nominees still appears once, with its nominee columns null.
    ''' </summary>
    Public Sub ShowNSDLOtherHolderdt()
        Dim injcntr As Integer = 0
        Dim lodtbl As DataTable
        Dim lclsothersettingdetails As New LDcommonFunctions
        Dim lstrerror As String = ""
        Try
            Dim lstrselectqry As String = ""
            lstrselectqry = String.Empty

            ' The leading "--" line labels the query with its form and method. The vbCrLf ends
            ' that SQL comment so the SELECT that follows is not commented out too.
            lstrselectqry &= "--FrmClientMaster.ShowNSDLOtherHolderdt" & vbCrLf
            lstrselectqry &= "  SELECT HOLD.CCND_CLIENT_NUMBER,NSDL.CCNN_HOLDER_CATEGORY_AC, CCNA_ACCOUNT_STATUS,HOLD.CCNN_HOLDER_CATEGORY,"
            lstrselectqry &= "  HOLD.CCNA_HLDR_FIRST_NAME,HOLD.CCNA_HLDR_MIDDLE_NAME,HOLD.CCNA_HLDR_LAST_NAME , NSDL.CCNN_DP_INTERNAL_REF,"
            lstrselectqry &= "  NSDL.CCNA_DP_ID,NSDL.CCNA_BENE_ACCOUNT_NUMBER ,NSDL.CCNA_BENE_ACCOUNT_NAME, NSDL.CCNA_HOLDER_STATUS_CODE, "
            lstrselectqry &= "  NSDL.CCNA_BALANCE_LOCKED_FOR_SHORT_CRLAT, NSDL.CCNA_REASON_CODE_FOR_A_CL ,NSDL.CCNN_SETTLEMENT_QTY,"
            lstrselectqry &= "  NSDL.CCNA_MODEOFOPERTION_CODE,NSDL.CCNA_POAN,NSDL.CCNC_POA_STATUS ,NSDL.CCND_POA_VALIDITY ,NSDL.CCNN_UCC_FLAG,"
            lstrselectqry &= "  NSDL.CCNN_NOMINATION_FLAG,NSDL.CCNN_SPECIAL_AC_FLAG,NSDL.CCNN_NRI_AC_FLAG,NSDL.CCNA_RESIDENT_STATUS , "
            lstrselectqry &= "  NOMM.CCNA_NOMINEE_NAME ,NOMM.CCND_NOMINEE_DOB ,NOMM.CCNN_NOMINEE_SHARE_PERCENT, NOMM.CCNA_NOMINEE_RELATION ,"
            lstrselectqry &= "  NOMM.CCNC_GUARDIAN_CATEGY ,NOMM.CCNC_NOMINEE_TYPE,NOMM.CCNN_ID ,NSDL.CCND_OTHER_CREATED_ON ,HISTORY.CCND_FROM_DATE ,HISTORY.CCND_TO_DATE"
            lstrselectqry &= " FROM CCT_NSDL_OTHER_DETAILS  NSDL "
            ' LISTAGG collapses every disable-history row for one reference into a single
            ' comma-separated string. For example, two rows with from dates A and B become "A,B"
            ' in CCND_FROM_DATE. A list too long for the column is cut off and ends with '...',
            ' with no count.
            lstrselectqry &= " LEFT JOIN (SELECT DIS.CCNN_OTHER_INTERNAL_REF , LISTAGG (DIS.CCND_FROM_DATE, ',' ON OVERFLOW TRUNCATE '...' WITHOUT COUNT) "
            lstrselectqry &= " WITHIN GROUP (ORDER BY DIS.CCNN_OTHER_INTERNAL_REF ) CCND_FROM_DATE , "
            lstrselectqry &= " LISTAGG (DIS.CCND_TO_DATE, ',' ON OVERFLOW TRUNCATE '...' WITHOUT COUNT) WITHIN GROUP (ORDER BY DIS.CCNN_OTHER_INTERNAL_REF ) CCND_TO_DATE "
            lstrselectqry &= " FROM CCT_NSDL_OTHER_DTLS_DISABLE DIS GROUP BY DIS.CCNN_OTHER_INTERNAL_REF) HISTORY ON "
            ' HISTORY is left-joined, so accounts without any disable history keep null
            ' CCND_FROM_DATE and CCND_TO_DATE.
            lstrselectqry &= " HISTORY.CCNN_OTHER_INTERNAL_REF = NSDL.CCNN_OTHER_INTERNAL_REF LEFT OUTER JOIN CCT_NSDL_OTHER_NOMINEE_DT NOMM ON "
            lstrselectqry &= " NOMM.CCNN_OTHER_INTERNAL_REF = NSDL.CCNN_OTHER_INTERNAL_REF "
            ' The inner join to the holder table drops other-detail rows that have no matching
            ' holder. It also makes the client-number filter below possible.
            lstrselectqry += " INNER JOIN CCT_CLIENT_MASTER_HOLDER HOLD ON (HOLD.CCNN_INTERNAL_REF = NSDL.CCNN_CLIENT_INTERNAL_REF)  "
            ' Only rows whose delete flag is exactly '0' are shown.
            lstrselectqry &= " WHERE NSDL.CCNC_DELETE_FLAG = '0'"
            ' The client number is appended without quotes, so the SQL compares it as a literal
            ' value, not as a string.
            lstrselectqry = lstrselectqry & " AND HOLD.CCND_CLIENT_NUMBER =" & mnpcommonclientnumber
            ' In this mode the plain query gets "||" plus a Rnd value between 0 and 1. It is
            ' logged before encryption, and only the encrypted text is sent. In any other mode the
            ' plain text goes out as built.
            If Gstrocharge = 1 Then
                Gstrrandomno = CStr(Rnd())
                lstrselectqry = lstrselectqry & "||" & Gstrrandomno
                Logger.WriteLog(LogCategory.Debug, "gSQLString: " & lstrselectqry)
                lstrselectqry = CommonCryptoEngine.EncryptSql(lstrselectqry, "<ENCRYPTION_KEY>")
            End If
            ' The result is either a DataTable or Nothing. The error text variable and the first
            ' entry of garroctransaction are passed along with the connection values.
            lodtbl = objclsSendReceive.SendReceivemessage(lstrselectqry, Gstroceditval, Gstrocsocet, garroctransaction(0), lstrerror, Gstrocharge)
            ' If the call returns Nothing, the grid keeps whatever DataSource it already had. A
            ' table with zero rows clears the grid instead.
            If lodtbl IsNot Nothing Then
                If lodtbl.Rows.Count > 0 Then
                    ' The grid binds to the table's DefaultView and is made read-only, so users
                    ' cannot edit the fetched rows.
                    loUsrNSDLDetails.grconnsdlnholderdetails.DataSource = lodtbl.DefaultView
                    loUsrNSDLDetails.grvwnsdlholderdt.OptionsBehavior.Editable = False
                Else
                    loUsrNSDLDetails.grconnsdlnholderdetails.DataSource = Nothing
                End If
            End If
            ' The table is disposed on every path that gets this far, whether or not it was bound.
            If lodtbl IsNot Nothing Then lodtbl.Dispose()
            ' setNSDLGrids runs with the key "holderotherdt" even when nothing was bound, and
            ' always before the column styling below.
            setNSDLGrids("holderotherdt")
            ' Styling runs whenever any source is bound, including an older one left in place when
            ' the call returned Nothing.
            If loUsrNSDLDetails.grconnsdlnholderdetails.DataSource IsNot Nothing Then
                SetFontStyleHolder("CCNN_DP_INTERNAL_REF")
                SetFontStyleHolder("CCNA_DP_ID")
                SetFontStyleHolder("CCNA_BENE_ACCOUNT_NUMBER")
                SetFontStyleHolder("CCNA_BENE_ACCOUNT_NAME")
                SetFontStyleHolder("CCNA_ACCOUNT_STATUS")
                SetFontStyleHolder("CCNN_HOLDER_CATEGORY_AC")
                SetFontStyleHolder("CCNN_HOLDER_CATEGORY")
                SetFontStyleHolder("CCNA_HLDR_FIRST_NAME")
                SetFontStyleHolder("CCNA_HLDR_MIDDLE_NAME")
                SetFontStyleHolder("CCNA_HLDR_LAST_NAME")
                SetFontStyleHolder("CCNA_HOLDER_STATUS_CODE")
                SetFontStyleHolder("CCNN_SETTLEMENT_QTY")
                SetFontStyleHolder("CCNA_BALANCE_LOCKED_FOR_SHORT_CRLAT")
                SetFontStyleHolder("CCNA_REASON_CODE_FOR_A_CL")
                SetFontStyleHolder("CCNA_MODEOFOPERTION_CODE")
                SetFontStyleHolder("CCNA_POAN")
                SetFontStyleHolder("CCNC_POA_STATUS")
                SetFontStyleHolder("CCND_POA_VALIDITY")
                SetFontStyleHolder("CCNN_UCC_FLAG")
                SetFontStyleHolder("CCNN_NOMINATION_FLAG")
                SetFontStyleHolder("CCNN_SPECIAL_AC_FLAG")
                SetFontStyleHolder("LBLCCNN_CLRG_NONCLRG_FLG")
                SetFontStyleHolder("CCNN_NRI_AC_FLAG")
                SetFontStyleHolder("CCNA_RESIDENT_STATUS")
                SetFontStyleHolder("CCND_OTHER_CREATED_ON")
                SetFontStyleHolder("CCND_FROM_DATE")
                SetFontStyleHolder("CCND_TO_DATE")
            End If
        Catch ex As Exception
            ' Every exception from building, sending or binding goes to HandleException. The
            ' method does not rethrow, so callers continue normally.
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills grconnsdlclnomineedt with nominee KYC DP rows for the client. Only rows that link
    ''' through every inner join appear: nominee detail, NSDL other detail, and holder.
    ''' </summary>
    Public Sub ShownsdlnomineeRecord()
        Dim injcntr As Integer = 0
        Dim lstrselect As String = ""
        Dim lstrerror As String = String.Empty
        Dim lclsothersettingdetails As New LDcommonFunctions
        Try
            lstrselect = ""
            lstrselect += "--FrmClientmaster.ShownsdlnomineeRecord" & vbCrLf
            lstrselect += "SELECT DP.CCNN_INTERNAL_REF, HOLD.CCND_CLIENT_NUMBER, DP.CCNN_DPM_ID, DP.CCNN_DP_INTERNAL_REF, DP.CCND_DP_EFCTIVE_FROM_DATE, "
            lstrselect += "DP.CCND_DP_EFCTIVE_TO_DATE, HOLD.CCNA_HLDR_FIRST_NAME,"
            lstrselect += "HOLD.CCNA_HLDR_MIDDLE_NAME,HOLD.CCNA_HLDR_LAST_NAME,DP.CCNN_CRTD_BY , DP.CCND_CREATED_ON, DP.CCNN_MDFD_BY ,"
            lstrselect += "DP.CCND_MODIFIED_ON, DP.CCNN_APPROVED_BY,DP.CCND_APPROVED_ON,det.CCNC_NOMINEE_TYPE ,det.CCNN_NOMINEE_SHARE_PERCENT , "
            lstrselect += "DP.CCNN_CHILD_INTERNAL_REF,NSDL.CCNN_INTERNAL_REF,NSDL.CCND_CLIENT_NUMBER,NSDL.CCNA_DP_ID,NSDL.CCNA_BENE_ACCOUNT_NUMBER,"
            lstrselect += "NSDL.CCNA_MODEOFOPERTION_CODE,NSDL.CCNA_POAN ,NSDL.CCNN_NOMINATION_FLAG,NSDL.CCND_OTHER_CREATED_ON , DP.CCND_DP_E_T_D "
            lstrselect += "FROM CCT_NOMINEE_KYC_DP DP INNER JOIN "
            lstrselect += "CCT_NSDL_OTHER_NOMINEE_DT det ON det.CCNN_CHILD_INTERNAL_REF = DP.CCNN_INTERNAL_REF INNER JOIN CCT_NSDL_OTHER_DETAILS NSDL ON "
            lstrselect += "det.CCNN_OTHER_INTERNAL_REF = NSDL.CCNN_INTERNAL_REF INNER JOIN CCT_CLIENT_MASTER_HOLDER HOLD ON "
            ' This filter excludes only '1', so delete-flag values other than '0' and '1' also
            ' pass here. Rows with a null flag do not pass, because comparing NULL gives no true
            ' result.
            lstrselect += "HOLD.CCNN_INTERNAL_REF = NSDL.CCNN_CLIENT_INTERNAL_REF WHERE NSDL.CCNC_DELETE_FLAG <> '1'"
            ' A trailing space follows the client number before any "||" suffix is appended.
            lstrselect = lstrselect & " AND HOLD.CCND_CLIENT_NUMBER =" & mnpcommonclientnumber & " "
            If Gstrocharge = "1" Then
                Gstrrandomno = CStr(Rnd())
                lstrselect = lstrselect & "||" & Gstrrandomno
                Logger.WriteLog(LogCategory.Debug, "gSQLString: " & lstrselect)
                lstrselect = CommonCryptoEngine.EncryptSql(lstrselect, "<ENCRYPTION_KEY>")
                ' A second log entry records the encrypted text that is actually sent.
                Logger.WriteLog(LogCategory.Debug, "gSQLString Nomine; " + lstrselect)
            End If
            Dim lodtbl As DataTable
            lodtbl = objclsSendReceive.SendReceivemessage(lstrselect, Gstroceditval, Gstrocsocet, garroctransaction(0), lstrerror, Gstrocharge)
            If lodtbl IsNot Nothing Then
                If lodtbl.Rows.Count > 0 Then
                    ' The binding, read-only setting and clearing rules are the same as for the
                    ' holder grid.
                    loUsrNSDLDetails.grconnsdlclnomineedt.DataSource = lodtbl.DefaultView
                    loUsrNSDLDetails.grvwnsdlclnomineedt.OptionsBehavior.Editable = False
                Else
                    loUsrNSDLDetails.grconnsdlclnomineedt.DataSource = Nothing
                End If
            End If
            If lodtbl IsNot Nothing Then lodtbl.Dispose()
            ' "nomineequ" selects the grid setup for the nominee grid; it runs before the styling.
            setNSDLGrids("nomineequ")
            If loUsrNSDLDetails.grconnsdlclnomineedt.DataSource IsNot Nothing Then
                ' SetFontStyleros receives the grid view name along with each column name, unlike
                ' SetFontStyleHolder above.
                SetFontStyleros("CCNN_INTERNAL_REF", "grvwnsdlclnomineedt")
                SetFontStyleros("CCND_CLIENT_NUMBER", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNN_DPM_ID", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNN_DP_INTERNAL_REF", "grvwnsdlclnomineedt")
                SetFontStyleros("CCND_DP_EFCTIVE_FROM_DATE", "grvwnsdlclnomineedt")
                SetFontStyleros("CCND_DP_EFCTIVE_TO_DATE", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNA_HLDR_FIRST_NAME", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNA_HLDR_MIDDLE_NAME", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNA_HLDR_LAST_NAME", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNN_CRTD_BY", "grvwnsdlclnomineedt")
                SetFontStyleros("CCND_CREATED_ON", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNN_MDFD_BY", "grvwnsdlclnomineedt")
                SetFontStyleros("CCND_MODIFIED_ON", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNN_APPROVED_BY", "grvwnsdlclnomineedt")
                SetFontStyleros("CCND_APPROVED_ON", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNC_NOMINEE_TYPE", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNA_NOM_NAME", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNN_NOMINEE_SHARE_PERCENT", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNN_CHILD_INTERNAL_REF", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNA_DP_ID", "grvwnsdlclnomineedt")
                SetFontStyleros("CCNA_BENE_ACCOUNT_NUMBER", "grvwnsdlclnomineedt")
                SetFontStyleros("CCND_DP_E_T_D", "grvwnsdlclnomineedt")
            End If
        Catch ex As Exception
            ' Failures are handled the same way as in ShowNSDLOtherHolderdt: they are passed to
            ' HandleException and not rethrown.
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
