' Records a transaction for the form's current client through a stored procedure and hands back
' the XML text that the procedure returns. GetTransaction first reads a counter row for
' CurrentFormType and the transaction code of the parent call. It then builds an ordered
' name=value list whose contents depend on the search group, runs the procedure through EseguiSP,
' and parses the "OK|…" or "KO|…" reply. Option Compare Text makes every string "=" and "<>" in
' this file case-insensitive, so a reply of "ok|…" or a code of "codice_1" also matches.
Option Compare Text

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Source of campo01 to campo24 in the Exam request. It must be set before an Exam call, or the
    ''' resulting exception sends control to the handler and the call returns False.
    ''' </summary>
    Private moCollageMarketing As CollageMarketing
    ''' <summary>
    ''' Sent unchanged as param_03 in the Exam request.
    ''' </summary>
    Private mcRecordFileName As String
    ''' <summary>
    ''' This string and the next six are copied unchanged into the Exam request as param_04 to
    ''' param_13. Nothing else here reads them.
    ''' </summary>
    Private c099e11800c79047d76e8d20d20dc79ea As String
    Private c47b3d547e408a395b1064c826a444332 As String
    Private ce7df0d5186ba71da55a1d8b335a0136d As String
    Private cb3372cb1f23a9b43451be78799c52b30 As String
    Private ca55159216aadc7a00bfc9d4d9f49b34d As String
    Private c668f83342d9b41fe425f03610abcc91d As String
    Private ca5ac6898ccc163450bcfc20b91ad34f7 As String

    ''' <summary>
    ''' Shared by every instance. It is sent as cod_branca for Exam and as param_15 for Follow.
    ''' </summary>
    Public Shared CurrentBranchCode As String

    ''' <summary>
    ''' Sent as param_08 in the Exam request.
    ''' </summary>
    Public Shared CurrentFormCode As String
    ''' <summary>
    ''' Selects the TB_COMM_progressivi row whose value becomes cod_trans. Because it is shared,
    ''' changing it affects every open form.
    ''' </summary>
    Public Shared CurrentFormType As String

    ''' <summary>
    ''' Returns True only when the reply starts with "OK", and only then overwrites XmlRequest. The
    ''' three level codes are read only by the Follow branch.
    ''' </summary>
    Friend Function GetTransaction(ByRef XmlRequest As String, Optional searchGroup As ButtonSearchGroupByPanelCode = ButtonSearchGroupByPanelCode.Exam, Optional level1ChildrenCode As String = Nothing, Optional level2ChildrenCode As String = Nothing, Optional level3ChildrenCode As String = Nothing) As Boolean
        Try
            Dim sSQL As String = ""
            Dim idx As Integer = 0
            Dim oValidate As New clsValidate
            ' Trimming and doubling quotes keep the literal valid. For example, "A'B " becomes
            ' 'A''B'.
            sSQL = "Select * from TB_COMM_progressivi where cod_prg='" + Trim(CurrentFormType).Replace("'", "''") + "'"
            ' In ClientLevel mode a random token is appended after "--", so it is only an SQL
            ' comment and the query's result is unchanged. The text is then encrypted, and
            ' GetRecord gets mode 1 instead of 0.
            If ConnectionStringParameter = "ClientLevel" Then
                SqlToken = CStr(Rnd())
                sSQL = sSQL + "--" + SqlToken
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GetClientsSeacrh.sSQL: " + sSQL)
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "ENCRYPTION_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GetClientsSeacrh.sSQL crypt: " + sSQL)
            End If
            ' A non-numeric record makes CInt throw, which ends in the Catch block with a False
            ' result.
            idx = CInt(oValidate.GetRecord(sSQL, If(ConnectionStringParameter = "ClientLevel", 1, 0)))
            sSQL = ""
            Dim oValidateChiamate As New clsValidate
            ' Goes through the same ClientLevel wrapping as the counter query above.
            sSQL = "Select cod_transazione from TB_DW_CHIAMATE where id_padre=" + CStr(CurrentTransNumber)
            If ConnectionStringParameter = "ClientLevel" Then
                SqlToken = CStr(Rnd())
                sSQL = sSQL + "--" + SqlToken
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GetClientsSeacrh.sSQL: " + sSQL)
                sSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQL, "ENCRYPTION_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GetClientsSeacrh.sSQL crypt: " + sSQL)
            End If
            ' Sent as param_12.
            Dim sRes1 As String = oValidateChiamate.GetRecord(sSQL, If(ConnectionStringParameter = "ClientLevel", 1, 0))
            Dim SListOgg As New ArrayList
            Dim sProcedure As String
            Dim sResp As Object
            Dim vResult() As String

            ' EseguiSP receives the entries in list order, starting with the "<RIQUADRO" marker.
            ' Entries without "=" are sent as bare names.
            If searchGroup = ButtonSearchGroupByPanelCode.Exam Then
                With SListOgg
                    .Add("<RIQUADRO")
                    .Add("param_01")
                    .Add("id_padre=" + CStr(CurrentTransNumber))
                    .Add("cod_utente=" + CurrentClientCode)
                    .Add("num_com_ass=" + CStr(CurrentCommonClientNumber))
                    .Add("num_azi=" + CurrentFirmNumber)
                    .Add("campo01=" + moCollageMarketing.Campo01)
                    .Add("campo02=" + moCollageMarketing.Campo02)
                    .Add("campo03=" + moCollageMarketing.Campo03)
                    .Add("campo04=" + moCollageMarketing.Campo04)
                    .Add("campo05=" + moCollageMarketing.Campo05)
                    .Add("campo06=" + moCollageMarketing.Campo06)
                    .Add("campo07=" + moCollageMarketing.Campo07)
                    .Add("campo08=" + moCollageMarketing.Campo08)
                    .Add("campo09=" + moCollageMarketing.Campo09)
                    .Add("campo10=" + moCollageMarketing.Campo10)
                    .Add("campo11=" + moCollageMarketing.Campo11)
                    .Add("campo12=" + moCollageMarketing.Campo12)
                    .Add("campo13=" + moCollageMarketing.Campo13)
                    .Add("campo14=" + moCollageMarketing.Campo14)
                    .Add("campo15=" + moCollageMarketing.Campo15)
                    .Add("campo16=" + moCollageMarketing.Campo16)
                    .Add("campo17=" + moCollageMarketing.Campo17)
                    .Add("campo18=" + moCollageMarketing.Campo18)
                    .Add("param_02=" + ce5d6e48b4e2ca5196181993b44a55160())
                    .Add("param_03=" + mcRecordFileName)
                    .Add("param_04=" + c099e11800c79047d76e8d20d20dc79ea)
                    .Add("param_05=" + c47b3d547e408a395b1064c826a444332)
                    .Add("param_06=" + ce7df0d5186ba71da55a1d8b335a0136d)
                    .Add("param_07=" + ca55159216aadc7a00bfc9d4d9f49b34d)
                    .Add("cod_branca=" + CurrentBranchCode)
                    .Add("campo19=" + moCollageMarketing.Campo19)
                    .Add("campo20=" + moCollageMarketing.Campo20)
                    ' The invariant culture keeps "/" and ":" whatever culture the program runs
                    ' under.
                    .Add("op_data=" + Now.ToString("dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture))
                    .Add("op_des_prenotatore=" + CurrentUserCode)
                    .Add("campo21=" + moCollageMarketing.Campo21)
                    .Add("param_08=" + CurrentFormCode)
                    ' The counter read above.
                    .Add("cod_trans=" + CStr(idx))
                    .Add("param_09=" + c668f83342d9b41fe425f03610abcc91d)
                    .Add("campo22=" + moCollageMarketing.Campo22)
                    .Add("campo23=" + moCollageMarketing.Campo23)
                    .Add("param_10")
                    .Add("param_11=" + ca5ac6898ccc163450bcfc20b91ad34f7)
                    .Add("param_12=" + sRes1)
                    .Add("campo24=" + moCollageMarketing.Campo24)
                    .Add("param_13=" + cb3372cb1f23a9b43451be78799c52b30)
                End With
            ElseIf searchGroup = ButtonSearchGroupByPanelCode.Follow Then
                Dim hb As String = String.Empty
                If level2ChildrenCode IsNot Nothing Then hb = level2ChildrenCode
                With SListOgg
                    .Add("<RIQUADRO")
                    ' If level1ChildrenCode is Nothing, the string concatenation yields just
                    ' "param_14=".
                    .Add("param_14=" + level1ChildrenCode)
                    .Add("id_padre=" + CStr(CurrentTransNumber))
                    .Add("num_com_ass=" + CStr(CurrentCommonClientNumber))
                    .Add("num_azi=" + CurrentFirmNumber)
                    .Add("param_15=" + CurrentBranchCode)
                    ' Because Or does not short-circuit, all four comparisons run. These four
                    ' codes send the bare param_16 in place of param_17.
                    If level1ChildrenCode = "CODICE_1" Or level1ChildrenCode = "CODICE_2" Or level1ChildrenCode = "CODICE_3" Or level1ChildrenCode = "CODICE_4" Then
                        .Add("param_16")
                    Else
                        .Add("param_17=" + CStr(c6566f0577c754867980115681ee25f98.CodiceConto))
                    End If
                    ' hb holds the level-2 child code when given, otherwise param_18 goes out
                    ' empty.
                    .Add("param_18=" + hb)
                    .Add("param_19=" + level3ChildrenCode)
                    .Add("op_des_prenotatore=" + CurrentUserCode)
                End With
            ElseIf searchGroup = ButtonSearchGroupByPanelCode.Other Then
            End If

            sProcedure = String.Empty
            If searchGroup = ButtonSearchGroupByPanelCode.Exam Then
                sProcedure = "SP_DWRUN_RA_UPDATE_FROM_C_CCM_S_CUPS"
            ElseIf searchGroup = ButtonSearchGroupByPanelCode.Follow Then
                sProcedure = "SP_PLACEHOLDER_FOLLOW"
            ElseIf searchGroup = ButtonSearchGroupByPanelCode.Other Then
                sProcedure = "SP_PLACEHOLDER_OTHER"
            End If
            ' The list is traced before the call, so it appears in the trace even if the call then
            ' fails.
            TraceStoredProcedure(sProcedure, SListOgg)
            sResp = EseguiSP(sProcedure, SListOgg, CurrentUserCode, CurrentDatabase, ConnectionStrings(0), 1L)
            ' A limit of -1 keeps every part. "KO|a|b" gives three parts.
            vResult = Split(CStr(sResp), "|", -1, CompareMethod.Text)

            ' A reply shorter than two characters makes Substring throw, which leads to the Catch
            ' block and False.
            If sResp.Substring(0, 2) = "KO" Then
                ' "KO|Record locked" shows "Record locked". A bare "KO", or a reply with more than
                ' one "|", shows the whole first part.
                If vResult.Count() = 2 Then
                    ShowMessage(vResult(1), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Else
                    ShowMessage(vResult(0), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                End If
                GetTransaction = False
                Exit Function
            End If

            ' Any other prefix is reported as error 1276 along with the full reply text.
            If sResp.Substring(0, 2) <> "OK" Then
                ShowError(1276, CStr(sResp), Text, "GetTransaction", CurrentUserCode, Nothing)
                GetTransaction = False
                Exit Function
            End If

            ' Only the leading "OK" and the "|" after it are removed. For example,
            ' "OK|<r/>" becomes "<r/>".
            XmlRequest = sResp.ToString.Substring(2).TrimStart().TrimStart("|"c).Trim
            GetTransaction = True

        Catch eccetto As Exception
            ' GetTransaction is never assigned on this path, so the function returns False and
            ' XmlRequest keeps the caller's value.
            HandleException(eccetto, Me)
        End Try
    End Function

End Class
