' Builds the name of a client-registration upload file for an exchange or depository code. The
' name combines a date stamp, a zero-padded batch number read from ntxtBatchno and, for some
' codes, the member or clearing code. Which pattern is used depends on the code passed in and on
' the form's CmbBulkUccOption text and its closure and commodity check boxes. Option Compare Text
' makes every = and <> string test here, including Select Case, case-insensitive, so "mcx" and
' "MCX" take the same branch.
Option Compare Text

Imports System.Drawing.Printing
Imports CCMService.Common
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraScheduler.Native.TimeZone
Imports TORVEDOR.LdGeneral
Imports Org.BouncyCastle.Utilities
Imports SwitchService
Imports System.Security.Cryptography.X509Certificates
Imports WMPLib

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns String.Empty for a code that no Case handles. If any step throws, the error message
    ''' is logged and the function falls off its end, returning Nothing instead of a name, so
    ''' callers can receive either an empty string or Nothing.
    ''' </summary>
    Private Function GetFileName(poExch As String, poMembercode As String, poFutureClrCode As String, poIsMainMember As String, poIsCashOrDerivative As String) As String
        Try
            ' Stays empty unless a branch below assigns it, which is what an unmatched code, or an
            ' unmatched option inside a branch, returns.
            Dim lcFileName As String = String.Empty
            'Declare variable
            Dim lposettledate, lddate, llfuturesettledate, lcbatchno As String
            'Implements functionality
            lposettledate = Now.ToString("yyMMdd")
            ' In a custom format, "/" is replaced by the current culture's date separator, so this
            ' part of the name depends on the machine's regional settings. A slash separator is
            ' written as a dash so the name holds no path separator.
            lddate = Now.ToString("MM/dd/yyyy").Replace("/", "-")
            llfuturesettledate = Now.ToString("yyMMdd")
            ' An empty batch text box leaves this empty, so most names then end in a bare
            ' underscore or date stamp. The branches that parse the box again unconditionally
            ' behave differently.
            lcbatchno = String.Empty
            ' Two-digit padding for the codes outside this list, e.g. batch 7 becomes "07" for NSE
            ' or ICD.
            If poExch <> "MCX" AndAlso poExch <> "BSECDX" AndAlso poExch <> "NSX" AndAlso poExch <> "BSXCD" Then
                If ntxtBatchno.Text <> "" Then
                    lcbatchno = (Convert.ToInt32(ntxtBatchno.Text.Trim())).ToString("00")
                End If
            End If
            ' Codes in this list are re-padded to three digits, overriding the step above, so
            ' batch 7 becomes "007" for BSE; MCX and NSX, excluded above, get their padding only
            ' here. Convert.ToInt32 throws on a non-numeric entry, which ends in the Catch.
            If poExch = "CDSL" Or poExch = "NSEFO" Or poExch = "MCX" Or poExch = "MCXSX" Or poExch = "BSE" Or poExch = "RBM" Or poExch = "BSECS" Or poExch = "UCD" Or poExch = "NSX" Or poExch = "NCDEX" Or poExch = "NSECDX" Or poExch = "MCXSXCD" Then
                If ntxtBatchno.Text.Trim <> "" Then
                    lcbatchno = (Convert.ToInt32(ntxtBatchno.Text.Trim())).ToString("000")
                End If
            End If
            ' Inside each Case the If/ElseIf order is the precedence: the first matching option or
            ' check box wins and later ones are not looked at.
            Select Case poExch
                Case "MCX"
                    ' A closure check box only takes effect when the combo text matches none of
                    ' the named options before it, e.g. CLIENT_LEVEL_ALL with account closure
                    ' checked still gives the CM name ending in .csv.
                    If (CmbBulkUccOption.Text = "CONCAT_PCM_FCM") Then
                        lcFileName = "Mem" & lposettledate & "_" & lcbatchno
                    ElseIf CmbBulkUccOption.Text = "CLIENT_LEVEL_ALL" Then
                        lcFileName = "CM" & lposettledate & ".csv"
                    ElseIf (CmbBulkUccOption.Text = "CONCAT_PCM_FKCM") Then
                        lcFileName = "Mem" & lposettledate & "_" & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "RAJDOLCM") Then
                        ' llfuturesettledate has the same yyMMdd format as lposettledate, so this
                        ' name has the same shape as the closure names below.
                        lcFileName = "CM" & llfuturesettledate & "_" & lcbatchno
                    ElseIf (ChkAccClosoure.Checked = True) Then
                        lcFileName = "CM" & lposettledate & "_" & lcbatchno
                    ElseIf (ChkSegmentClosoure.Checked = True) Then
                        lcFileName = "CM" & lposettledate & "_" & lcbatchno
                    Else
                        lcFileName = "FO" & lposettledate & "_" & lcbatchno
                    End If
                Case "NSE"
                    lcFileName = "FO" & lposettledate & "_" & lcbatchno
                Case "BSE"
                    ' Any value other than "Y" ("y" also matches under text comparison) selects
                    ' the clearing code instead of the member code.
                    If (poIsMainMember = "Y") Then
                        lcFileName = "NRI_" & lddate & "_" & poMembercode & "_" & lcbatchno
                    Else
                        lcFileName = "NRI_" & lddate & "_" & poFutureClrCode & "_" & lcbatchno
                    End If
                Case "MCXSX"
                    ' A flag that is neither CM nor FO leaves the name empty.
                    If (poIsCashOrDerivative = "CM") Then
                        lcFileName = "NRI_" & lddate & "_" & poMembercode & "_" & lcbatchno
                    ElseIf (poIsCashOrDerivative = "FO") Then
                        lcFileName = "NRI_" & lddate & "_" & poFutureClrCode & "_" & lcbatchno
                    End If
                Case "MCXSXCD"
                    If (poIsCashOrDerivative = "CM") Then
                        lcFileName = "NRI_" & lddate & "_" & poMembercode & "_" & lcbatchno
                    ElseIf (poIsCashOrDerivative = "FO") Then
                        lcFileName = "NRI_" & lddate & "_" & poFutureClrCode & "_" & lcbatchno
                    End If
                Case "NCDEX"
                    lcFileName = "NCDX_COM_" & lposettledate & "_" & poMembercode & "_" & lcbatchno
                Case "RBM"
                    ' CONQ is tested before the commodity check box, so it wins when both apply.
                    ' The last three options put the batch number straight after the date with no
                    ' separator and add .csv.
                    If (CmbBulkUccOption.Text = "CONQ") Then
                        lcFileName = "Rbm" & lddate & "M" & poMembercode & "_" & lcbatchno
                    ElseIf chkCommodityItems.Checked Then
                        lcFileName = "Rbm" & lddate & "S" & poMembercode & "_" & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CLIENT_LEVEL_ALL") Then
                        lcFileName = poMembercode & "UCCUploads_" & lddate & lcbatchno & ".csv"
                    ElseIf (CmbBulkUccOption.Text = "CONCAT_PCM") Then
                        lcFileName = poMembercode & "ConcatPCM_" & lddate & lcbatchno & ".csv"
                    ElseIf (CmbBulkUccOption.Text = "CONCAT_FCM") Then
                        lcFileName = poMembercode & "ConcatFCN_" & lddate & lcbatchno & ".csv"
                    Else
                        lcFileName = "Rbm" & lddate & "_" & poMembercode & "_" & lcbatchno
                    End If
                Case "BSECS"
                    lcFileName = "NRI_" & lddate & "_" & poMembercode & "_" & lcbatchno
                Case "NSEFO"
                    lcFileName = "FO" & lposettledate & "_" & lcbatchno
                Case "BSECDX", "BSXCD"
                    ' These codes always parse the box again with two digits, so an empty box
                    ' throws here and the function returns Nothing. With batch 5 and CONCAT_PCM
                    ' the name is "PCM", the yyMMdd stamp and "05" with no separators.
                    lcbatchno = (Convert.ToInt32(ntxtBatchno.Text.Trim())).ToString("00")
                    If (CmbBulkUccOption.Text = "CONCAT_PCM_FCM") Then
                        lcFileName = "Upld" & lposettledate & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CONCAT_PCM") Then
                        lcFileName = "PCM" & lposettledate & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CONCAT_FCM") Then
                        lcFileName = "FCM" & lposettledate & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "RAJDOLCM") Then
                        lcFileName = "CM" & lposettledate & "_" & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CLIENT_LEVEL_ALL") Then
                        lcFileName = "ClientUCCs_ALL" & lposettledate & "_" & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CLIENT_LEVEL_MULTI") Then
                        lcFileName = "ClientUCCs" & lposettledate & lcbatchno
                    ElseIf chkCommodityItems.Checked Then
                        lcFileName = "UCD" & lddate & "S" & poMembercode
                    ElseIf (CmbBulkUccOption.Text = "CONQ") Then
                        lcFileName = "Conq" & lposettledate & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CONCAT_PCM_FKCM") Then
                        lcFileName = "FKCM" & lposettledate & lcbatchno
                    Else
                        lcFileName = "Memb" & lposettledate & lcbatchno
                    End If
                Case "NSX"
                    If (CmbBulkUccOption.Text = "CONCAT_PCM_FKCM") Then
                        lcFileName = "Mem" & lposettledate & "_" & lcbatchno
                    ElseIf ChkAccClosoure.Checked Then
                        lcFileName = "CM" & lposettledate & "_" & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CONCAT_PCM_FCM") Then
                        lcFileName = "Mem" & lposettledate & "_" & lcbatchno
                    ElseIf ChkSegmentClosoure.Checked Then
                        lcFileName = "CM" & lposettledate & "_" & lcbatchno
                    Else
                        lcFileName = "FO" & lposettledate & "_" & lcbatchno
                    End If
                Case "UCD"
                    If (CmbBulkUccOption.Text = "CONCAT_PCM_FCM") Then
                        lcFileName = poMembercode & "_Upld_" & lddate & "_" & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CLIENT_LEVEL_ALL") Then
                        lcFileName = poMembercode & "_ClientUCCs_ALL_" & lddate & "_" & lcbatchno
                    ElseIf (chkCommodityItems.Checked = True) Then
                        ' Unlike the other UCD names, this one has no batch number and takes the
                        ' .csv extension.
                        lcFileName = "UCD_" & lddate & "S" & poMembercode & ".csv"
                    ElseIf (ChkAccClosoure.Checked = True) Then
                        lcFileName = poMembercode & "_CM_" & lddate & "_" & lcbatchno
                    Else
                        lcFileName = poMembercode & "_ClientUCCs_" & lddate & "_" & lcbatchno
                    End If
                Case "ICD"
                    If (CmbBulkUccOption.Text = "CONCAT_PCM_FCM") Then
                        lcFileName = poMembercode & "_Upld_" & lddate & "_" & lcbatchno
                    ElseIf (CmbBulkUccOption.Text = "CLIENT_LEVEL_ALL") Then
                        lcFileName = poMembercode & "_ClientUCCs_ALL_" & lddate & "_" & lcbatchno
                    ElseIf (chkCommodityItems.Checked = True) Then
                        ' For ICD the commodity option yields an empty name, the same result as an
                        ' unhandled code.
                        lcFileName = ""
                    Else
                        lcFileName = poMembercode & "_ClientUCCs_" & lddate & "_" & lcbatchno
                    End If
                Case "CDSL"
                    ' CDSL is in the three-digit list, so batch 12 gives the member code, "_", the
                    ' yyMMdd stamp, "012" and ".csv".
                    lcFileName = poMembercode & "_" & lposettledate & lcbatchno & ".csv"
                Case "MCD"
                    ' Like BSECDX, MCD parses the box unconditionally with two digits. MCD is in
                    ' neither list above, so this is its only padding, and an empty box throws
                    ' here.
                    lcbatchno = (Convert.ToInt32(ntxtBatchno.Text.Trim())).ToString("00")
                    lcFileName = "Memb" & lposettledate & lcbatchno
                Case "NSECDX"
                    If ChkAccClosoure.Checked Then
                        lcFileName = "CM" & lposettledate & "_" & lcbatchno
                    ElseIf ChkSegmentClosoure.Checked Then
                        lcFileName = "CM" & lposettledate & "_" & lcbatchno
                    Else
                        lcFileName = "FO" & lposettledate & "_" & lcbatchno
                    End If
            End Select
            Return lcFileName
        Catch ex As Exception
            ' Only the message is logged and the exception is not rethrown, so the caller receives
            ' Nothing rather than an error.
            Logger.WriteLog(CCMService.Common.LogCategory.Error, ex.Message)
        End Try
    End Function
End Class
