' Supports a client verify-and-transmit screen: it exports the verify list to Excel, loads
' signature images from the database into picture boxes, opens F2 lookup dialogs for securities
' and maker IDs, and checks a typed maker ID against the login table. dtVerifyClientList is the
' data behind the Excel export, and the exit handler enables the main menu entries and the ribbon
' Verify button, releases the other tables and closes the form. Option Compare Text makes string
' comparisons in this file case-insensitive, so a signature type of "cdsl_poa" matches "CDSL_POA"
' and a depository code of "cdsl" matches "CDSL".
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Entity.Critieria
Imports System.ServiceModel
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports TORVEDOR
Imports clientlevel

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Held until a confirmed exit, which sets it to Nothing.
    ''' </summary>
    Dim com As LDcommonFunctions
    ''' <summary>
    ''' Set to True only when the user confirms the exit prompt, just before the form closes.
    ''' </summary>
    Dim m_blnExit As Boolean
    ''' <summary>
    ''' dtVerifyClientList is what cmdExcel exports; the other three tables are set to Nothing on
    ''' exit, while dtVerifyClientList is left as it is.
    ''' </summary>
    Dim dtVerifyClientList, dtTransDashDtlRej, dtCDSLPOADashDtl, dtConnGroup As DataTable

    ''' <summary>
    ''' Does anything only when the user answers Yes; on No the form stays open and no menu state
    ''' changes.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        If XtraMessageBox.Show(LDComLib.Display_common_messages(1800114), LDComLib.Display_common_messages(1127371) & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            m_blnExit = True

            ' Enables these main menu entries before the form closes.
            With frmMenu

                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True

                '25/10/2019 clverifyformaker
                .VerifyInfi.Enabled = True
                .clverifyforretransm.Enabled = True

                '20220112 - LPO
                .mnuVerifyTransmit.Enabled = True
                .mnuReVerifyReTransmit.Enabled = True


            End With

            Ribbonright.BtnVerify.Enabled = True

            ' Tables and the common-functions object are released before Close, so nothing after
            ' this point can rely on them.
            dtTransDashDtlRej = Nothing
            dtCDSLPOADashDtl = Nothing
            dtConnGroup = Nothing
            com = Nothing
            With frmMenu
            End With
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Builds a signature query for the chosen type, runs it through GetSignatureData and binds the
    ''' RetVal column to the matching picture box's Image; nothing is returned. The queries read
    ''' only lPayinseqno and strSrNo, except CDSL_POA, which reads lPayinseqno and lSeqNo.
    ''' </summary>
    Private Sub SignatureDetails(ByRef sPayinNo As String, ByVal lPayinseqno As Integer, ByRef sSignatureType As String, Optional ByVal strSrNo As String = "1", Optional ByRef strError As String = "", Optional ByVal lSeqNo As Integer = 1, Optional ByVal strSlipNo As String = "0000000")
        Dim dt As DataTable
        Dim Funres, newsql As String
        newsql = ""
        Funres = ""

        ' Unlisted types fall through with no effect, as does CDSL_WPOA, whose branch is empty.
        Select Case sSignatureType
            Case "LDSIGNATURE"
                ' Clearing first is required because WinForms throws if two bindings target the
                ' same Image property.
                picldsignature.DataBindings.Clear()
                newsql = String.Empty
                newsql &= "SELECT FUNSIGNDETAILS('001',''"
                newsql &= ",'" & "CMRSIGNATURE" & "',"
                newsql &= "ps.SIGNATUREIMAGE,"
                newsql &= "ps.SIGNATURECOORDINATE )RetVal"
                newsql &= " FROM POASIGNATURE ps "
                ' SRNO is wrapped in nvl, so a row with a null SRNO counts as '1' and matches the
                ' default strSrNo of "1".
                newsql &= " Where PS.PAYINNO='" & lPayinseqno & "'"
                newsql &= " AND nvl(ps.SRNO,'1')='" & strSrNo & "'"

                ' With decryptSql = 1, a random-value predicate is appended, the plain query is
                ' logged, then encrypted and logged again; the same flag is passed to
                ' GetSignatureData.
                If clsMain.decryptSql = 1 Then
                    clsMain.pubRandomString = Rnd()
                    newsql &= " and " & clsMain.pubRandomString & " in ('sa')"
                    Logger.WriteLog(LogCategory.ITServices, "Query Decrypt:" & newsql)
                    newsql = CommonCryptoEngine.EncryptSql(newsql, "1")
                    Logger.WriteLog(LogCategory.ITServices, "Query Encrypted:" & newsql)
                End If

                dt = GetSignatureData(newsql, clsMain.pubServerName, clsMain.pubDataSource, clsMain.pubDatabaseName(0), Funres, clsMain.decryptSql)

                ' If dt is Nothing the picture keeps its current image; an empty table clears it.
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' A binding to a DataTable shows the current row, so with several rows
                        ' only the first one's image appears.
                        picldsignature.DataBindings.Add(New Binding("Image", dt, "RetVal"))
                    Else
                        picldsignature.Image = Nothing
                    End If
                End If

                dt = Nothing

            Case "BOCDSLSIGNATURE"

                ' Runs only when pubDepositoryCode is CDSL; otherwise this picture box and its
                ' bindings are not touched at all.
                If clsMain.pubDepositoryCode = "CDSL" Then
                    picBocdslSignature.DataBindings.Clear()
                    newsql = String.Empty
                    newsql &= "SELECT FUNSIGNDETAILS('001',''"
                    newsql &= ",'" & "CMRSIGNATURE" & "',"
                    newsql &= "ps.SIGNATUREIMAGE,"
                    newsql &= "ps.SIGNATURECOORDINATE )RetVal"
                    newsql &= " FROM POASIGNATURE ps "
                    newsql &= " Where PS.PAYINNO='" & lPayinseqno & "'"
                    newsql &= " AND nvl(ps.SRNO,'1')='" & strSrNo & "'"

                    If clsMain.decryptSql = 1 Then
                        clsMain.pubRandomString = Rnd()
                        newsql &= " and " & clsMain.pubRandomString & " in ('sa')"
                        Logger.WriteLog(LogCategory.ITServices, "Query Decrypt:" & newsql)
                        newsql = CommonCryptoEngine.EncryptSql(newsql, "1")
                        Logger.WriteLog(LogCategory.ITServices, "Query Encrypted:" & newsql)
                    End If

                    dt = GetSignatureData(newsql, clsMain.pubServerName, clsMain.pubDataSource, clsMain.pubDatabaseName(0), Funres, clsMain.decryptSql)

                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            picBocdslSignature.DataBindings.Add(New Binding("Image", dt, "RetVal"))
                        Else
                            picBocdslSignature.Image = Nothing
                        End If
                    End If
                End If

            Case "BONSDLSIGNATURE"
                ' Checks pubBoDepositoryCode rather than pubDepositoryCode; the query is the same
                ' as for LDSIGNATURE, only the target picture box differs.
                If clsMain.pubBoDepositoryCode = "CDSL" Then
                    picBonsdlSignature.DataBindings.Clear()
                    newsql = String.Empty
                    newsql &= "SELECT FUNSIGNDETAILS('001',''"
                    newsql &= ",'" & "CMRSIGNATURE" & "',"
                    newsql &= "ps.SIGNATUREIMAGE,"
                    newsql &= "ps.SIGNATURECOORDINATE )RetVal"
                    newsql &= " FROM POASIGNATURE ps "
                    newsql &= " Where PS.PAYINNO='" & lPayinseqno & "'"
                    newsql &= " AND nvl(ps.SRNO,'1')='" & strSrNo & "'"

                    If clsMain.decryptSql = 1 Then
                        clsMain.pubRandomString = Rnd()
                        newsql &= " and " & clsMain.pubRandomString & " in ('sa')"
                        Logger.WriteLog(LogCategory.ITServices, "Query Decrypt:" & newsql)
                        newsql = CommonCryptoEngine.EncryptSql(newsql, "1")
                        Logger.WriteLog(LogCategory.ITServices, "Query Encrypted:" & newsql)
                    End If

                    dt = GetSignatureData(newsql, clsMain.pubServerName, clsMain.pubDataSource, clsMain.pubDatabaseName(0), Funres, clsMain.decryptSql)

                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            picBonsdlSignature.DataBindings.Add(New Binding("Image", dt, "RetVal"))
                        Else
                            picBonsdlSignature.Image = Nothing
                        End If
                    End If
                End If


            ' Reads DPMDTL instead: PAYINNO matches lSeqNo as a quoted string and srno matches
            ' lPayinseqno unquoted, so lSeqNo 1 and lPayinseqno 5 give "WHERE PS.PAYINNO='1' AND
            ' PS.srno = 5". A FOLIO1 row with the same scrip name and slip number must also exist.
            Case "CDSL_POA"

                picCDSLPOASignature.DataBindings.Clear()
                ' newsql is still empty at this point, so this leaves it as an empty string to
                ' append to.
                newsql = If(newsql, "")

                newsql &= "SELECT FUNSIGNDETAILS('001',"
                newsql &= "' ',"
                newsql &= "'CMRSIGNATURE',"
                newsql &= "ps.SIGNATUREIMAGE,"
                newsql &= "ps.SIGNATURECOORDINATE)RetVal"
                newsql &= " FROM DPMDTL ps "
                newsql &= " WHERE PS.PAYINNO="
                newsql &= "'" & lSeqNo & "'"
                newsql &= " AND PS.srno = " & lPayinseqno
                newsql &= " AND EXISTS(select * from FOLIO1 F WHERE F.SCRIPNAME = PS.SCRIPNAME AND F.SLIPNO = PS.SLIPNO)"
                If clsMain.decryptSql = 1 Then
                    clsMain.pubRandomString = Rnd()
                    newsql &= " and " & clsMain.pubRandomString & " in ('sa')"
                    Logger.WriteLog(LogCategory.ITServices, "Query Decrypt:" & newsql)
                    newsql = CommonCryptoEngine.EncryptSql(newsql, "1")
                    Logger.WriteLog(LogCategory.ITServices, "Query Encrypted:" & newsql)
                End If

                dt = GetSignatureData(newsql, clsMain.pubServerName, clsMain.pubDataSource, clsMain.pubDatabaseName(0), Funres, clsMain.decryptSql)

                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        picCDSLPOASignature.DataBindings.Add(New Binding("Image", dt, "RetVal"))
                    Else
                        picCDSLPOASignature.Image = Nothing
                    End If
                End If

            Case "CDSL_WPOA"

        End Select


    End Sub

    ''' <summary>
    ''' Any export error is shown through DisplayMyError and the form stays open.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click

        Try
            ExporttoExcel(dtVerifyClientList, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            clsMain.DisplayMyError(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' After the to-date is validated, Refresh is the only one of these three buttons left enabled.
    ''' </summary>
    Private Sub ddptodt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddptodt.Validated
        cmdRefresh.Enabled = True
        cmdExit.Enabled = False
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Acts only while the grid's focused column is SCRIPCODE; the search form is created for any
    ''' key in that column but shown only for F2, and it is disposed in both cases.
    ''' </summary>
    Private Sub repotxtreason_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repotxtreason.KeyDown
        If grVwVerifyClient.FocusedColumn.FieldName = "SCRIPCODE" Then
            Dim frm As New frmCommonSearch
            Dim sFilterString As String = ""

            If e.KeyCode = Keys.F2 Then

                pubServiceRequestno = ""
                sFilterString = String.Empty
                ' Lists series codes as SCRIPCODE with their names, keeping only rows where both
                ' allow flags are '1' and the code is present; sorting is passed separately
                ' through OrderBy.
                sFilterString = sFilterString & " to_char( cs.SERIESNEWCODE ) AS SCRIPCODE, cs.SCRIPNAME AS SECURITY_DESC " &
                                " FROM CDSLSCRIPSERIESDTL cs " &
                                " WHERE nvl(cs.STATUSALLOW,'E') = '1' AND nvl(cs.SCRIPALLOW,'N') = '1' AND cs.SERIESNEWCODE IS NOT NULL "

                With frm
                    .pcSearchFormCap = "SECURITIES LIST"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = sFilterString
                    .SearchFiledsList = "SCRIPCODE,SECURITY_DESC"
                    .OrderBy = " ORDER BY CS.SCRIPNAME"

                End With


                Dim res As DialogResult = frm.ShowDialog(Me)
                ' The result is pipe-separated with the code first, so a return of "123|ABC LTD"
                ' writes "123" into SCRIPCODE on the focused row.
                If frm.pcSearchRetString <> "" Then
                    Dim a1() As String = Split(frm.pcSearchRetString, "|", , CompareMethod.Text)
                    grVwVerifyClient.SetRowCellValue(grVwVerifyClient.FocusedRowHandle, "SCRIPCODE", a1(0))
                End If
            End If
            frm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' F2 opens a maker ID list; users whose DEALERTYPE is null count as 'N' and are listed, and
    ''' only type 'M' is excluded.
    ''' </summary>
    Private Sub ctxtMaker_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtMaker.KeyDown


        Try
            If e.KeyCode = Keys.F2 Then
                Dim frm As New frmCommonSearch
                Dim sFilterString As String = ""

                sFilterString = String.Empty
                sFilterString &= "SELECT ce.USERID as MAKER,ce.USERNAME"
                sFilterString &= " FROM CDSLLOGINMST ce"
                sFilterString &= " where nvl(ce.DEALERTYPE,'N')<>'M'"
                sFilterString &= " order by ce.userid"

                pubServiceRequestno = ""
                With frm
                    .pcSearchFormCap = "MAKERID LIST"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = sFilterString
                    .SearchFiledsList = "MAKER,USERNAME"
                    ' Sorting is already inside SearchSQL, so OrderBy is left blank.
                    .OrderBy = " "
                End With

                frm.grvwSearch.OptionsView.ShowAutoFilterRow = True

                Dim res As DialogResult = frm.ShowDialog(Me)
                ' An empty return leaves the textbox unchanged; otherwise the first pipe field,
                ' trimmed, becomes the maker ID.
                If frm.pcSearchRetString <> "" Then
                    Dim a1() As String = Split(frm.pcSearchRetString, "|", , CompareMethod.Text)
                    ctxtMaker.Text = a1(0).Trim
                End If
                frm.Dispose()
            End If
        Catch ex As Exception
            clsMain.DisplayMyError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' A blank entry is accepted without a query; otherwise the ID is looked up in CDSLLOGINMST.
    ''' </summary>
    Private Sub ctxtMaker_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMaker.Validating

        Dim strsql, sqlString As String

        If ctxtMaker.Text.ToString.Trim = "" Then
            Exit Sub
        End If

        ' Single quotes are doubled so that a value such as O'NEIL stays inside the SQL literal as
        ' O''NEIL.
        strsql = "SELECT count(ce.USERID)RCD FROM CDSLLOGINMST ce where ce.USERID ='" & Replace(ctxtMaker.Text.Trim, "'", "''") & "'"

        If clsMain.decryptSql = 1 Then
            clsMain.pubRandomString = Rnd()
            strsql = strsql & " and " & clsMain.pubRandomString & " in ('sa')"
            Logger.WriteLog(LogCategory.ITServices, "Query Decrypt:" & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "1")
            Logger.WriteLog(LogCategory.ITServices, "Query Encrypted:" & strsql)
        End If

        Dim objvalidy As New clsValidate
        sqlString = objvalidy.GetRecord(strsql, clsMain.decryptSql)

        ' Only an empty string from GetRecord counts as not found: the message is shown, the box
        ' is cleared and focus is sent back; e.Cancel is never set.
        If sqlString = "" Then
            XtraMessageBox.Show(LDComLib.Display_common_messages(1855623), Me.Text)
            ctxtMaker.Text = ""
            ctxtMaker.Focus()
            Exit Sub
        End If

    End Sub
End Class
