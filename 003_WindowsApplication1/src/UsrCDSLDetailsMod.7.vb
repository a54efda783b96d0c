' Loads DevExpress lookup editors the first time each control's window handle is created, and
' handles two input events that feed the CDSL holder form. Each loader builds a where/order clause
' and, when the w_Usq_Bpwd flag is 1, appends a random SQL comment, logs the result and encrypts
' it. The clause then goes to cmnFindDtlServer with the company, branch and first user value, and
' the returned table's DefaultView becomes the editor's data source. Validation of the DP id
' writes shared globals and refreshes the holder form's grids, while F2 on the branch code opens
' the common search dialog. Option Compare Text makes every string comparison here, such as
' against "1" or "", case-insensitive.
Option Compare Text
Imports CCMService.Common

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fills the NRI Indian state lookup with PARAMCODE as both display and value, so the editor's
    ''' value is the code string the user sees.
    ''' </summary>
    Private Sub lecdslnriindianstate_HandleCreated(sender As Object, e As EventArgs) Handles lecdslnriindianstate.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        Try


            With Me.lecdslnriindianstate
                ' HandleCreated can fire again if the handle is recreated, and this check stops a
                ' second server query and a second copy of the column.
                If .Properties.DataSource Is Nothing Then
                    lcwhere = lcwhere & " where PARAMCATID='StateIndiaNRI' "
                    lcwhere = lcwhere & " order by paramcode "

                    ' Text comparison, so only the flag value "1" takes this branch. The random
                    ' number follows "--", which makes it a trailing SQL line comment that leaves
                    ' the query's meaning unchanged but gives each plaintext a different value
                    ' before encryption.
                    If w_Usq_Bpwd = "1" Then
                        glSqlRandom = CStr(Rnd())
                        lcwhere = lcwhere & " -- " & glSqlRandom
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Query -- " & lcwhere)
                        ' From here lcwhere holds the encrypted text rather than the readable
                        ' clause, and w_Usq_Bpwd is passed on below along with it.
                        lcwhere = CommonCryptoEngine.EncryptSql(lcwhere, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Encrypted query -- " & lcwhere)
                    End If

                    ' Col_parentcode is still empty at this point.
                    .Properties.DataSource = cmnFindDtlServer(lcwhere, Cmp_Cd, Br_Cd,
                                         glusrPwd(0), Col_parentcode, w_Usq_Bpwd).DefaultView


                    Dim lcolcount As Integer
                    lcolcount = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PARAMCODE", 10, "state id"))

                    .Properties.DisplayMember = "PARAMCODE"
                    .Properties.ValueMember = "PARAMCODE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Occupation lookup that shows names and stores codes; unlike the state loader, it logs only
    ''' the plain query.
    ''' </summary>
    Private Sub lecdsloccupation_HandleCreated(sender As Object, e As EventArgs) Handles lecdsloccupation.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        Try


            With Me.lecdsloccupation
                If .Properties.DataSource Is Nothing Then
                    lcwhere = lcwhere & " where PARAMCATID='xObcxaokx' "
                    lcwhere = lcwhere & " order by paramcode "

                    ' CDbl compares numerically, so "1" and "1.0" both match, while a non-numeric
                    ' flag raises an exception that the Catch reports and the editor stays
                    ' unbound.
                    If CDbl(w_Usq_Bpwd) = 1 Then
                        glSqlRandom = CStr(Rnd())
                        lcwhere = lcwhere & " -- " & glSqlRandom
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Query -- " & lcwhere)
                        lcwhere = CommonCryptoEngine.EncryptSql(lcwhere, "<SQL_ENCRYPTION_KEY>")
                    End If

                    .Properties.DataSource = cmnFindDtlServer(lcwhere, Cmp_Cd, Br_Cd,
                                         glusrPwd(0), Col_parentcode, w_Usq_Bpwd).DefaultView


                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PARAMNAME", 10, "xObcxaokx"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PARAMCODE", 10, "code"))
                    ' The code column stays in the collection because ValueMember refers to it;
                    ' hiding it means users pick by name while EditValue holds the code.
                    .Properties.Columns.Item("PARAMCODE").Visible = False

                    .Properties.DisplayMember = "PARAMNAME"
                    .Properties.ValueMember = "PARAMCODE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Friend, so other code in the assembly can call it directly. Clearing DataSource first means
    ''' every call reloads the gender list from the server, even when data is already bound.
    ''' </summary>
    Friend Sub lecdslsex_HandleCreated(sender As Object, e As EventArgs) Handles lecdslsex.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        With Me.lecdslsex
            .Properties.DataSource = Nothing

            Try


                If .Properties.DataSource Is Nothing Then
                    lcwhere = lcwhere & " where paramcatid='gender' "
                    lcwhere = lcwhere & " order by paramcode "

                    If w_Usq_Bpwd = "1" Then
                        glSqlRandom = CStr(Rnd())
                        lcwhere = lcwhere & " -- " & glSqlRandom
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Query -- " & lcwhere)
                        lcwhere = CommonCryptoEngine.EncryptSql(lcwhere, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Encrypted query -- " & lcwhere)
                    End If

                    .Properties.DataSource = cmnFindDtlServer(lcwhere, Cmp_Cd, Br_Cd,
                                         glusrPwd(0), Col_parentcode, w_Usq_Bpwd).DefaultView


                    ' Repeated calls reload the data, so this guard keeps the gender column from
                    ' being added more than once.
                    If .Properties.Columns.Count = 0 Then
                        Dim lcolcount As Integer
                        lcolcount = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("paramname", 10, "gender"))

                    End If
                    ' Name serves as both display and value, so EditValue is the gender text
                    ' rather than a code.
                    .Properties.DisplayMember = "paramname"
                    .Properties.ValueMember = "paramname"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If

            Catch ex As Exception
                CmnMod.ErrorMsgBox(ex, Nothing)
            End Try
        End With

    End Sub


    Private Sub ctxtcdslshtitle_HandleCreated(sender As Object, e As EventArgs) Handles ctxtcdslshtitle.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        Try

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Staff-relative lookup follows the same load-once pattern as the state list, with the code
    ''' shown and stored.
    ''' </summary>
    Private Sub lecdslstaffrelative_HandleCreated(sender As Object, e As EventArgs) Handles lecdslstaffrelative.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        Try


            With Me.lecdslstaffrelative
                If .Properties.DataSource Is Nothing Then
                    lcwhere = lcwhere & " where PARAMCATID='STAFFRLTV' "
                    lcwhere = lcwhere & " order by paramcode "

                    If w_Usq_Bpwd = "1" Then
                        glSqlRandom = CStr(Rnd())
                        lcwhere = lcwhere & " -- " & glSqlRandom
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Query -- " & lcwhere)
                        lcwhere = CommonCryptoEngine.EncryptSql(lcwhere, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Encrypted query -- " & lcwhere)
                    End If

                    .Properties.DataSource = cmnFindDtlServer(lcwhere, Cmp_Cd, Br_Cd,
                                         glusrPwd(0), Col_parentcode, w_Usq_Bpwd).DefaultView


                    Dim lcolcount As Integer

                        lcolcount = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PARAMCODE", 10, "relation"))


                    .Properties.DisplayMember = "PARAMCODE"
                    .Properties.ValueMember = "PARAMCODE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Statement frequency lookup shows names and stores hidden codes.
    ''' </summary>
    Private Sub lecdslstatementfrequency_HandleCreated(sender As Object, e As EventArgs) Handles lecdslstatementfrequency.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        Try


            With Me.lecdslstatementfrequency
                If .Properties.DataSource Is Nothing Then
                    ' Leaves out the row whose code is '0'.
                    lcwhere = lcwhere & " and paramcode!='0' "

                    If CDbl(w_Usq_Bpwd) = 1 Then
                        glSqlRandom = CStr(Rnd())
                        lcwhere = lcwhere & " -- " & glSqlRandom
                        Logger.WriteLog(LogCategory.Track_Change_Detail, "Query -- " & lcwhere)
                        lcwhere = CommonCryptoEngine.EncryptSql(lcwhere, "<SQL_ENCRYPTION_KEY>")
                    End If

                    ' When the flag is set, the random suffix and encryption were applied to the
                    ' clause above.
                    .Properties.DataSource = cmnFindDtlServer(lcwhere, Cmp_Cd, Br_Cd,
                                         glusrPwd(0), Col_parentcode, w_Usq_Bpwd).DefaultView


                    Dim lcolcount As Integer
                    lcolcount = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PARAMNAME", 10, "frequency"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PARAMCODE", 10, "code"))


                    .Properties.Columns.Item("PARAMCODE").Visible = False

                    .Properties.DisplayMember = "PARAMNAME"
                    .Properties.ValueMember = "PARAMCODE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslthtitle_HandleCreated(sender As Object, e As EventArgs) Handles cTxtcdslthtitle.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        Try

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub


    Friend Sub ctxtcdsltitle_HandleCreated(sender As Object, e As EventArgs) Handles cTxtcdsltitle.HandleCreated
        Dim lcwhere As String = ""
        Dim Col_parentcode As String = ""
        Try

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until the holder form has a client type, compared as text so an empty value
    ''' exits.
    ''' </summary>
    Private Sub lecdsldpid_Validated(sender As Object, e As EventArgs) Handles lecdsldpid.Validated
        Try
            If glFrmCdslHolderMove.CdslClientType = "" Then
                Exit Sub
            End If

            ' The DP id comes from EditValue and the client id from the displayed Text. A value
            ' that cannot convert to Integer or Long throws, so the grid refresh below is skipped
            ' and the error is shown.
            glCDSLDPId = CInt(Me.lecdsldpid.EditValue)
            glCDSLClientId = CLng(Me.lecdsldpid.Text)


            ' The globals are assigned first, then both repository lookups on the holder form are
            ' reset with PARAMCODE and Paramname before its CDSL grids are set up.
            glFrmCdslHolderMove.SetRepoGridLookupEdit("DEPOSITORY PARTICIPANT [F2]", "PARAMCODE", "Paramname", "")
            glFrmCdslHolderMove.SetRepoGridLookupEdit("CONTACT Per & Modi & Add Details FORM [F4]", "PARAMCODE", "Paramname", "")

            glFrmCdslHolderMove.setCDSLGrids("")
        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' The dialog is created before Try so the Finally block disposes it on every path, including
    ''' the early Exit Sub and exceptions.
    ''' </summary>
    Private Sub ctxtcdslbranchcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslbranchcode.KeyDown
        Dim searchForm As New frmCommonSearch
        Try
            If glFrmCdslHolderMove.CdslClientType = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' pcSearchQuery is shared state read by the search form. It is set just before
                ' ShowDialog and cleared right after so later searches do not inherit the branch
                ' query.
                pcSearchQuery = "BRANCH [F2]"
                pcSearchText = UCase(ctxtcdslbranchcode.Text)
                Dim DR As DialogResult = searchForm.ShowDialog(Me)
                pcSearchQuery = ""
                If searchForm.pcSearchRetString <> "" Then
                    Dim ar_Str() As String
                    ' The returned string is split on "!!", with element 0 as the name and element
                    ' 1 as the code. For example, "Main!!B01" gives code B01 and name "Main"
                    ' padded to 15 characters. A result without "!!" throws at index 1 and is
                    ' reported by the Catch.
                    ar_Str = Split(searchForm.pcSearchRetString, "!!")
                    ctxtcdslbranchcode.Text = ar_Str(1).ToString
                    lblcdslbranchname.Text = ar_Str(0).ToString.PadRight(15)

                End If
            End If

        Catch ex As Exception
            CmnMod.ErrorMsgBox(ex, Nothing)
        Finally
            searchForm.Dispose()
        End Try
    End Sub

End Class
