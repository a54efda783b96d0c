' Lets the user pick one client, either by pressing F2 in the client code box to open a filtered
' search dialog or by typing a code that is checked against the database when the box is
' validated. The record-selection radio group switches between single-client mode, where only the
' code box is enabled, and group mode, where the branch, family and client selectors are enabled
' and the code is cleared. Both lookups build SQL from the firm, branch and family combos,
' doubling single quotes in every embedded value. When g_IsEncryption equals g_RetMemTrue, each
' statement gets a random suffix after g_Separator and is encrypted. Option Compare Text makes the
' string equality tests here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider


Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The F2 search runs only while this is empty or Nothing, since VB compares Nothing as equal
    ''' to an empty string.
    ''' </summary>
    Private LDClientCode As String
    ''' <summary>
    ''' Receives the fourth column (RSS branch code) of the row picked in the F2 search.
    ''' </summary>
    Private LDBranchCode As String

    ''' <summary>
    ''' Opens the client search only for F2, only while LDClientCode is empty, and only once a firm
    ''' number is chosen; any other key or state does nothing. A picked row fills the code and name,
    ''' then disables the branch and family filters.
    ''' </summary>
    Private Sub ctxtldclientcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtldclientcode.KeyDown
        Try
            Dim whre As String = ""
            Dim whre1 As String = ""

            If LDClientCode = "" Then
                If (ccboFirmnumber.Text <> "") Then
                    If (e.KeyCode = Keys.F2) Then

                        Dim Common As New frmCommonSearch
                        Dim Sql As String = ""
                        ' Lists active clients with their CSS branch name and RSS branch code; the
                        ' equality tests on adf and PlaCcmp in the WHERE clause drop rows where
                        ' those left joins found no match.
                        Sql = Sql + " Select  c.ldClientCodeChar CustomerCode, c.ClientName, "
                        Sql = Sql + " placcmp.Firmname ""CSS Branch Name"", cbr.RhFrmCode ""RSS Branch Code"" "
                        Sql = Sql + " from LdClientMaster c "
                        Sql = Sql + " Left Join adminbranchignumber adi On c.ClientigNo=adi.branchigNumber "
                        Sql = Sql + " Left Join mfminclientbranchrel cbr On cbr.RmTmIgnumber=adi.branchigNumber "
                        Sql = Sql + " Left Join fminboinfo placcmp On placcmp.Firmnumber=adi.Firmnumber "
                        Sql = Sql + " left join adminfirminformation adf on adi.Firmnumber = adf.firmnumber"
                        Sql = Sql + " where c.rcstatus = 'A'"

                        If ccboBranch.Text <> "" Then
                            ' The delimited branch text has its last character dropped before the
                            ' corpigrefno comparison, so it must be at least one character long or
                            ' Substring throws.
                            whre = GetDelimString(ccboBranch.Text)
                            Sql = Sql + " and trim(adi.branchignumber) in (select trim(igrefno) from refnumberlist where reftype='BRANCH' and status='V' and trim(corpigrefno)='" + whre.Substring(0, whre.Length - 1).Replace("'", "''") + "' and corptype='FIRMIGNO')"
                        End If
                        If ccbofamily.Text <> "" Then
                            ' Keeps branches whose RSS code belongs to a valid broker group under
                            ' the family's reference number, again dropping the last character of
                            ' the delimited text.
                            whre1 = GetDelimString(ccbofamily.Text)
                            Sql = Sql + " and trim(adi.branchignumber) in (select trim(RmTmIgnumber) from mfminclientbranchrel where rcstatus='A' and trim(rhfrmcode) in (select trim(Brokergrpcode) from adminbrokergroup where Status='V' and trim(corpigrefno) in (select trim(igrefno) from refnumberlist where reftype='BRANCH' and status='V' and trim(corpigrefno)='" + whre1.Substring(0, whre1.Length - 1).Replace("'", "''") + "' and Corptype='FIRMIGNO')))"
                        End If
                        Sql = Sql + " and adf.firmstatus='V'"
                        Sql = Sql + " and PlaCcmp.FirmNumber='" & ccboFirmnumber.Text.Replace("'", "''") & "'"

                        ' Index 0 repeats the valid-firm test, 1 keeps clientstatcode PRC, 2 keeps
                        ' AUTO firms, and 3 keeps firms with no region; any other index, including
                        ' -1 with nothing selected, adds no filter.
                        Select Case rdgrpclienttype.SelectedIndex
                            Case 0
                                Sql = Sql + " and adf.FirmStatus='V'"
                            Case 1
                                Sql = Sql + " and c.clientstatcode='PRC'"
                            Case 2
                                Sql = Sql + " and PlaCcmp.autotype='AUTO'"
                            Case 3
                                Sql = Sql + " and PlaCcmp.Region is null"
                        End Select


                        ' Appends a fresh Rnd value after g_Separator, logs the statement and
                        ' encrypts it.
                        If (g_IsEncryption = g_RetMemTrue) Then
                            g_Rnd = CStr(Rnd())
                            Sql = Sql + g_Separator + g_Rnd
                            Logger.WriteLog(LogCategory.Warn, "GETKEY : " & Sql)
                            ' 3TIER -ENCRYPT
                            Sql = CommonCryptoEngine.EncryptSql(Sql, g_RetMemTrue)
                            Logger.WriteLog(LogCategory.Warn, "ENCRYPT : " & Sql)
                        End If


                        ' Decrypts straight back and keeps only the text before g_Separator, so
                        ' the search form gets the plain statement. For example, "select ..." &
                        ' g_Separator & "0.705" splits back to "select ...".
                        If (g_IsEncryption = g_RetMemTrue) Then
                            Sql = CommonCryptoEngine.DecryptSql(Sql, g_RetMemFalse)
                            Dim sqlArray() As String = Split(Sql, g_Separator)
                            Sql = sqlArray(0)
                        End If


                        With Common

                            pcSearchResultList = ""
                            .pcSearchFormCap = " Search "
                            .StartPosition = FormStartPosition.CenterParent
                            ' Captions follow the order of the four selected columns.
                            .SearchFiledsList = " Customer Code, Name, Branch Name, Branch Code, "
                            .SearchSQL = Sql
                            Dim pcStrTemp As String = .ctxtSreachText.Text.ToUpper
                            .OrderBy = " Customer code"
                            Dim bln As DialogResult = .ShowDialog()


                            ' An empty ResultList means nothing was picked, so the code, name and
                            ' filters stay as they were.
                            If (.ResultList.Trim = "") Then
                                Exit Sub
                            Else
                                Dim record_Separated() As String
                                ' The returned row splits in column order: 0 is the code, 1 the
                                ' name, 2 the CSS branch name (not used), and 3 the RSS branch
                                ' code. A row with fewer than four parts raises an exception that
                                ' is caught below.
                                record_Separated = Split(Common.pcSearchRetString, g_Separator)
                                ctxtldclientcode.Text = record_Separated(0).ToString.Trim
                                lblclientname.Text = record_Separated(1).ToString.Trim
                                LDBranchCode = record_Separated(3).ToString
                                chkEntirebranch.Enabled = False
                                chkentirefamily.Enabled = False
                                ccboBranch.Enabled = False
                                ccbofamily.Enabled = False
                            End If
                        End With
                    End If
                End If
            End If


        Catch ex As Exception
            ' Errors from building, showing or reading the search go to WebExceptionHandler with
            ' this form.
            Call WebExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 is single-client mode: it enables the code box, disables all group selectors and
    ''' moves focus to the code box. Any other index clears and disables the code box and enables
    ''' the branch, family and client selectors.
    ''' </summary>
    Private Sub Rdgrprecselection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdgrprecselection.SelectedIndexChanged
        Try


            If Rdgrprecselection.SelectedIndex = 0 Then
                ctxtldclientcode.Enabled = True
                chkEntirebranch.Enabled = False
                ccboBranch.Enabled = False
                chkentirefamily.Enabled = False
                ccbofamily.Enabled = False
                chkentireclient.Enabled = False
                ccboclient.Enabled = False
                Dim focused As Boolean = ctxtldclientcode.Focus()
            Else
                ctxtldclientcode.Text = ""
                ctxtldclientcode.Enabled = False
                chkentireclient.Enabled = True
                chkEntirebranch.Enabled = True
                chkentirefamily.Enabled = True
                ccboBranch.Enabled = True
                ccbofamily.Enabled = True
                ccboclient.Enabled = True
            End If


        Catch ex As Exception
            Call WebExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks a typed code only in single-client mode. The first query confirms the code has an
    ''' active, non-BF client relation under an active branch of the chosen firm. The second query
    ''' sets LDClientNum from the client's ClientIG, or to 0 when no row matches.
    ''' </summary>
    Private Sub ctxtldclientcode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldclientcode.Validated

        If Rdgrprecselection.SelectedIndex = 0 Then

            Try

                If ctxtldclientcode.Text.Trim = "" Then Exit Sub
                If sender.ToString = "" Then Exit Sub

                Dim Sql As String = ""
                Dim afftype As String = ""

                ' The max() subquery gives a single CustomerName per relation row, even if the
                ' code matches several master rows.
                Sql = "select a.ldclientcodechar CustomerCode, AtBranchCode BranchCode, " + _
                "(select max(c.ClientName) from LdClientMaster c where c.LdClientCodeChar=a.ldclientcodechar) CustomerName " + _
                " from ldclientaftrel a,adminbranchignumber b " + _
                "where a.atbranchcode=b.branchignumber and b.rcstatus='A' " + _
                "and a.rcstatus='A' and ldclienttypeid<>'BF' and ldclientcodechar='" + ctxtldclientcode.Text.Replace("'", "''") + "'"

                Sql = Sql + " and FirmNumber='" & ccboFirmnumber.Text.Replace("'", "''") & "'"

                ' Unlike the F2 search, branch and family are compared as typed against
                ' BranchNumber and atgrpcode, not expanded through GetDelimString.
                If ccboBranch.Text <> "" Then Sql = Sql + " and b.BranchNumber='" & ccboBranch.Text.Replace("'", "''") & "'"
                If ccbofamily.Text <> "" Then Sql = Sql + " and a.atgrpcode='" & ccbofamily.Text.Replace("'", "''") & "'"

                ''''''''''''''''''LOGER CODE'''''''''''''''''''''''''''''''''
                If g_IsEncryption = g_RetMemTrue Then
                    ' Unlike the F2 search, the statement stays encrypted here and is handed to
                    ' GetDataTableOrDv1 together with the g_IsEncryption flag.
                    g_Rnd = CStr(Rnd())
                    Sql = Sql + g_Separator + g_Rnd
                    Logger.WriteLog(LogCategory.Warn, "GETKEY : " & Sql)
                    ' 3TIER -ENCRYPT
                    Sql = CommonCryptoEngine.EncryptSql(Sql, g_RetMemTrue)
                    Logger.WriteLog(LogCategory.Warn, "ENCRYPT : " & Sql)

                End If
                ''''''''''''''''''''LOGER CODE''''''''''''''''''''''''''''''


                Dim dt As DataTable = ExeCcmDAL.GetDataTableOrDv1(Sql, Server_IP, Web_Port, Server_Port(0), afftype, g_IsEncryption)

                ' With no matching relation, the user is warned and the code and name are cleared.
                ' The second lookup below still runs, using the text box's current value.
                If dt.Rows.Count = 0 Then
                    Dim msgResult As DialogResult = XtraMessageBox.Show("Invalid Code", "" & Me.Text)
                    ctxtldclientcode.Text = ""
                    lblclientname.Text = ""
                Else
                    ' When several relations match, only the first row's name is shown.
                    lblclientname.Text = dt.Rows(0)("CustomerName").ToString
                    chkEntirebranch.Enabled = False
                    chkentirefamily.Enabled = False
                    ccboBranch.Enabled = False
                    ccbofamily.Enabled = False
                End If

                dt = Nothing

                ' The (+) is Oracle's outer-join marker on the branch side of the join.
                Sql = "select LdClientCodeChar CustomerCode, a.ldclientcodenum ClientIG"
                Sql = Sql + " from LdClientMaster a, adminbranchignumber b" & _
                " where FirmNumber='" & ccboFirmnumber.Text.Replace("'", "''") & "'"
                Sql = Sql + " and a.ClientIgNo=b.branchIgNumber(+) and LdClientCodeChar='" & ctxtldclientcode.Text.Replace("'", "''") & "'"

                ''''''''''''''''''LOGER CODE'''''''''''''''''''''''''''''''''
                If g_IsEncryption = g_RetMemTrue Then
                    g_Rnd = CStr(Rnd())
                    Sql = Sql + g_Separator + g_Rnd
                    Logger.WriteLog(LogCategory.Warn, "GETKEY : " & Sql)
                    ' 3TIER -ENCRYPT
                    Sql = CommonCryptoEngine.EncryptSql(Sql, g_RetMemTrue)
                    Logger.WriteLog(LogCategory.Warn, "ENCRYPT : " & Sql)

                End If
                ''''''''''''''''''''LOGER CODE''''''''''''''''''''''''''''''
                dt = ExeCcmDAL.GetDataTableOrDv1(Sql, Server_IP, Web_Port, Server_Port(0), afftype, g_IsEncryption)
                If dt.Rows.Count > 0 Then
                    ' CLng fails on a null ClientIG; the exception reaches WebExceptionHandler and
                    ' LDClientNum keeps its previous value.
                    LDClientNum = CLng(dt.Rows(0)("ClientIG"))
                Else
                    LDClientNum = 0
                End If

                dt = Nothing

            Catch ex As Exception
                ' Failures in either query or the message box are reported here, and the rest of
                ' the handler is skipped.
                Call WebExceptionHandler(ex, Me)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reapplies the same enable and disable rules as SelectedIndexChanged when the radio group
    ''' validates, so the controls match the selection once focus leaves the group.
    ''' </summary>
    Private Sub Rdgrprecselection_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdgrprecselection.Validated

        Try


            If Rdgrprecselection.SelectedIndex = 0 Then
                ctxtldclientcode.Enabled = True
                chkEntirebranch.Enabled = False
                ccboBranch.Enabled = False
                chkentirefamily.Enabled = False
                ccbofamily.Enabled = False
                chkentireclient.Enabled = False
                ccboclient.Enabled = False
                ctxtldclientcode.Focus()
            Else
                ctxtldclientcode.Text = ""
                ctxtldclientcode.Enabled = False
                chkentireclient.Enabled = True
                chkEntirebranch.Enabled = True
                chkentirefamily.Enabled = True
                ccboBranch.Enabled = True
                ccbofamily.Enabled = True
                ccboclient.Enabled = True
            End If

        Catch ex As Exception
            Call WebExceptionHandler(ex, Me)

        End Try
    End Sub
    Private Sub grpBasicDetails_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grpBasicDetails.Paint

    End Sub
End Class
