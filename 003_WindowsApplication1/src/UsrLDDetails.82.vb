' Loads the sub-broker setup stored in LSMPLDSUBBRK for one sauda number and shows it either on
' this control or on the multi-firm control of the main form. SearchSubbroker runs four queries in
' a fixed order: sub-brokers 1 and 2, sub-brokers 3 and 4 with a validity date, exchange base and
' margin flags, and then segment and rule settings. Each query is built by string concatenation
' and sent through clsDBConnect.dbQuery; when gi_ConnectionMode is 1 it is first given a nonce,
' logged and encrypted. The method reads shared state (tmp_login_trans_code, gi_ConnectionMode,
' gs_SqlNonce, msServername, msLogin_UserID, miloginlevel, gfrmMain), and Option Compare Text
' makes its string comparisons case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The three parameters are declared ByRef but are only read, never assigned, so callers'
    ''' variables are left unchanged. Whether firmCode equals leldfirmname.EditValue is tested
    ''' before every query and every binding, and this choice sends results either to this control's
    ''' grids and text boxes or to gfrmMain.loUsrMultiFirm.
    ''' </summary>
    Friend Sub SearchSubbroker(ByRef firmCode As String, ByRef saudaNo As String, ByRef transCode As String)
        Try
            Dim lsCSQLselect As String = String.Empty
            Dim lsCSQLError As String = String.Empty
            lsCSQLselect = String.Empty
            ' Every embedded single quote is doubled and the value is wrapped in quotes for the
            ' saudano filter; for example, a sauda number of AB'1 becomes 'AB''1'.
            Dim lsSaudaNo As String = "'" & Replace(saudaNo, "'", "''") & "'"
            ' firmCode and transCode are escaped the same way but not wrapped here; transCode gets
            ' its surrounding quotes where the Trans_Code filter is appended.
            Dim lsFirmCode As String = Replace(firmCode, "'", "''")
            Dim lsTransCode As String = Replace(transCode, "'", "''")

            ' Under Option Compare Text this comparison ignores case, so a firm code of "abc"
            ' matches an edit value of "ABC" and takes the local-display branch.
            If firmCode = leldfirmname.EditValue Then

                lsCSQLselect = String.Empty
                lsCSQLselect = lsCSQLselect & "Select Subbrk1,Jobbing1,Futures1,Options1,Delivery_Slump1,채0 as ""SLBM 1"" " & vbCrLf
                lsCSQLselect = lsCSQLselect & ",subbrk2,Jobbing2,Futures2,Options2,Delivery_Slump2,채0 as ""SLBM 2""" & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ",Volbrok1,Volbrok2 FROM LSMPLDSUBBRK WHERE saudano=" & lsSaudaNo & " " & vbCrLf

                ' The Trans_Code filter is added only when the login trans code is "LD"; for any
                ' other login, rows for the sauda number are matched without regard to transaction
                ' code.
                If tmp_login_trans_code = "LD" Then lsCSQLselect = lsCSQLselect & " and Trans_Code='" & lsTransCode & "' "
                lsCSQLselect = lsCSQLselect & "" & lsFirmCode & " " & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
            ElseIf firmCode <> leldfirmname.EditValue Then

                lsCSQLselect = String.Empty
                lsCSQLselect = lsCSQLselect & "Select Subbrk1,Jobbing1,Futures1,Options1,Delivery_Slump1,채0 as ""SLBM 1"" " & vbCrLf
                lsCSQLselect = lsCSQLselect & ",subbrk2,Jobbing2,Futures2,Options2,Delivery_Slump2,채0 as ""SLBM 2""" & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & "" & lsFirmCode & ""
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & "WHERE saudano=" & lsSaudaNo & ""

                If tmp_login_trans_code = "LD" Then lsCSQLselect = lsCSQLselect & " and Trans_Code='" & lsTransCode & "' "
                lsCSQLselect = lsCSQLselect & "" & lsFirmCode & " " & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
            End If
            ' In connection mode 1 each query text gets a fresh nonce appended, is written to the
            ' log in its plain form, and is then replaced by its encrypted form before being
            ' passed to dbQuery.
            If gi_ConnectionMode = 1 Then
                ' The nonce is the text of a Rnd fraction and is stored in the shared gs_SqlNonce,
                ' so the value left there afterwards belongs to the last of the four queries.
                gs_SqlNonce = CStr(Rnd())
                lsCSQLselect = lsCSQLselect & "" & gs_SqlNonce
                Logger.WriteLog(CType(5, LogCategory), "" & lsCSQLselect)
                lsCSQLselect = CommonCryptoEngine.EncryptSql(lsCSQLselect, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If

            ' lsCSQLError is passed along with the query and the connection settings; the table
            ' that comes back may be Nothing, and each later use is guarded for that.
            Dim lodtable As DataTable = clsDBConnect.dbQuery(lsCSQLselect, msServername, msLogin_UserID, gi_formOpenMode(0), lsCSQLError, gi_ConnectionMode)
            ' This first pass only binds the grid; an empty or missing result leaves the grids and
            ' fields with whatever they showed before.
            If lodtable IsNot Nothing Then
                If lodtable.Rows.Count > 0 Then
                    If firmCode = leldfirmname.EditValue Then
                        grconldsubbrk1and2.DataSource = lodtable.DefaultView
                        grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    Else
                        gfrmMain.loUsrMultiFirm.grconmfSubbrk1and2.DataSource = lodtable.DefaultView
                    End If
                End If
            End If
            ' This second pass rebinds the same view and, for the local firm, copies row 0 into
            ' the editable fields; only the first row is used even if several match.
            If lodtable IsNot Nothing Then
                If lodtable.Rows.Count > 0 Then
                    If firmCode = leldfirmname.EditValue Then
                        grconldsubbrk1and2.DataSource = lodtable.DefaultView
                        With lodtable
                            ctxtsubcode1.Text = .Rows(0).Item("subbrk1").ToString.Trim
                            ' Blank or whitespace-only rate columns are shown as "0", while other
                            ' values are kept untrimmed; for example, "  " shows as 0 and "2.5"
                            ' shows as 2.5.
                            ntxtjobbing1.Text = IIf(Trim(.Rows(0).Item("Jobbing1").ToString) = "", "0", .Rows(0).Item("Jobbing1").ToString)
                            ntxtfutures1.Text = IIf(Trim(.Rows(0).Item("Futures1").ToString) = "", "0", .Rows(0).Item("Futures1").ToString)
                            ntxtoptions1.Text = IIf(Trim(.Rows(0).Item("Options1").ToString) = "", "0", .Rows(0).Item("Options1").ToString)
                            ntxtdelivery1.Text = IIf(Trim(.Rows(0).Item("Delivery_Slump1").ToString) = "", "0", .Rows(0).Item("Delivery_Slump1").ToString)
                            ntxtSLBM1.Text = IIf(Trim(.Rows(0).Item("SLBM 1").ToString) = "", "0", .Rows(0).Item("SLBM 1").ToString)
                            ctxtsubcode2.Text = .Rows(0).Item("subbrk2").ToString.Trim
                            ntxtjobbing2.Text = IIf(Trim(.Rows(0).Item("Jobbing2").ToString) = "", "0", .Rows(0).Item("Jobbing2").ToString)
                            ntxtfutures2.Text = IIf(Trim(.Rows(0).Item("Futures2").ToString) = "", "0", .Rows(0).Item("Futures2").ToString)
                            ntxtoptions2.Text = IIf(Trim(.Rows(0).Item("Options2").ToString) = "", "0", .Rows(0).Item("Options2").ToString)
                            ntxtdelivery2.Text = IIf(Trim(.Rows(0).Item("Delivery_Slump2").ToString) = "", "0", .Rows(0).Item("Delivery_Slump2").ToString)
                            ntxtSLBM2.Text = IIf(Trim(.Rows(0).Item("SLBM 2").ToString) = "", "0", .Rows(0).Item("SLBM 2").ToString)
                            ctxtvolbrokcode1.Text = .Rows(0).Item("Volbrok1").ToString.Trim
                            ctxtvolbrokcode2.Text = .Rows(0).Item("Volbrok2").ToString.Trim
                        End With
                        ' Sub-broker groups 2 to 4 and their code boxes are enabled only after a
                        ' matching row is found, so a sauda number with no row leaves them in
                        ' their earlier state.
                        grpldsubbrokerdetailes2.Enabled = True
                        grpldsubbrokerdetailes3.Enabled = True
                        grpldsubbrokerdetailes4.Enabled = True
                        ctxtsubcode2.Enabled = True
                        ctxtldsubcode3.Enabled = True
                        ctxtldsubcode4.Enabled = True
                    Else
                        gfrmMain.loUsrMultiFirm.grconmfSubbrk1and2.DataSource = lodtable.DefaultView
                    End If
                    ' This grid view is set read-only even when the data went to the multi-firm
                    ' grid instead.
                    grVwldsubbrk1and2.OptionsBehavior.Editable = False
                End If
            End If
            ' Both the table and the query text are cleared so that the next query is built from
            ' scratch.
            lodtable = Nothing
            lsCSQLselect = String.Empty

            ' The second query follows the same pattern for sub-brokers 3 and 4 and adds the
            ' validity-date column.
            If firmCode = leldfirmname.EditValue Then

                lsCSQLselect = String.Empty
                lsCSQLselect = lsCSQLselect & "SELECT subbrk3,valiaddate,Jobbing3,Futures3,Options3,Delivery_Slump3,Select 채0 as ""SLBM 3"" " & vbCrLf
                lsCSQLselect = lsCSQLselect & ",subbrk4,Jobbing4,Futures4,Options4,Delivery_Slump4,Select 채0 as ""SLBM 4""" & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ",Volbrok3,Volbrok4 " & vbCrLf
                lsCSQLselect = lsCSQLselect & "FROM LSMPLDSUBBRK " & vbCrLf
                lsCSQLselect = lsCSQLselect & "WHERE saudano=" & lsSaudaNo & " " & vbCrLf

                ' The same "LD"-only transaction filter as in the first query keeps both row sets
                ' selected by the same keys.
                If tmp_login_trans_code = "LD" Then lsCSQLselect = lsCSQLselect & " and Trans_Code='" & lsTransCode & "' "
                lsCSQLselect = lsCSQLselect & "" & lsFirmCode & " " & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
            ElseIf firmCode <> leldfirmname.EditValue Then

                lsCSQLselect = String.Empty
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ",subbrk4,Jobbing4,Futures4,Options4,Delivery_Slump4,Select 채0 as ""SLBM 4""" & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & ""
                lsCSQLselect = lsCSQLselect & "" & lsFirmCode & ""
                lsCSQLselect = lsCSQLselect & "FROM LSMPLDSUBBRK "
                lsCSQLselect = lsCSQLselect & "WHERE saudano=" & lsSaudaNo & " " & vbCrLf

                If tmp_login_trans_code = "LD" Then lsCSQLselect = lsCSQLselect & " and Trans_Code='" & lsTransCode & "' "
                lsCSQLselect = lsCSQLselect & "" & lsFirmCode & " " & vbCrLf
                lsCSQLselect = lsCSQLselect & ""
            End If
            If gi_ConnectionMode = 1 Then
                gs_SqlNonce = CStr(Rnd())
                lsCSQLselect = lsCSQLselect & "" & gs_SqlNonce
                Logger.WriteLog(CType(5, LogCategory), "" & lsCSQLselect)
                lsCSQLselect = CommonCryptoEngine.EncryptSql(lsCSQLselect, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If

            ' lodtable is reused for this result; the first result was released above, so nothing
            ' from it carries over.
            lodtable = clsDBConnect.dbQuery(lsCSQLselect, msServername, msLogin_UserID, gi_formOpenMode(0), lsCSQLError, gi_ConnectionMode)
            If lodtable IsNot Nothing Then
                If lodtable.Rows.Count > 0 Then
                    If firmCode = leldfirmname.EditValue Then
                        grConldsubbrk3and4.DataSource = lodtable.DefaultView
                        grVwldsubbrk3and4.OptionsBehavior.Editable = False
                    Else
                        gfrmMain.loUsrMultiFirm.grconMFSubbrk3and4.DataSource = lodtable.DefaultView
                    End If
                End If
            End If
            ' As in the first query, a bind-only pass is followed by a second pass that fills the
            ' local fields from row 0.
            If lodtable IsNot Nothing Then
                If lodtable.Rows.Count > 0 Then
                    If firmCode = leldfirmname.EditValue Then
                        grConldsubbrk3and4.DataSource = lodtable.DefaultView
                        With lodtable
                            ' The date is assigned only when valiaddate is non-blank, so an empty
                            ' column keeps the previous date; a non-blank string is converted
                            ' implicitly to DateTime.
                            If .Rows(0).Item("valiaddate").ToString.Trim <> "" Then ddpldsubbrokvaliddate.DateTime = .Rows(0).Item("valiaddate").ToString.Trim
                            ctxtldsubcode3.Text = .Rows(0).Item("subbrk3").ToString.Trim
                            ntxtjobbing3.Text = IIf(Trim(.Rows(0).Item("Jobbing3").ToString) = "", "0", .Rows(0).Item("Jobbing3").ToString)
                            ntxtfutures3.Text = IIf(Trim(.Rows(0).Item("Futures3").ToString) = "", "0", .Rows(0).Item("Futures3").ToString)
                            ntxtoptions3.Text = IIf(Trim(.Rows(0).Item("Options3").ToString) = "", "0", .Rows(0).Item("Options3").ToString)
                            ntxtdelivery3.Text = IIf(Trim(.Rows(0).Item("Delivery_Slump3").ToString) = "", "0", .Rows(0).Item("Delivery_Slump3").ToString)
                            ntxtSLBM3.Text = IIf(Trim(.Rows(0).Item("SLBM 3").ToString) = "", "0", .Rows(0).Item("SLBM 3").ToString)
                            ctxtldsubcode4.Text = .Rows(0).Item("subbrk4").ToString.Trim
                            ntxtjobbing4.Text = IIf(Trim(.Rows(0).Item("Jobbing4").ToString) = "", "0", .Rows(0).Item("Jobbing4").ToString)
                            ntxtfutures4.Text = IIf(Trim(.Rows(0).Item("Futures4").ToString) = "", "0", .Rows(0).Item("Futures4").ToString)
                            ntxtoptions4.Text = IIf(Trim(.Rows(0).Item("Options4").ToString) = "", "0", .Rows(0).Item("Options4").ToString)
                            ntxtdelivery4.Text = IIf(Trim(.Rows(0).Item("Delivery_Slump4").ToString) = "", "0", .Rows(0).Item("Delivery_Slump4").ToString)
                            ntxtSLBM4.Text = IIf(Trim(.Rows(0).Item("SLBM 4").ToString) = "", "0", .Rows(0).Item("SLBM 4").ToString)
                            ctxtvolbrokcode3.Text = .Rows(0).Item("Volbrok3").ToString.Trim
                            ctxtvolbrokcode4.Text = .Rows(0).Item("Volbrok4").ToString.Trim
                        End With
                    Else
                        gfrmMain.loUsrMultiFirm.grconMFSubbrk3and4.DataSource = lodtable.DefaultView
                    End If
                    ' The sub-broker 3 and 4 grid view is locked against editing whenever rows
                    ' were returned, whichever branch bound them.
                    grVwldsubbrk3and4.OptionsBehavior.Editable = False
                End If
            End If
            lodtable = Nothing

            ' The third query is the same for both firm branches and reads the exchange base and
            ' the margin and segment Y/N columns.
            lsCSQLselect = String.Empty
            lsCSQLselect = lsCSQLselect & "SELECT EXCHBASE,DBDMARGINTYPE,GBCASHYN,GBFUTYN,GBOptionsyn " & vbCrLf
            lsCSQLselect = lsCSQLselect & ""
            lsCSQLselect = lsCSQLselect & "FROM LSMPLDSUBBRK "
            lsCSQLselect = lsCSQLselect & "WHERE saudano=" & lsSaudaNo & " " & vbCrLf

            If tmp_login_trans_code = "LD" Then lsCSQLselect = lsCSQLselect & " and Trans_Code='" & lsTransCode & "' "
            lsCSQLselect = lsCSQLselect & "" & lsFirmCode & " " & vbCrLf
            lsCSQLselect = lsCSQLselect & ""
            If gi_ConnectionMode = 1 Then
                gs_SqlNonce = CStr(Rnd())
                lsCSQLselect = lsCSQLselect & "" & gs_SqlNonce
                Logger.WriteLog(CType(5, LogCategory), "" & lsCSQLselect)
                lsCSQLselect = CommonCryptoEngine.EncryptSql(lsCSQLselect, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If

            ' A non-empty result is bound directly only for the local firm; otherwise the table
            ' fetched here is not displayed.
            lodtable = clsDBConnect.dbQuery(lsCSQLselect, msServername, msLogin_UserID, gi_formOpenMode(0), lsCSQLError, gi_ConnectionMode)
            If lodtable IsNot Nothing Then
                If lodtable.Rows.Count > 0 Then
                    If firmCode = leldfirmname.EditValue Then
                        grConldexchbase.DataSource = lodtable.DefaultView
                        grVwldexchbase.OptionsBehavior.Editable = False
                    Else
                        ' For another firm, the query text as prepared above (encrypted in mode 1)
                        ' and the error string are handed to gfrmMain.SetGridValue together with
                        ' the multi-firm exchange-base grid, its view name and firmCode.
                        gfrmMain.SetGridValue(lsCSQLselect, lsCSQLError, gfrmMain.loUsrMultiFirm.grConMFExchbase, "grVwMFExchbase", True, True, firmCode, Nothing)
                    End If
                End If
            End If
            ' The fourth query reads the segment and rule settings for the same sauda number and
            ' filters.
            lodtable = Nothing
            lsCSQLselect = String.Empty
            lsCSQLselect = lsCSQLselect & "SELECT cashsegment,futuretrades,optiontrades,NiftyRules,BankRules,StockRules ,SLBMTrade " & vbCrLf
            lsCSQLselect = lsCSQLselect & ""
            lsCSQLselect = lsCSQLselect & "FROM LSMPLDSUBBRK "
            lsCSQLselect = lsCSQLselect & "WHERE saudano=" & lsSaudaNo & " " & vbCrLf

            If tmp_login_trans_code = "LD" Then lsCSQLselect = lsCSQLselect & " and Trans_Code='" & lsTransCode & "' "
            lsCSQLselect = lsCSQLselect & "" & lsFirmCode & " " & vbCrLf
            lsCSQLselect = lsCSQLselect & ""
            lsCSQLselect = lsCSQLselect & ""
            If gi_ConnectionMode = 1 Then
                gs_SqlNonce = CStr(Rnd())
                lsCSQLselect = lsCSQLselect & "" & gs_SqlNonce
                Logger.WriteLog(CType(5, LogCategory), "" & lsCSQLselect)
                lsCSQLselect = CommonCryptoEngine.EncryptSql(lsCSQLselect, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If

            ' Only the local-firm branch uses this result, so for another firm the query runs but
            ' nothing is displayed.
            lodtable = clsDBConnect.dbQuery(lsCSQLselect, msServername, msLogin_UserID, gi_formOpenMode(0), lsCSQLError, gi_ConnectionMode)
            If lodtable IsNot Nothing Then
                If lodtable.Rows.Count > 0 Then
                    If firmCode = leldfirmname.EditValue Then
                        ' Values are trimmed and copied from row 0; they are display-only here.
                        ctxtldcashsegment.Text = lodtable.Rows(0).Item("cashsegment").ToString.Trim
                        ctxtldfuturestrades.Text = lodtable.Rows(0).Item("futuretrades").ToString.Trim
                        ctxtldoptiontrades.Text = lodtable.Rows(0).Item("optiontrades").ToString.Trim
                        ctxtNiftyRules.Text = lodtable.Rows(0).Item("NiftyRules").ToString.Trim
                        ctxtBankRules.Text = lodtable.Rows(0).Item("BankRules").ToString.Trim
                        ctxtStockRules.Text = lodtable.Rows(0).Item("StockRules").ToString.Trim
                        ctxtLDSLBMTrade.Text = lodtable.Rows(0).Item("SLBMTrade").ToString.Trim

                        ' Segment and rule boxes are disabled after being filled, so these
                        ' settings cannot be changed from this control.
                        ctxtldcashsegment.Enabled = False
                        ctxtldfuturestrades.Enabled = False
                        ctxtldoptiontrades.Enabled = False

                        ctxtNiftyRules.Enabled = False
                        ctxtBankRules.Enabled = False
                        ctxtStockRules.Enabled = False
                        ctxtLDSLBMTrade.Enabled = False
                    End If
                End If
            End If
            ' Both conditions are evaluated, since the And operator does not short-circuit. The
            ' lock applies only to an "LD" login whose level entry 16 equals LevelPROCESS.
            If tmp_login_trans_code = "LD" And miloginlevel(16) = LevelPROCESS Then
                ' When msServername is "S" the lock is skipped, and the groups and grids keep the
                ' state set earlier.
                If msServername <> "S" Then
                    grpldsubbrokerdetailes1.Enabled = False
                    grpldsubbrokerdetailes2.Enabled = False
                    grpldsubbrokerdetailes3.Enabled = False
                    grpldsubbrokerdetailes4.Enabled = False

                    grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    grVwldsubbrk3and4.OptionsBehavior.Editable = False

                    ' The lock also reaches into the multi-firm control on the main form, so its
                    ' two sub-broker grid views become read-only as well.
                    gfrmMain.loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = False
                    gfrmMain.loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = False
                End If
            End If
            lodtable = Nothing
        Catch ex As Exception
            ' Any failure during query building, querying or binding ends the method here; the
            ' exception is passed to SendMessageToService, and controls filled before the failure
            ' keep their new values.
            SendMessageToService(ex, Nothing)
        End Try
    End Sub

End Class
