' Builds one long query text for a report, runs it through GlobalFunctionX.LoadTable, and returns
' the result as a named table inside a DataSet. Text fragments fetched by numeric id from
' Qry_ModuleX.GetQueryHelper are appended in a fixed order to the recordselect variable. Between
' them go GetFilterCondition(), values such as company_id, p_condition, client_tran_id_transfer
' and p_activeclient, and optional date-range clauses built from the arguments. The finished text
' is logged, and it is tagged and encrypted first when the connection mode matches a given
' fragment. The recordselect, systable and ds variables are declared outside this method, so it
' reads and overwrites state shared with other code of the class. Option Compare Text makes the
' string comparisons here, including the p_option and Query_Helper(16) tests, ignore letter case.
Option Compare Text

Imports CCMService.Common

Partial Public Class clsquery

    ''' <summary>
    ''' A p_EntireDate of 0 turns on the date clauses. Any other value, for example 1, leaves all
    ''' six date blocks empty, and p_FromDate and p_ToDate are then never read. The two dates go
    ''' into the text verbatim between fixed fragments, so their format has to be what those
    ''' fragments expect. p_option picks one of four date-clause variants, but only when the
    ''' Query_Helper(16) test has not already chosen the first variant. The return value is the ds
    ''' object after the loaded table is added to it.
    ''' </summary>
    Public Function comrptWelcome(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String, ByVal p_option As String) As DataSet

        ' recordselect is not local, so it is cleared first; otherwise text left by an earlier
        ' call, of this or another method, would end up in front of this query. query_header then
        ' always opens the text.
        recordselect = ""
        recordselect &= query_header
        ' Each GetQueryHelper call returns the text fragment for its id, and the pieces are joined
        ' with nothing added between them, so any spacing or separators must already be inside the
        ' fragments. The order of these appends is the order of the final text, so inserting,
        ' removing or moving a line changes the query itself.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5761337)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5761420)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5761640)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5761749)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5761850)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5755984)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5761959)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762068)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762165)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762303)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762416)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762543)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762697)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762829)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5762944)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763076)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763175)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763307)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763426)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763531)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763711)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763857)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5763999)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764149)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764289)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764398)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764507)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764600)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764685)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764819)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5764918)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765017)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765140)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765261)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765360)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765477)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765578)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765683)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765780)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5765924)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(974148)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(974213)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766035)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766247)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766290)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766383)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766490)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766571)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766701)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5766861)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767003)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767118)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767137)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767150)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767362)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767532)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767651)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767750)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767841)
        ' company_id is concatenated straight after fragment 132634 with nothing between them, and
        ' fragment 5767932 on the next line follows it directly. Its text form therefore becomes
        ' part of the query exactly as it converts to a string.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(132634) & company_id
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767932)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5767985)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768247)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768320)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768409)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768458)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3806734)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768553)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768648)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768705)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768724)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768874)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5769080)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5769296)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5769586)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5769818)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5769939)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5770119)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5770291)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(980817)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(980973)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(975778)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(976244)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(981129)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(981263)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5770457)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5770536)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5770706)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5770813)
        ' GetFilterCondition() is called again at each of its five places (here and in the next
        ' three sections, then once in the last) rather than being cached. Each copy gets whatever
        ' it returns at that moment, placed just ahead of the section's remaining fragments and
        ' date clauses.
        recordselect &= GetFilterCondition()
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5770930)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771082)

        ' This is the first of six date blocks that use the same fragment ids in the same order,
        ' so the date filter is identical in every section of the query. The block runs only when
        ' p_EntireDate is 0. If the Query_Helper(16) test matches, its pair of clauses is used
        ' whatever p_option holds. Otherwise p_option is compared with four fragments in turn and
        ' the first match wins. If nothing matches, no date text is added at all.
        If p_EntireDate = 0 Then
            ' Under Option Compare Text this test, like the p_option tests below, ignores case. A
            ' value that differs from fragment 1379811 only in letter case still selects this
            ' branch and bypasses p_option.
            If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1379811) Then
                ' Each branch appends a from clause and a to clause, each as lead fragment, value,
                ' trailing fragment, back to back. With p_FromDate "X", the first clause is
                ' fragment 5771212, then X, then fragment 970527. The to clause is built the same
                ' way from p_ToDate and fragment 970722.
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771212) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771540) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881024) Then
                ' The five branches differ only in their lead fragments: the trailing fragments
                ' 970527 and 970722 are shared by all of them, so changing a trailing fragment
                ' affects every date variant.
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771866) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772078) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741794) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772288) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772468) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881003) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3632916) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3633100) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741769) Then
                ' This is the last variant tried. A p_option matching none of the four fragments
                ' falls through with no date clause, so the section is then unbounded by date even
                ' though p_EntireDate is 0.
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772646) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3724696) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            End If
        End If

        ' p_condition follows the date clauses of this first section. It is appended again at two
        ' later points, so whatever text it holds at call time appears three times in the final
        ' query.
        recordselect &= p_condition

        ' The second section starts here. Several fragment ids repeat within it (5774536 appears
        ' three times in this run), and several reappear in the third and fourth sections, so the
        ' same fragment text occurs more than once in the final query.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772826)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773098)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773119)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773200)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773273)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773334)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773413)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773504)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773527)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773566)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773589)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773628)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773651)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773730)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773821)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773888)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773939)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773994)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774037)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774086)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774135)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774188)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774263)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774354)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774443)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(4217661)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774536)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774621)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774536)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774720)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774536)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774813)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774910)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775056)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775194)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775328)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775468)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775600)
        ' This is the second GetFilterCondition() insertion; it precedes this section's date block
        ' exactly as in the first section.
        recordselect &= GetFilterCondition()

        ' This date block repeats the rules of the first. Unlike the first and last sections, it
        ' is followed by no p_condition; the conditional pair below comes next instead.
        If p_EntireDate = 0 Then
            If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1379811) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771212) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771540) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881024) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771866) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772078) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741794) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772288) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772468) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881003) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3632916) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3633100) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741769) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772646) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3724696) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            End If
        End If

        ' Fragments 5775768 and 5775889 are added only when Query_Helper(16) differs from fragment
        ' 1186813, compared case-insensitively. This same conditional pair follows the date block
        ' in the second, third and fourth sections, so the three copies are either all present or
        ' all absent.
        If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) <> ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1186813) Then

            recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775768)
            recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775889)

        End If

        ' The third section starts here. It reuses 5773527, 5773589, 5773651, 5773994, 5774037,
        ' 4217661 and 5774536 from the second section, so those pieces of text appear in both.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775978)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776077)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776108)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776207)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776292)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776351)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776450)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776561)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773527)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776592)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773589)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773651)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776207)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776623)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776702)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773994)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774037)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776757)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776872)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(4217661)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774536)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776969)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777056)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777210)
        ' This third GetFilterCondition() insertion comes right after fragment 5777210 and before
        ' this section's date block.
        recordselect &= GetFilterCondition()

        ' This date block repeats the one above, with the same branch order and the same
        ' precedence of the Query_Helper(16) test over p_option.
        If p_EntireDate = 0 Then
            If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1379811) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771212) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771540) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881024) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771866) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772078) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741794) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772288) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772468) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881003) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3632916) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3633100) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741769) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772646) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3724696) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            End If
        End If

        ' The same conditional pair as after the second section's date block is appended here
        ' under the same test.
        If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) <> ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1186813) Then

            recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775768)
            recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775889)
        End If

        ' The fourth section starts here and again reuses fragments seen earlier (5773589,
        ' 5773651, 5773994, 4217661, 5774536, 5776969). Fragment 5777581 appears twice within this
        ' run.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777356)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777443)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777476)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777581)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777646)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777711)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777786)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777869)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777898)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777939)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773589)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773651)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777581)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5777968)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778039)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5773994)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778094)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778141)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(4217661)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5774536)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5776969)
        ' This fourth GetFilterCondition() insertion comes directly after fragment 5776969, as in
        ' the third section.
        recordselect &= GetFilterCondition()

        ' This date block repeats the ones above; its output depends only on the arguments and
        ' Query_Helper(16), not on anything built earlier in recordselect.
        If p_EntireDate = 0 Then
            If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1379811) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771212) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771540) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881024) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771866) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772078) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741794) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772288) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772468) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881003) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3632916) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3633100) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741769) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772646) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3724696) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            End If
        End If

        ' This is the third and last copy of the conditional pair, under the same Query_Helper(16)
        ' test as the two before it.
        If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) <> ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1186813) Then

            recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775768)
            recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5775889)

        End If

        ' The fifth section starts here. Unlike the four before it, this run of fragments has no
        ' GetFilterCondition() text ahead of its date block.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778244)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5768705)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778363)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778505)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778687)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778863)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5778930)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779092)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(980973)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(975778)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(976244)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779244)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(989242)

        ' This date block directly follows fragment 989242, with no filter text in between. It
        ' repeats the same rules as the other five copies.
        If p_EntireDate = 0 Then
            If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1379811) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771212) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771540) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881024) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771866) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772078) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741794) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772288) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772468) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881003) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3632916) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3633100) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741769) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772646) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3724696) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            End If
        End If

        ' This second p_condition closes the fifth section, and the sixth section's fragments
        ' follow it immediately.
        recordselect &= p_condition
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779374)
        ' client_tran_id_transfer is concatenated directly after fragment 808360, with fragment
        ' 5779574 following. Its string form becomes part of the query text as it stands.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(808360) & client_tran_id_transfer
        ' Within this run, 5779574 appears three times, and 5779750 and 5779932 twice each.
        ' Changing the text behind one of those ids changes every place it is used.
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779574)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779659)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779750)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779843)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779932)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780009)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779574)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780082)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779750)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780175)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779574)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780274)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780373)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5779932)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780454)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780537)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780697)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5780843)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5781031)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5781193)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5781339)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5781483)
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5781617)
        ' p_activeclient is appended immediately before the fifth GetFilterCondition() text, with
        ' no fragment between them, so the two texts abut in the query.
        recordselect &= p_activeclient
        recordselect &= GetFilterCondition()

        ' This last of the six date blocks is followed by the third p_condition.
        If p_EntireDate = 0 Then
            If ZENSATROServerLibrary.GlobalFunctionX.Query_Helper(16) = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1379811) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771212) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771540) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881024) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5771866) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772078) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741794) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772288) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772468) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(1881003) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3632916) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3633100) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            ElseIf p_option = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5741769) Then
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5772646) & p_FromDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970527)
                recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(3724696) & p_ToDate & ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(970722)
            End If
        End If

        ' This third p_condition is followed by fragment 5781751, the last piece of the query
        ' proper. Everything after it is logging, optional tagging and encryption, and loading.
        recordselect &= p_condition
        recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(5781751)

        ' The complete text is logged here before any connection-mode suffix or encryption. This
        ' entry therefore never contains sys_file_name and always shows the query in readable
        ' form.
        Logger.WriteLog(LogCategory.Query, recordselect)

        ' When DbConnectionMode equals fragment 38015, the text is tagged, logged and encrypted
        ' before loading. In any other mode it goes to LoadTable exactly as built. Three log
        ' entries are written per call in the first case and one in the second.
        If ZENSATROServerLibrary.GlobalFunctionX.DbConnectionMode = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(38015) Then
            ' Rnd() returns a Single from 0 up to but not including 1, and CStr turns it into text
            ' such as 0.5. The value is kept in the shared GlobalFunctionX.sys_file_name, where
            ' other code can read the same string, and it is appended after fragment 38018.
            ZENSATROServerLibrary.GlobalFunctionX.sys_file_name = CStr(Rnd())
            recordselect &= ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(38018) & ZENSATROServerLibrary.GlobalFunctionX.sys_file_name

            ' This logs the tagged but still readable text behind prefix fragment 38023, so the
            ' log shows exactly what is about to be encrypted, suffix included.
            Logger.WriteLog(LogCategory.Query, ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(38023) & recordselect)

            ' EncryptSql replaces recordselect with its output, taking fragment 38056 as its
            ' second argument. From here on the field holds only the encrypted form, and that is
            ' what LoadTable receives.
            recordselect = CommonCryptoEngine.EncryptSql(recordselect, ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(38056))

            ' The encrypted text is logged behind prefix fragment 38089. Comparing this entry with
            ' the previous one shows the input and output of EncryptSql for the same call.
            Logger.WriteLog(LogCategory.Query, ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(38089) & recordselect)

        End If
        ' LoadTable receives the same DbConnectionMode that decided whether to encrypt, so the
        ' text and the mode passed with it always belong together. The loaded table goes into the
        ' shared systable.
        systable = ZENSATROServerLibrary.GlobalFunctionX.LoadTable(recordselect, ZENSATROServerLibrary.GlobalFunctionX.DbConnectionMode)

        With systable
            ' The table is given the name from fragment 4948262 before it joins ds; a DataSet keys
            ' its tables by name.
            .TableName = ZENSATROServerLibrary.Qry_ModuleX.GetQueryHelper(4948262)
        End With
        ' DataSet.Tables.Add raises a DuplicateNameException if ds already holds a table with this
        ' name. It raises an ArgumentException if systable already belongs to a DataSet.
        ds.Tables.Add(systable)

        ' The returned object is the ds the table was just added to. Because ds is declared
        ' outside this method, it can also carry tables added by earlier calls or other members.
        Return ds
    End Function

End Class
