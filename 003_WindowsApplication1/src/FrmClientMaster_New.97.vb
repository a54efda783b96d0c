' Field editors for client CDSL nominee, guardian and holder rows, each wired to several grid
' repository items, fetch state, city and pin values through a modal frmCommonSearch dialog or a
' database lookup. Each picked value is written into the focused row of one of three
' loUsrCDSLDetails grids, chosen by the editor's name or a key string. Most handlers do nothing
' while pfrmClientMaster.pcScrCode is empty. Option Compare Text makes every string = here
' case-insensitive, including the control-name and "INDIA" tests. Errors are logged through
' LogException rather than raised.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports System.Net.WebRequestMethods
Imports DevExpress.XtraPrinting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraRichEdit.Utils
Imports DevExpress.XtraSpreadsheet.Utils
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.CodeParser
Imports System.String
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.Compression
Imports DevExpress.Utils.Frames

Partial Public Class FrmClientMaster_New
    Inherits XtraForm

    Friend pcScrCode As String

    ''' <summary>
    ''' One handler serves all three state editors. On F2 it sets the shared pcSearchSpecs before
    ''' opening the dialog and clears it right after, so later searches do not inherit it. The first
    ''' delimited return field is assigned through late binding to the sender's state member.
    ''' </summary>
    Private Sub repolecdslholderState_KeyDown(sender As Object, e As KeyEventArgs) Handles repolenomState.KeyDown, repolenomguarState.KeyDown, repolecdslholderState.KeyDown
        Dim dt As New frmCommonSearch
        Try
            If pfrmClientMaster.pcScrCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pcSearchSpecs = "<STATE_SEARCH_SPEC>"

                Dim doDr As DialogResult = dt.ShowDialog(Me)
                pcSearchSpecs = ""
                If dt.pcSearchRetString <> "" Then
                    Dim str() As String = Split(dt.pcSearchRetString, "<DELIMITER>")
                    sender.state = str(0).ToString()
                End If
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        Finally
            ' dt is created before the Try, so it is disposed on every path, including the early
            ' Exit Sub.
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The sender's name selects which grid and row-focus field getcdslstatecitypin writes to; an
    ''' unmatched name leaves lcstr empty and no grid is updated.
    ''' </summary>
    Private Sub repolenomPin_KeyDown(sender As Object, e As KeyEventArgs) Handles repolenomPin.KeyDown, repolenomguarPin.KeyDown, repolecdslholderPin.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim lcstr As String = ""

                If sender.Name = "repolenomPin" Then lcstr = "NOMINEE"
                If sender.Name = "repolenomguarPin" Then lcstr = "NOMINEE_GUARDIAN"
                If sender.Name = "repolecdslholderPin" Then lcstr = "CDSL_HOLDER"

                Dim olookup As Object = getcdslstatecitypin(sender, lcstr)
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a state/city/pin query, shows it in a search dialog and writes the chosen city and
    ''' pin into the focused row of the grid named by lcstr. The inner Catch logs dialog and parsing
    ''' errors, and its Finally disposes both dialogs even on Exit Function; the outer Catch logs
    ''' anything else.
    ''' </summary>
    Public Function getcdslstatecitypin(ByVal locontrol As Object, ByVal lcstr As String)
        Dim lcSql As String = ""
        Dim lcstate As String = ""
        Dim pcstate As String = ""
        Dim dtpin As DataTable = Nothing
        Dim lcpin As String = ""
        Dim lccity As String = ""
        Dim lcseltab As String = CStr(locontrol.Tag)
        Try
            Dim dt As New frmCommonSearch
            Dim searchby As frmCommonSearch = Nothing
            Try
                If pfrmClientMaster.pcScrCode = "" Then Exit Function

                searchby = New frmCommonSearch

                lcSql = ""
                lcSql += "  SELECT INITCAP(a.cvarname) state,a.ccode"
                lcSql += vbCrLf + " ,INITCAP(c.cvarname) city"
                lcSql += vbCrLf + " ,trim(b.cpin) pin"
                lcSql += vbCrLf + "  FROM CONFIG$DT_CODINGLOV002 a,CONFIG$DT_CODINGLOV002 c,CONFIG$DT_CODINGLOV002  d"
                lcSql += vbCrLf + "  ,config$dt_PINCITY002 b"
                lcSql += vbCrLf + "  WHERE a.NSTAT=1 AND c.NSTAT=1 AND d.nstat=1"
                ' The same coding table is joined three times, and each alias is filtered to its
                ' own category id.
                lcSql += vbCrLf + "  and a.ncdlcatgid=2 and c.ncdlcatgid=6 and d.ncdlcatgid=5" '--state=2,city=6,country=5"
                lcSql += vbCrLf + "  and substr(b.ccode,0,5)=a.CCODE"
                lcSql += vbCrLf + "  and d.ccode=b.nCOUNTRY-1"
                lcSql += vbCrLf + "  and b.nCITY=c.ccode"

                ' When the editor already holds a value, the list is narrowed to that exact
                ' trimmed pin, with single quotes doubled. ORDER BY is added only in this branch.
                If Trim(locontrol.EditValue) <> "" Then
                    lcSql &= vbCrLf + " and trim(b.cpin)='" & Microsoft.VisualBasic.Strings.Replace(CStr(locontrol.EditValue), "'", "''") & "' ORDER BY 1"
                End If

                pcSearchSpecs = ""

                searchby.pcSearchFormCap = "Select your Pin Option"
                searchby.StartPosition = FormStartPosition.CenterParent
                searchby.SearchFiledsList = "State,Code,City,Pin"
                searchby.SearchSQL = lcSql

                ' The return string splits in the order of SearchFiledsList: 0 state, 1 code, 2
                ' city, 3 pin.
                Dim lcstrctrl As String = searchby.ctxtSreachText.Text.ToUpper
                Dim doDr As DialogResult = searchby.ShowDialog(Me)

                If searchby.pcSearchRetString <> "" Then
                    ' A return string with fewer than four fields throws here; the inner Catch
                    ' logs it and no grid cell is changed.
                    Dim str() As String = Split(searchby.pcSearchRetString, "<DELIMITER>")
                    lcstate = str(0).Trim()
                    lccity = str(2).Trim()
                    lcpin = str(3).Trim()
                    locontrol.EditValue = lcstate

                    Dim lnrow As Integer = 0
                    If lcstr = "NOMINEE" Then
                        lnrow = loUsrCDSLDetails.mnFocusrownom
                        loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnrow, "cpin", lcpin)
                        loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnrow, "ccity", lccity)
                    End If
                    If lcstr = "NOMINEE_GUARDIAN" Then
                        lnrow = loUsrCDSLDetails.mnFocusrownomguar
                        loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(lnrow, "cpin", lcpin)
                        loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(lnrow, "ccity", lccity)
                    End If
                    If lcstr = "CDSL_HOLDER" Then
                        lnrow = loUsrCDSLDetails.mnFocusrowcdslholder
                        ' The holder grid keeps its pin in "cpcode", not "cpin" as the other two
                        ' grids do.
                        loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnrow, "cpcode", lcpin)
                        loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnrow, "ccity", lccity)
                    End If
                End If
            Catch ex As System.Exception
                LogException(ex, Nothing)
            Finally
                If searchby IsNot Nothing Then searchby.Dispose()
                dt.Dispose()
            End Try
        Catch ex As System.Exception
            LogException(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' This runs only when the selected country is INDIA. It reads the whole pin table and uses the
    ''' cstate of its first row, or an empty string if there are no rows. That value goes into the
    ''' focused row's state column of the grid picked by the sender's name. e.Cancel is never set,
    ''' so this check never keeps focus in the editor.
    ''' </summary>
    Private Sub repolenomcountry_Validating(sender As Object, e As CancelEventArgs) Handles repolenomcountry.Validating, repolenomguarcountry.Validating, repolecdslholdercountry.Validating
        Try
            If sender.EditValue.country = "INDIA" Then
                Dim lcSql As String = ""
                Dim lctoname As String = ""
                Dim lcstate As String = ""
                Dim dtpin As DataTable = Nothing

                lcSql += " SELECT mcountry,ncountry,cstate"
                lcSql += vbCrLf + ",ccode" + vbCrLf + ",cpin" + vbCrLf + ",ctehsil"
                lcSql += vbCrLf + ",ccity" + vbCrLf + ",cdist"
                lcSql += vbCrLf + ",cremark" + vbCrLf + ",ccountry"
                lcSql += vbCrLf + " FROM config$dt_pincity002 "

                If pcDbConnType = "<SECURE_DB_MODE>" Then
                    Using loRng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                        Dim labNonce(3) As Byte
                        loRng.GetBytes(labNonce)
                        ' Shifting a 32-bit value right by 8 keeps 24 bits (0 to 16777215), and
                        ' dividing by 16777216 gives a fraction in [0, 1). Example: bytes giving
                        ' 0x80000000 become 8388608, then 0.5.
                        pcSqlNonce = CStr(CSng((BitConverter.ToUInt32(labNonce, 0) >> 8) / 16777216.0))
                    End Using
                    ' The nonce is appended to the plain SQL, and the SQL is logged before
                    ' encryption and again after it.
                    lcSql = lcSql & "<NONCE_SEPARATOR>" & pcSqlNonce
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<SQL_LOG_PREFIX>" & lcSql)
                    lcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSql, "<SQL_ENCRYPTION_KEY>")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<ENCRYPTED_SQL_LOG_PREFIX>" & lcSql)
                End If

                dtpin = fillDatatable(lcSql, pcDbConnType)
                If dtpin.Rows.Count > 0 Then
                    lcstate = dtpin.Rows(0).Item("cstate").ToString.Trim
                End If

                Dim lnrow As Integer = 0
                If sender.Name = "repolenomcountry" Then
                    lnrow = loUsrCDSLDetails.mnFocusrownom
                    loUsrCDSLDetails.grvwcdslnominee.SetRowCellValue(lnrow, "<NOMINEE_STATE_COLUMN>", lcstate)
                End If
                If sender.Name = "repolenomguarcountry" Then
                    lnrow = loUsrCDSLDetails.mnFocusrownomguar
                    loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(lnrow, "<GUARDIAN_STATE_COLUMN>", lcstate)
                End If
                If sender.Name = "repolecdslholdercountry" Then
                    lnrow = loUsrCDSLDetails.mnFocusrowcdslholder
                    loUsrCDSLDetails.grvwcdslholderdt.SetRowCellValue(lnrow, "<HOLDER_STATE_COLUMN>", lcstate)
                End If
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' An empty or Nothing value is not checked. If ValidDOB returns False, cancelling keeps focus
    ''' in the editor. An exception is only logged, so the value is accepted.
    ''' </summary>
    Private Sub repolenomdob_Validating(sender As Object, e As CancelEventArgs) Handles repolenomdob.Validating
        Try
            If pfrmClientMaster.pcScrCode = "" Then Exit Sub
            If sender.EditValue = "" Then Exit Sub
            If pfrmClientMaster.ValidDOB(sender.EditValue, "<NOMINEE_DOB_MESSAGE>") = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This works like the nominee DOB check above, but for the NSDL nominee editor, with its own
    ''' message passed to ValidDOB.
    ''' </summary>
    Private Sub repolensdlnomdob_Validating(sender As Object, e As CancelEventArgs) Handles repolensdlnomdob.Validating
        Try
            If pfrmClientMaster.pcScrCode = "" Then Exit Sub
            If sender.EditValue = "" Then Exit Sub
            If pfrmClientMaster.ValidDOB(sender.EditValue, "<NSDL_NOMINEE_DOB_MESSAGE>") = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
End Class
