' Decides, for one account id and a processing type from 1 to 7, whether the account lookup
' through CoaAccountHelper.CheckCoaAccount succeeds, and returns a success flag plus a message and
' two account values. The processing type first resets the form fields mNeedAccount1-3. It then
' packs the account id, the department number, those fields and the ZENSATROCommon c1 to c8 values
' into one list that is sent to the helper. Types 4 to 7 may first run a separate
' department/company lookup and five ZENSATROCommon.CheckRecord checks. The helper's reply string
' is then parsed by a two-character prefix and a split of the rest. Option Compare Text makes
' every = comparison of strings here case-insensitive, including the segment tests and the prefix
' test.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.Utils

Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraLayout
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Drawing.Imaging
Imports DevExpress.LookAndFeel

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns a tuple of (success flag, message, first account value, second account value), whose
    ''' Item2 to Item4 come from o_Acc_Message, vv_Acc1 and vv_Acc2. Callers must also handle two
    ''' other outcomes: Nothing, returned instead of a tuple when any CheckRecord check in types 4
    ''' to 7 fails, and a False tuple carrying ex.Message when anything throws.
    ''' </summary>
    Private Function AutoSetKeepAccount(c As Oracle.ManagedDataAccess.Client.OracleConnection, v_AccountId As String, v_CoaDept As Integer, v_ProcType As Integer) As System.Tuple(Of Boolean, String, String, String)


        '=================获取核算科目=================
        Dim iIndex As Integer = 0
        Dim s_HasAccountId As Boolean = False
        Dim iCount As Integer = 0
        Dim v_ApId = String.Empty
        Dim v_Acc1 = String.Empty
        Dim v_Acc2 = String.Empty
        Dim v_Acc3 = String.Empty

        Dim v_Acc4 = String.Empty
        Dim v_Acc5 = String.Empty
        Dim vv_AccountId As Int64 = 0
        ' Filled only by types 4 to 7 with a fixed entry, mDeptCode and ZENSATROCommon.CompanyCode
        ' for the department/company lookup; it is local, so each call starts with an empty list.
        Dim v_KeepArr As New ArrayList
        Dim o_Need_Save_Account As Boolean = False

        ' These three become Item2, Item3 and Item4 of every tuple returned outside the Catch;
        ' they stay String.Empty unless a branch or the reply parsing sets them.
        Dim o_Acc_Message = String.Empty
        Dim vv_Acc1 = String.Empty
        Dim vv_Acc2 = String.Empty
        Dim vv_Acc3 = String.Empty
        Dim v_emptyAccount As Boolean = False '是否有账户为空的情况

        Dim dt_ApBudgetAccountMatchType As New DataTable

        Dim matchTypeColumn As DataColumn = dt_ApBudgetAccountMatchType.Columns.Add("match_type")
        Dim matchRuleColumn As DataColumn = dt_ApBudgetAccountMatchType.Columns.Add("match_rule")
        Dim matchContentColumn As DataColumn = dt_ApBudgetAccountMatchType.Columns.Add("match_content")
        Dim matchCtlTypeColumn As DataColumn = dt_ApBudgetAccountMatchType.Columns.Add("ctl_type")
        Dim v_NeedCheckAp As String = String.Empty
        Try

            ' The parameters are copied under other names: the account id goes to the helper list
            ' and to CheckRecord, the department number goes into the list as text, and the
            ' processing type selects the branch in both Select Case blocks.
            Dim iApBudgetAccountMatchType As String = v_AccountId
            Dim iFillTaxCode As Integer = v_CoaDept
            Dim iCoaSegment As Integer = v_ProcType

            v_emptyAccount = False
            vv_Acc3 = String.Empty
            '根据传入的预算科目算，获取核算科目
            Select Case iCoaSegment
                Case 1
                    mNeedAccount1 = ""
                    mNeedAccount2 = ""
                    mNeedAccount3 = ""
                Case 2
                    mNeedAccount1 = ""
                    mNeedAccount2 = ""
                    mNeedAccount3 = ""

                Case 3
                    mNeedAccount1 = ""
                    mNeedAccount2 = ""
                    mNeedAccount3 = ""

                Case 4
                    mNeedAccount1 = ""
                    mNeedAccount2 = ""
                    mNeedAccount3 = ""

                Case 5
                    mNeedAccount1 = ""
                    mNeedAccount2 = ""
                    mNeedAccount3 = ""

                Case 6
                    mNeedAccount1 = ""
                    mNeedAccount2 = ""
                    mNeedAccount3 = ""


                Case 7
                    mNeedAccount1 = ""
                    mNeedAccount2 = ""
                    mNeedAccount3 = ""


            End Select

            ' This list is built for every processing type, including those that first run a
            ' lookup on v_KeepArr. Its values are read here, so later changes to the ZENSATROCommon
            ' fields do not affect it.
            Dim v_MessageAll = New ArrayList

            ' The helper receives 15 entries in a fixed order: two fixed entries, the account id,
            ' the department number as text, mNeedAccount1-3, then ZENSATROCommon c1 to c8, so
            ' inserting or moving an entry shifts every position after it.
            With v_MessageAll
                .Add("")
                .Add("")
                .Add("" + iApBudgetAccountMatchType)


                .Add("" + CStr(iFillTaxCode))
                .Add("" + mNeedAccount1)
                .Add("" + mNeedAccount2)
                .Add("" + mNeedAccount3)

                .Add("" + ZENSATROCommon.c1_Company)
                .Add("" + ZENSATROCommon.c2_CoaDept)
                .Add("" + ZENSATROCommon.c3_SubjCode)
                .Add("" + ZENSATROCommon.c4_Project)
                .Add("" + ZENSATROCommon.c5_Zcfz)
                .Add("" + ZENSATROCommon.c6_ccde)
                .Add("" + ZENSATROCommon.c7_ccddzy)

                .Add("" + ZENSATROCommon.c8_object_code)
            End With

            ' v_Return stays String.Empty when no branch calls the helper, for example for a
            ' processing type outside 1 to 7, which then falls through to the final False tuple.
            Dim v_Return As String = String.Empty
            Select Case iCoaSegment
                Case 1
                    ' VB's And evaluates both sides, so both segment fields are read even when the
                    ' first test fails. When the test fails, the empty-account flag makes the
                    ' method return False with the message set here, without parsing any reply.
                    If ZENSATROCommon.c1_Company = "" And ZENSATROCommon.c5_Zcfz = "" Then

                        ' ZENSATROCommon.YearList(0) throws when the list is empty; the Catch then
                        ' returns False with the exception text as the message.
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    Else
                        v_emptyAccount = True
                        o_Acc_Message = ""
                    End If
                Case 2
                    ' When this test fails, no helper call runs and v_Return stays String.Empty,
                    ' so type 2 ends in the final False tuple; the ElseIf repeats the same test.
                    If ZENSATROCommon.c2_CoaDept = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    ElseIf ZENSATROCommon.c2_CoaDept = "" Then
                        If iCoaSegment = 2 Then
                            v_emptyAccount = True
                            vv_Acc1 = ""
                        Else
                            v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                        End If
                    End If
                    ' The list is emptied only after the helper call above has returned, and
                    ' nothing later in the method reads it.
                    v_MessageAll.Clear()
                Case 3
                    If ZENSATROCommon.c2_CoaDept = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    ElseIf ZENSATROCommon.c2_CoaDept = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    End If

                Case 4

                    ' When this segment test passes, a department/company lookup runs first, and
                    ' five CheckRecord calls must all pass; the first failure returns Nothing at
                    ' once, so the main lookup and the remaining checks are skipped.
                    If ZENSATROCommon.c3_SubjCode = "" Then

                        v_KeepArr.Add("")
                        v_KeepArr.Add("" + mDeptCode)
                        v_KeepArr.Add("" + ZENSATROCommon.CompanyCode)

                        ' v_Return is reassigned by the v_MessageAll call below, so only that
                        ' later reply reaches the parsing after the Select.
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_KeepArr, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                        ' v_Acc3 is built from ZENSATROCommon.TablePrefix and is the first
                        ' argument to every CheckRecord call, and each call is also given the
                        ' account id.
                        v_Acc3 = ZENSATROCommon.TablePrefix + ""
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                        v_Acc2 = ZENSATROCommon.CompanyCode + ""
                        v_Acc3 = ZENSATROCommon.TablePrefix + ""
                        v_Acc5 = "" & ZENSATROCommon.GetParameter("") & ""
                    Else
                        ' Failing the segment test returns a False tuple whose Item4 is set here
                        ' and whose Item2 and Item3 stay String.Empty.
                        v_emptyAccount = True
                        vv_Acc2 = ""
                    End If

                Case 5

                    ' Same flow as type 4, except that a failed segment test sets no empty-account
                    ' flag and simply leaves v_Return String.Empty.
                    If ZENSATROCommon.c3_SubjCode = "" Then
                        v_KeepArr.Add("")
                        v_KeepArr.Add("" + mDeptCode)
                        v_KeepArr.Add("" + ZENSATROCommon.CompanyCode)

                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_KeepArr, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                        v_Acc3 = ZENSATROCommon.TablePrefix + ""
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                        v_Acc2 = ZENSATROCommon.CompanyCode + ""
                        v_Acc3 = ZENSATROCommon.TablePrefix + ""
                        v_Acc5 = "" & ZENSATROCommon.GetParameter("") & ""
                    ElseIf ZENSATROCommon.c3_SubjCode = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    End If
                    ' The clear runs after the lookup has returned; because the list is local and
                    ' rebuilt on each call, it does not affect later calls.
                    v_KeepArr.Clear()

                Case 6
                    If ZENSATROCommon.c3_SubjCode = "" Then
                        v_KeepArr.Add("")
                        v_KeepArr.Add("" + mDeptCode)
                        v_KeepArr.Add("" + ZENSATROCommon.CompanyCode)

                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_KeepArr, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                        v_Acc3 = ZENSATROCommon.TablePrefix + ""
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                    End If
                    ' Unlike types 4 and 5, the main lookup here sits outside the segment test, so
                    ' it runs whenever the CheckRecord checks did not return early, including when
                    ' the keep lookup was skipped.
                    v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                Case 7
                    If ZENSATROCommon.c3_SubjCode = "" Then
                        v_KeepArr.Add("")
                        v_KeepArr.Add("" + mDeptCode)
                        v_KeepArr.Add("" + ZENSATROCommon.CompanyCode)
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_KeepArr, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                        v_Acc3 = ZENSATROCommon.TablePrefix + ""
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                        If Not ZENSATROCommon.CheckRecord(v_Acc3, "" + iApBudgetAccountMatchType + "") Then Return Nothing
                    End If
                    ' Each condition in this chain is the same, so the first branch decides alone;
                    ' if its test fails, v_Return stays String.Empty and the method returns the
                    ' final False tuple.
                    If ZENSATROCommon.c1_Company = "" And ZENSATROCommon.c2_CoaDept = "" And ZENSATROCommon.c3_SubjCode = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    ElseIf ZENSATROCommon.c1_Company = "" And ZENSATROCommon.c2_CoaDept = "" And ZENSATROCommon.c3_SubjCode = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    ElseIf ZENSATROCommon.c1_Company = "" And ZENSATROCommon.c2_CoaDept = "" And ZENSATROCommon.c3_SubjCode = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    ElseIf ZENSATROCommon.c1_Company = "" And ZENSATROCommon.c2_CoaDept = "" And ZENSATROCommon.c3_SubjCode = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    ElseIf ZENSATROCommon.c1_Company = "" And ZENSATROCommon.c2_CoaDept = "" And ZENSATROCommon.c3_SubjCode = "" Then
                        v_Return = CoaAccountHelper.CheckCoaAccount("", v_MessageAll, ZENSATROCommon.c4_Project, ZENSATROCommon.UserCode, ZENSATROCommon.YearList(0), 1, c)
                    End If
                    v_KeepArr.Clear()

            End Select

            ' The empty-account path returns before any reply parsing, so its Item1 is always
            ' False.
            If v_emptyAccount Then
                Return New Tuple(Of Boolean, String, String, String)(False, o_Acc_Message, vv_Acc1, vv_Acc2)
            End If

            ' Length is measured on the trimmed reply, but the prefix and remainder are cut from
            ' the untrimmed one; for example, a reply of two spaces followed by four characters
            ' passes this test, yet its first two characters are the spaces. A reply of at most
            ' two non-blank characters skips parsing and gives the final False tuple. If the
            ' helper returned Nothing, Trim would throw and the Catch would answer.
            If v_Return.Trim().Length > 2 Then
                ' A matching two-character prefix means success: the tuple is True, and each
                ' output field is set only when its mNeedAccount field passes its test, otherwise
                ' it stays String.Empty.
                If v_Return.Substring(0, 2) = "" Then
                    If mNeedAccount1 = "" Then o_Acc_Message = ""
                    If mNeedAccount2 = "" Then vv_Acc1 = ""
                    If mNeedAccount3 = "" Then vv_Acc2 = ""
                    Return New Tuple(Of Boolean, String, String, String)(True, o_Acc_Message, vv_Acc1, vv_Acc2)
                End If
                ' The text after the prefix is split on a separator and needs at least three parts
                ' to fill the message and both account values. For example, four parts fill Item2
                ' to Item4 from parts 0 to 2 and drop part 3, while two parts leave all three
                ' String.Empty.
                Dim v_AccArr() As String = Split(v_Return.Substring(2), "")
                If v_AccArr.Count > 2 Then
                    o_Acc_Message = v_AccArr(0)
                    vv_Acc1 = v_AccArr(1)
                    vv_Acc2 = v_AccArr(2)
                End If
                ' A reply without the success prefix still returns False, even when its parts
                ' filled the message and account values, so Item2 to Item4 carry the helper's
                ' details alongside the failure flag.
                Return New Tuple(Of Boolean, String, String, String)(False, o_Acc_Message, vv_Acc1, vv_Acc2)
            End If

            ' Reached when no helper call ran or the reply was too short; all three outputs are
            ' still String.Empty here.
            Return New Tuple(Of Boolean, String, String, String)(False, o_Acc_Message, vv_Acc1, vv_Acc2)
        Catch ex As Exception
            ' Any exception, whether from the helper, CheckRecord or GetParameter, is logged as
            ' Critical with the account id and stack trace, and the caller gets False with
            ' ex.Message as Item2 and String.Empty account values.
            Logger.WriteLog(LogCategory.Critical, "保存自动按单子匹配核算科目处理出错:" + v_AccountId + "" + ex.Message + "" + ex.StackTrace)
            Return New Tuple(Of Boolean, String, String, String)(False, ex.Message, String.Empty, String.Empty)
        End Try

    End Function

End Class
