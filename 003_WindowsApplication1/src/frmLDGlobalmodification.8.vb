' Applies one chosen correction to a set of selected clients through stored procedures, and shows
' the rows those procedures return. The save handler first writes the control values of the
' checked rows in grvwselect to a timestamped text file that ends with an "<S>" line. It then
' validates the selection, passes the file to OpenFile and asks the user to confirm. On Yes it
' builds a list of command strings keyed by leFieldList.EditValue. Field codes in the long shared
' list call RunSP with a column list and merge the returned tables into grConImportData; other
' codes call ExecSql and show its status text. Option Compare Text makes every String "="
' comparison here case-insensitive, including the checks on cboOption and SQLServerName.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Common

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the whole correction in one pass: validate, write the client file, confirm, build
    ''' commands, execute, display and reset the form. It needs a field in leFieldList. For codes
    ''' outside the long list, it also needs a firm when cboOption is "Всички" and at least one
    ''' checked client row. Any exception, whether from file IO, a short status string or a null
    ''' EditValue, ends in the Catch block, which skips the form reset.
    ''' </summary>
    Private Sub cmdsave_Click(sender As Object, e As EventArgs) Handles cmdsave.Click
        Try
            Dim cTable As String = ""
            ' These five values are filled per field code in the Yes branch. They start empty, so
            ' a field code without a matching Case passes empty strings into the command list
            ' built at the final Else and at the kdata_no list.
            Dim lsValueAdded As String = ""
            Dim lsClientStatus As String = ""
            Dim lsConsentDate As String = ""
            Dim lsBranchId As String = ""
            Dim lsProdFund As String = ""
            Dim aDb As New LDconnection
            Dim lsPath As String = ""
            ' Becomes True only when at least one grid row is checked and written to the file. The
            ' client-selection check after the file is written reads this flag.
            Dim lbSelect As Boolean = False

            ' Checked before the file is created, so an empty field choice leaves no file behind.
            ' The message says no field for correction was chosen.
            If leFieldList.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Не сте избрали поле за корекция.", Me.Text)
                leFieldList.Focus()
                Exit Sub
            End If

            ' The relative name, e.g. "ALL1\MyC" followed by a 14-digit
            ' day-month-year-hour-minute-second stamp and ".txt". It is kept in lsPath because
            ' several command lists later pass the same relative name into
            ' backoffice.tmp_bcr_utb_file.
            Dim strFileName As String = "ALL1\MyC"

            lsPath = strFileName & Now.ToString("ddMMyyyyHHmmss") & ".txt"
            ' The ALL1 folder must already exist under goSetup.gsFullPath, or the constructor
            ' throws and the Catch block reports it. Append is False, so two saves within the same
            ' second write to the same name and the later one replaces the earlier file.
            ' Encoding.Default writes with the system's ANSI code page.
            Using sw As New StreamWriter(goSetup.gsFullPath & "\" & lsPath, False, System.Text.Encoding.Default)

            ' Walks the view's rows by handle, from 0 to RowCount - 1, so only rows the view
            ' currently exposes are considered. The check column must equal 1 for the row to
            ' count.
            For i As Integer = 0 To grvwselect.RowCount - 1
                If grvwselect.GetRowCellValue(i, "fld_cbncheck") = 1 Then
                    ' One trimmed fld_control value per checked row, in the view's row order.
                    sw.WriteLine(grvwselect.GetRowCellValue(i, "fld_control").ToString.Trim)
                    lbSelect = True
                End If
            Next

            ' The "<S>" line is written even when no row is checked, so the file always has at
            ' least this terminator line.
            sw.WriteLine("<S>")
            sw.Close()
            End Using

            ' The field codes in the first Case skip both the firm check and the client check
            ' below, so for them the run can proceed with no checked clients. The same code list
            ' appears again when values are collected and when lbCheck is set; all three copies
            ' must stay in step.
            Select Case leFieldList.EditValue
                Case 2, 7, 13, 17, 18, 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 58, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, 95, 96, 97, 98, 99, 102, 103, 104, 105, 106, 107, 108, 109, 110, 111
                Case Else
                    ' "Всички" (all) is compared case-insensitively because of Option Compare
                    ' Text. Only this option value demands a firm from leldfirmname.
                    If Me.cboOption.Text.Trim = "Всички" Then
                        If Me.leldfirmname.Text.Trim = "" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Не сте избрали търговски обект.", Me.Text)
                            leldfirmname.Focus()
                            Exit Sub
                        End If
                    End If
                    ' Reached only for codes outside the long list. For them, a run with no
                    ' checked row stops here, after the file has already been written.
                    If lbSelect = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Не сте избрали клиенти.", Me.Text)
                        Exit Sub
                    End If
            End Select

            Logger.WriteLog(LogCategory.NORMAL, "Приемаме модификация.")
            ' OpenFile receives the base folder and the relative file name. A False result ends
            ' the handler before the confirmation dialog, so no command is built or executed.
            Dim irtn = OpenFile(goSetup.gsFullPath, lsPath)
            If irtn = False Then
                Exit Sub
            End If

            ' DialogResult and the vb constants share the same numbers (Yes 6, No 7, Cancel 2), so
            ' the Select Case below matches the stored result. The text asks whether to put the
            ' value on all selected clients and warns that the transaction cannot be undone.
            Dim msg As String = XtraMessageBox.Show("Желаете ли да сложите стойността на всички избрани клиенти? Ако изберете" & vbNewLine &
                                          "да не избирате стойности на конкретни клиенти, то е необходимо да изчистите" & vbNewLine &
                                          "селекцията от клиенти от таблица, която ще се появи след натискане на бутон" & vbNewLine &
                                          "Нанеси корекция. Желаете ли да промените стойностите на клиент по клиент?" & vbNewLine &
                                          "Транзакцията е необратима!", Me.Text, MessageBoxButtons.YesNoCancel)

            ' Yes executes the correction. No leaves at once without resetting the form. Cancel
            ' runs nothing but still falls through to the reset block after the Select.
            Select Case msg
                Case vbYes
                    'глобална корекция със стойност за всички избрани клиенти
                    Select Case Me.leFieldList.EditValue
                        ' The flag is inverted: a checked box sends "0" and an unchecked box sends
                        ' "1". The same mapping is used for codes 8, 57, 64 and the checkbox list
                        ' below.
                        Case 1
                            lsValueAdded = IIf(ctrlCheckedit1.Checked, "0", "1")
                        ' Text codes pass the trimmed text of ctrlTextEdit1 as the document value.
                        ' Code 6 below also adds the lookup's EditValue as the status.
                        Case 3, 4, 9, 10, 11, 25
                            lsValueAdded = ctrlTextEdit1.Text.Trim
                        Case 6
                            lsValueAdded = ctrlTextEdit1.Text.Trim
                            lsClientStatus = ctrlLookUpEdit1.EditValue
                        Case 8
                            lsValueAdded = IIf(ctrlCheckedit1.Checked, "0", "1")
                        Case 12
                            ' With option "Да" or "Не", code 12 collects five separate values:
                            ' status and branch as lookup texts, the document number, the consent
                            ' date text and the product fund. Any other option falls back to the
                            ' inverted checkbox flag only.
                            If Me.cboOption.Text.Trim = "Да" Or Me.cboOption.Text.Trim = "Не" Then
                                lsClientStatus = ctrlLookUpEdit1.Text.Trim
                                lsValueAdded = ctrlTextEdit1.Text.Trim
                                lsBranchId = ctxtcontrollookup2.Text.Trim
                                ' The date editor is made visible at this point in the save. Its
                                ' Text is read on the next line and becomes document_date in the
                                ' command list.
                                dconsentdate.Visible = True
                                lsConsentDate = dconsentdate.Text
                                ' lensdlspecial must have a value here. A Nothing EditValue makes
                                ' ToString throw, and the Catch block shows the error message.
                                lsProdFund = lensdlspecial.EditValue.ToString.Trim
                            Else
                                lsValueAdded = IIf(ctrlCheckedit1.Checked, "0", "1")
                            End If
                        ' For every code in the long list, the values come from setup rather than
                        ' from the editors: gsSubClass as the document value and the trimmed
                        ' msRegCode as the status.
                        Case 2, 7, 13, 17, 18, 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 58, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, 95, 96, 97, 98, 99, 102, 103, 104, 105, 106, 107, 108, 109, 110, 111
                            lsValueAdded = goSetup.gsSubClass
                            lsClientStatus = msRegCode.Trim
                        Case 14, 15, 16
                            ' Codes 14 to 16 use the lookup's display text, while 39, 44, 46, 47
                            ' and 66 use its EditValue.
                            lsValueAdded = ctrlLookUpEdit1.Text.Trim
                        Case 45
                            lsValueAdded = ctrlTextEdit1.Text.Trim
                        Case 39
                            lsValueAdded = ctrlLookUpEdit1.EditValue
                        Case 44
                            lsValueAdded = ctrlLookUpEdit1.EditValue
                        Case 47
                            lsValueAdded = ctrlLookUpEdit1.EditValue
                            ' Code 47 also carries the option text as status. The same code later
                            ' triggers kdata_yes on the ExecSql path.
                            lsClientStatus = cboOption.Text.Trim
                        Case 46
                            lsValueAdded = ctrlLookUpEdit1.EditValue
                        ' Each of these codes uses the same inverted checkbox mapping as code 1.
                        Case 19, 20, 21, 22, 23, 24, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 40, 41, 42, 50, 101
                            lsValueAdded = IIf(ctrlCheckedit1.Checked, "0", "1")
                        Case 57
                            lsValueAdded = IIf(ctrlCheckedit1.Checked, "0", "1")
                        Case 66
                            lsValueAdded = ctrlLookUpEdit1.EditValue
                        Case 64
                            lsValueAdded = IIf(ctrlCheckedit1.Checked, "0", "1")
                            ' Code 64 is the only checkbox code that also carries a second value,
                            ' the lookup text, as status.
                            lsClientStatus = ctrlLookUpEdit1.Text.Trim
                    End Select

                    ' lobjLstCommands is passed to the main procedure and to kdata_yes.
                    ' lobjLstCommands1 is filled only for the RunSP kdata_no call, and it always
                    ' carries the full per-field values.
                    Dim lobjLstCommands As New ArrayList
                    Dim lobjLstCommands1 As New ArrayList
                    ' Code 89 starts with "BEGIN", selects the firm, inserts the file name and
                    ' sets reg_code, sub_class and service_type. There is no closing "END" entry.
                    If Me.leFieldList.EditValue = 89 Then
                        With lobjLstCommands
                            .Add("BEGIN")
                            .Add("select fld_firm from firms where fld_firmname = " & leldfirmname.EditValue)
                            .Add("insert into backoffice.tmp_bcr_utb_file(file_name) values " & lsPath)
                            .Add("update backoffice.tmp_bcr_utb_file set reg_code = " & msRegCode.Trim)
                            .Add("update backoffice.tmp_bcr_utb_file set sub_class = " & goSetup.gsSubClass)
                            .Add("update backoffice.tmp_bcr_utb_file set service_type = " & cboOption.Text.Trim)
                        End With
                    ElseIf (Me.leFieldList.EditValue = 84 Or Me.leFieldList.EditValue = 95 Or Me.leFieldList.EditValue = 74 Or Me.leFieldList.EditValue = 2 Or Me.leFieldList.EditValue = 53 Or Me.leFieldList.EditValue = 88) Then
                        With lobjLstCommands
                            .Add("BEGIN")
                            .Add("update backoffice.tmp_bcr_utb_file set reg_code = " & msRegCode.Trim)
                            .Add("update backoffice.tmp_bcr_utb_file set sub_class = " & goSetup.gsSubClass)
                            .Add("select fld_firm from firms where fld_firmname = " & leldfirmname.EditValue)
                            .Add("update backoffice.tmp_bcr_utb_file set file_name = fld_firm || 'BCR' || to_char(SYSDATE, 'ddmmyy') || SYSDATE - to_date(to_char(SYSDATE, 'dd-mon-yyyy') ||' '||'00:00:00', 'dd-mon-yyyy hh24:mi:ss') where id = (select max(id)from backoffice.tmp_bcr_utb_file)")
                            .Add("update backoffice.tmp_bcr_utb_file set reg_code = 'NONE' where id = (select max(id)from backoffice.tmp_bcr_utb_file)")
                            .Add("END")
                        End With
                    ElseIf (Me.leFieldList.EditValue = 96 Or Me.leFieldList.EditValue = 55 Or Me.leFieldList.EditValue = 5 Or Me.leFieldList.EditValue = 56 Or Me.leFieldList.EditValue = 100 Or Me.leFieldList.EditValue = 58 Or Me.leFieldList.EditValue = 97 Or Me.leFieldList.EditValue = 86 Or Me.leFieldList.EditValue = 85 Or Me.leFieldList.EditValue = 62 Or Me.leFieldList.EditValue = 63 Or Me.leFieldList.EditValue = 76 Or Me.leFieldList.EditValue = 69 Or Me.leFieldList.EditValue = 72 Or Me.leFieldList.EditValue = 77 Or Me.leFieldList.EditValue = 73 Or Me.leFieldList.EditValue = 81 Or Me.leFieldList.EditValue = 7 Or Me.leFieldList.EditValue = 59 Or Me.leFieldList.EditValue = 75 Or Me.leFieldList.EditValue = 99 Or Me.leFieldList.EditValue = 91 Or Me.leFieldList.EditValue = 102 Or Me.leFieldList.EditValue = 103 Or Me.leFieldList.EditValue = 104 Or Me.leFieldList.EditValue = 105 Or Me.leFieldList.EditValue = 106 Or Me.leFieldList.EditValue = 107 Or Me.leFieldList.EditValue = 108 Or Me.leFieldList.EditValue = 109 Or Me.leFieldList.EditValue = 110 Or Me.leFieldList.EditValue = 111) Then
                        With lobjLstCommands
                            .Add("BEGIN")
                            .Add("select fld_firm from firms where fld_firmname = " & leldfirmname.EditValue)
                            .Add("insert into backoffice.tmp_bcr_utb_file(file_name) values " & lsPath)
                            .Add("update backoffice.tmp_bcr_utb_file set reg_code = " & msRegCode.Trim)
                            .Add("update backoffice.tmp_bcr_utb_file set sub_class = " & goSetup.gsSubClass)
                            .Add("update backoffice.tmp_bcr_utb_file set service_type = " & cboOption.Text.Trim)
                        End With
                    ElseIf (Me.leFieldList.EditValue = 54 Or Me.leFieldList.EditValue = 67) Then
                        With lobjLstCommands
                            .Add("BEGIN")
                            .Add("select fld_firm from firms where fld_firmname = " & leldfirmname.EditValue)
                            .Add("insert into backoffice.tmp_bcr_utb_file(file_name) values " & lsPath)
                            .Add("update backoffice.tmp_bcr_utb_file set reg_code = " & msRegCode.Trim)
                            .Add("update backoffice.tmp_bcr_utb_file set sub_class = " & goSetup.gsSubClass)
                            .Add("update backoffice.tmp_bcr_utb_file set service_type = " & cboOption.Text.Trim)
                        End With
                    ElseIf Me.leFieldList.EditValue = 98 Then
                        With lobjLstCommands
                            .Add("BEGIN")
                            .Add("update backoffice.tmp_bcr_utb_file set reg_code = " & msRegCode.Trim)
                            .Add("update backoffice.tmp_bcr_utb_file set sub_class = " & goSetup.gsSubClass)
                        End With
                    Else
                        With lobjLstCommands
                            .Add("BEGIN")
                            .Add("select fld_firm from firms where fld_firmname = " & leldfirmname.EditValue)
                            .Add("insert into backoffice.tmp_bcr_utb_file(file_name) values " & lsPath)
                            .Add("update backoffice.tmp_bcr_utb_file set baseserviceid = " & leFieldList.EditValue)
                            .Add("update backoffice.tmp_bcr_utb_file set subbaseserviceid = " & leFieldList.Text)
                            .Add("update backoffice.tmp_bcr_utb_file set document_number = " & lsValueAdded)
                            .Add("update backoffice.tmp_bcr_utb_file set reg_code_value = " & lsClientStatus)
                            .Add("update backoffice.tmp_bcr_utb_file set document_date = " & lsConsentDate)
                            .Add("update backoffice.tmp_bcr_utb_file set branch_id = " & lsBranchId)
                            .Add("update backoffice.tmp_bcr_utb_file set prod_fund = " & lsProdFund)
                            .Add("update backoffice.tmp_bcr_utb_file set service_type = " & cboOption.Text.Trim)
                        End With
                    End If
                    ' The wait form stays up until a result comes back. It is hidden on each RunSP
                    ' and ExecSql path after the main call and in the Catch block.
                    WaitForm.Instance("fmain", Me) = True
                    Dim ds As New DataSet
                    Dim lsMessage As String = ""
                    Dim lsCheckParameter As String = ""
                    Dim lbCheck As Boolean = False
                    Dim lsResult As String
                    Dim lsResult1 As String
                    Dim lsResult2 As String

                    ' lbCheck picks between the two execution paths. Codes in the long list take
                    ' RunSP and a result grid; all other codes take ExecSql and message boxes
                    ' only.
                    Select Case leFieldList.EditValue
                        Case 2, 7, 13, 17, 18, 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 58, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, 95, 96, 97, 98, 99, 102, 103, 104, 105, 106, 107, 108, 109, 110, 111
                            lbCheck = True
                    End Select
                    Dim lsexist As String = ""
                    If lbCheck = True Then

                        ' lsexist becomes the first procedure parameter. It is a leading number,
                        ' then quoted column names separated by commas, ending with 'remark' and
                        ' for some codes 'control' or 'guarantee'. For example, code 80 gives
                        ' "39,'sumbookingterminals','remark'". The leading numbers do not follow
                        ' the field codes (code 5 gives 16 and code 54 gives 15). Every code that
                        ' sets lbCheck has a Case here.
                        Select Case leFieldList.EditValue
                            Case 2
                                lsexist = "1,'benefits','nbnabsences','paymentsold','provisioningcomm','reserves','paymentspaid','nbnsubrogation','nbntransmission','deaths','nbnapprovations','nbndeathcases','dscsubrogation','dsccontractscarrier','nbncontractscarrier'"
                                lsexist &= ",'remark'"
                            Case 7
                                lsexist = "2,'benefits','AbsenceBenefit','reserves','provisioningcomm','paymentsold','paymentspaid','deaths','deathbenefit','dissubrogation','stopcard'"
                                lsexist &= ",'remark'"
                            Case 13
                                lsexist = "3,'benefits','chanremind','ftepayments','ftecases','warningsold','legalreserves','execlist','relsubrogation','paymentsrel'"
                                lsexist &= ",'remark'"
                            Case 17
                                lsexist = "4,'benefits','healthoutcomes','healthoutamb','healthoutsurgery','healthpaymentsold','healthpaymentspaid','healthproposal','reosubrogation'"
                                lsexist &= ",'remark'"
                            Case 18
                                lsexist = "5,'benefits','benefirefunds','dscintresult','coinsurance','transfer','cliregistration','nontransreason','nontransvolume'"
                                lsexist &= ",'remark'"
                            Case 36
                                lsexist = "6,'benefits','healthayentseriesno','healthayentseries','healthayentpaym','healthayentscaling','healthayentproposal','healthayent','ackcorrectaction','healthayentsub'"
                                lsexist &= ",'remark'"
                            Case 37
                                lsexist = "7,'benefits','tfclosures','tfsalestotal','tfsalesperiod','tfreserves','tfpayments','tfterm','tfsubrogation','tfcontracts'"
                                lsexist &= ",'remark'"
                            Case 38
                                lsexist = "8,'benefits','absbonus','absscalings','ltcbyabs','prtpayment','ltcsubrogation','ltcnumbabs','ltcscalingsreg','ltcscalingsnotreg'"
                                lsexist &= ",'remark'"
                            Case 43
                                lsexist = "9,'benefits','incprxbyafa','incprxpension','incprxbyterm','incprxbyebs','incprxflat','reosubrogation','incprxpaid','inccontracts','numbincagents'"
                                lsexist &= ",'remark'"
                            Case 48
                                lsexist = "10,'benefits','terptx','terpprg','ercsubrogation','terpbegsby','terpnonadjl','termreports','terpretentions','terpscal_alreadyinsuredcard','terpscal_additionalmember','terpscal_addnewterbirth','terpcontragent','terpterbbenefit','terpscaling'"
                                lsexist &= ",'remark'"
                            Case 49
                                lsexist = "11,'numncmclbonus','sumncmclbonus','numncmpaltbonus','sumncmpaltbonus','numncmbebsbonus','sumncmbebsbonus','numncmpaltdip','sumncmpaltdip','numncmdeathbonus','sumncmdeathbonus','sumncmdeathdip','numncmdeathdip','numncmincbonus','sumncmincbonus','numncmincdip','sumncmincdip','sumtxdip','nbnnewterminals'"
                                lsexist &= ",'remark'"
                            Case 51
                                lsexist = "12,'incprxpension','incprxbyafa','incprxbyty','incprxbyebs','incprxflat','incprxpaid','reosubrogation','numincagents','numioflat','incprxbyterm','amountioflat','inccontracts'"
                                lsexist &= ",'remark'"
                            Case 52
                                lsexist = "13,'paymentsold','reserves','benefits','warningsold','legalreserves','expensesgenerated','petitionsforaccidents','causedsomedame','protocolsandact','wasaggress','wasfired','workoutdays','penaltiesinmony','penaltiesphisic','revisionaccidents','revisionsubrcontractoraccid','revisionsubrfinpartaccid','revisionsubrfinparotherorgaccid','revisionsubrfinpartsubcontractaccid'"
                                lsexist &= ",'remark'"
                            Case 53
                                lsexist = "14,'agentstotal','agentsnew','agentsterminated','agentsinquires','agentsforeign','agentsdailyborn','agentsfullborn','agentsmonthlyborn'"
                                lsexist &= ",'remark'"
                            Case 5
                                lsexist = "16,'totalclients','clientsaggregated','clientsaggrmiddleman','clientsmerges','clientsnew','totaldeadclients','dsclosedclients','clientschangeadr','dsccontractscarrier','numberofsoc','numberofbul','numberofpas','numinq'"
                                lsexist &= ",'remark'"
                            Case 54
                                lsexist = "15,'clientsincprxpension','clientsincprxbyafa','clientsincprxbyty','clientsincprxbyebs','clientsincprxflat','inccontracts1','clientsincprxpaid','reosubrogation1','incagentsnum','numioflat'"
                                lsexist &= ",'remark'"
                            Case 55
                                lsexist = "17,'protocolsandact','wasaggress','wasaggresskilled','wasinjured','inforaggresscriminal','inforaggresslegal','agressors'"
                                lsexist &= ",'remark'"
                            Case 56
                                lsexist = "18,'altprinterstotal','altprintersnew','altprintersterminated','altprintersinquires','altprintersforeign','altprintersdailyborn','altprintersmonthlyborn'"
                                lsexist &= ",'remark'"
                            Case 59
                                lsexist = "19,'tfctclients','tfctclientssignedcriteria','tfctclientsoutcriteria','tfctpayments','tfctsubrogation','tfctvolume','tfctclientsbonus','tfctcalcnmb','tfctperscmb'"
                                lsexist &= ",'remark'"
                            Case 60
                                lsexist = "20,'tlhincludedindividuals','tlhinstruction','tlhpayments','tlhsubrogation'"
                                lsexist &= ",'remark'"
                            Case 61
                                lsexist = "21,'tfbacsum','tfbacscaling','tfbacreserves','tfbacterm','tfbacpayments','tfbacincludedindividualsbc','tfbacclosedpawnbrokerbc','tfbacincludedindividualsfc','tfbacclosedpawnbrokerfc','tfbacsubrogation'"
                                lsexist &= ",'remark'"
                            Case 62
                                lsexist = "22,'grouplifeinscmb','grouplifeinstb','grouplifeeducexpensesterminb','grouplifeeducbenefterminb','grouplifeeducexpensesregrinb','grouplifeeducbenefregrinb','grouplifebgscmb','grouplifeinstpremiumscmb','grouplifeinstcomissionscmb','grouplifecmbbenefits','grouplifeeducpremiumcmb','grouplifeeducpremiumscmb','grouplifeeducsubrogationcmb'"
                                lsexist &= ",'remark'"
                            Case 63
                                lsexist = "23,'termlifeinsnumbercasesscm','termlifeinsnumbercasestera','termlifeinsnumbercasessch','termlifeinsnumbercasesstu','termlifeinsnumbercasesi','termlifeinsnumbercasesw','termlifeinsnumbercasessickness','termlifeinsnumbercasessickchild','termlifeinsnumbercasesstudyf','termlifeinstypicalpaymentssch','termlifeinsunusualpaymentssch','termlifeinsbgsnumbercasesscm','termlifeinsbgssum','termlifeinsbgspelevsch','termlifeinsbgspelevstu','termlifeinsbgspelevsi','termlifeinsbgsb2ccommissionssch','termlifeinsscorenumbercases','termlifeinsscorebenefitssch','annuitynumber','annuitybenefitsstb','termlifeinspremiumsscm','termlifeinspremiumsscmsch','termlifeinsanncommissions','termlifeinsscoresum'"
                                lsexist &= ",'remark'"
                            Case 65
                                lsexist = "24,'reinsurance','reinsurance','reinsurance','reinsurance','reinsurance','reinsurance','reinsurance'"
                                lsexist &= ",'remark'"
                            Case 58
                                lsexist = "25,'benefits','imnumberrisks','imsum'"
                                lsexist &= ",'remark'"
                            Case 67
                                lsexist = "26,'benefits','instpolovjv','provisioningcomm','reserves','paymentsold','instpolpaym','incunearned','galfrisks','galfbenefits','gifcvrisks','gifcvbenefits','libcophazrisks','libcophazbenefits','provcom','winrisks','winbenefits','skirisks','skibenefits','creditrisks','creditbenefits','numformlog'"
                                lsexist &= ",'remark'"
                            Case 68
                                lsexist = "27,'benefits','farmec','kascredit','kassale','pas','ecmtproperty','ecmtcrop','ecmtlossesscope','amicproperty','amiccrop','financialservices','netinsurance','mtproperty','travel','mtcrop','cargo','mtlossesscope','tour'"
                                lsexist &= ",'remark'"
                            Case 69
                                lsexist = "28,'benefits','strucfundsfinplans','strucfundsnbnfinplans','strucfundsterpfinplans','strucfundsterpp','strucfundstotalfinplans'"
                                lsexist &= ",'remark'"
                            Case 70
                                lsexist = "29,'nbnclosuresnum','nbnclosuressum','nbnscalingsnum','nbnscalingssum','nbnpaymentsnum','nbnpaymentssum','nbnsubrogationnum','nbnsubrogationsum','personalaccidentsnum','personalaccidentssum','nbnproceedsnum','nbnproceedssum'"
                                lsexist &= ",'remark'"
                            Case 71
                                lsexist = "30,'softwarefunctioning','webpage'"
                                lsexist &= ",'remark'"
                            Case 72
                                lsexist = "31,'kiospolclsnumb','kiospolclssum','kiospolclsyear','kiospolclsyearsum','kiosproceeds','kiosproceedssum','kiosscalingsagreedsum'"
                                lsexist &= ",'remark'"
                            Case 73
                                lsexist = "32,'advcashdeskscont','advcashdesksres','standardpos','averagecounter'"
                                lsexist &= ",'remark'"
                            Case 74
                                lsexist = "33,'tmpmobbankingproceedstestimpl','tmpmobbankingcontracttestimplnbn','tmpmobbankingcontracttestimplterp'"
                                lsexist &= ",'remark'"
                            Case 75
                                lsexist = "34,'camkasresnbnprem','camkasresterpprem','totresnumber','camkasres2','gobudeserr','gomestableserr'"
                                lsexist &= ",'remark'"
                            Case 76
                                lsexist = "35,'rateofsoldnumnbn','rateofsoldnumterp','rateofincomovernbn','rateofincomoverterp','numofincom','salescampaignincom'"
                                lsexist &= ",'remark'"
                            Case 77
                                lsexist = "36,'clientsvolumeerv','clientscontracterv','volsellerv'"
                                lsexist &= ",'remark'"
                            Case 78
                                lsexist = "37,'clientvolumeev','clientcontractsev'"
                                lsexist &= ",'remark'"
                            Case 79
                                lsexist = "38,'clientvolumeg','terminalsbgcardquantityvolume','vipnum','igssvolumenum','igsstb','ncmungif','clientvolinsverif','clientvolinsindiv','clientsinsnumbterms'"
                                lsexist &= ",'remark'"
                            Case 80
                                lsexist = "39,'sumbookingterminals'"
                                lsexist &= ",'remark'"
                            Case 81
                                lsexist = "40,'sumgoldcreditapproved'"
                                lsexist &= ",'remark'"
                            Case 82
                                lsexist = "41,'onlinecreditsumsucang'"
                                lsexist &= ",'remark'"
                            Case 83
                                lsexist = "42,'sumproceedsecom'"
                                lsexist &= ",'remark'"
                            Case 84
                                lsexist = "43,'goldcreditterm'"
                                lsexist &= ",'remark'"
                            Case 85
                                lsexist = "44,'negterb_rest'"
                                lsexist &= ",'remark'"
                            Case 86
                                lsexist = "45,'fundstypebg'"
                                lsexist &= ",'remark'"
                            Case 87
                                lsexist = "46,'fundstypebgnum','fundstypebgcnum'"
                                lsexist &= ",'remark'"
                            Case 88
                                lsexist = "47,'bgcardsnum','bgcardscsum','bgcardsprum'"
                                lsexist &= ",'remark'"
                            Case 89
                                lsexist = "48,'kaeproceeds','kaerecruitment'"
                                lsexist &= ",'remark'"
                            Case 90
                                lsexist = "49,'incentiveplanuploadstartdateoldgeneralfund','incentiveplanuploadstartdatepensionfund','webxmlactivityfileandamount','incentiveplandatactivityprocesing','incentiveplanactivityageneralfundincentiveplan','incentiveplanactivitypensionfincentiveplan'"
                                lsexist &= ",'remark'"
                            Case 91
                                lsexist = "50,'sumgoodstillnextmonth','goldtoday'"
                                lsexist &= ",'remark'"
                            Case 92
                                lsexist = "51,'ncmwithlistagreement','ncmctsum','ncmnbtn'"
                                lsexist &= ",'remark'"
                            Case 93
                                lsexist = "52,'bags_rest','bags_goldbags','bags_totsum','bags_totbags','bags_totinserted'"
                                lsexist &= ",'remark'"
                            Case 94
                                lsexist = "53,'uag_insert','uag_sum','uag_dbag'"
                                lsexist &= ",'remark'"
                            Case 95
                                lsexist = "54,'ggroupgneq_rest_sum','ggroupgneq_volsum','ggroupgneq_rest_num','ggroupgneq_voltwon'"
                                lsexist &= ",'remark'"
                            Case 96
                                lsexist = "55,'gp_adddocnum','gpbudgold','gpbudsilv','gpbudcap','gpmainprivatenum','gpmainprivatesum','gpaddminiclusternum','gpaddminiclustersum','gpminiplusnum','gpminiplussum','gpwinprivatenum','gpwinprivatesum','gpmainprivatewonnum','gpmainprivatewonsum','gpwinprivatewonnum','gpwinprivatewonsum','gpworkd','gpanncosts','gppercdocnum','gpincdailypayment','gpgradenum','gpwinnerperiod'"
                                lsexist &= ",'remark'"
                            Case 97
                                lsexist = "56,'ckuplyofertitelnomercnt','ckupdvnabrnomercntbgcrd','ckupvasprodnogomercnt','ckupfrdonaciapererbergunrcre','ckupreklmaterialQnt','ckupnbnoinxcart','ckupnbnsalvolszk','ckupterpderfeeprcnt','ckupterpbancatnotifnmb','ckupterpbgscardqnt'"
                                lsexist &= ",'remark'"
                            Case 98
                                lsexist = "57,'croskirea','croskireaqntbadge','croskireaqntcar','croskireavolumebadge','croskireavolumecar'"
                                ' From code 98 onward, most entries append 'control' after
                                ' 'remark'. Code 104 appends 'guarantee' instead, and codes 110
                                ' and 111 append only 'remark'.
                                lsexist &= ",'remark','control'"
                            Case 99
                                lsexist = "58,'falsemanypurposeconatct','falsemanypurposeconatctqnt','falsemanypurposeconatctvalue','falsemanypurposeconatctcount','unauthorizedaccess','unauthorizedaccessqnt','unauthorizedaccessvalue','unauthorizedaccesscount','recursolzpmanipulation','recursolzpmanipulationqnt','recursolzpmanipulationvalue','recursolzpmanipulationcount','svlingothermanipulation','svlingothermanipulationqnt','svlingothermanipulationvalue','svlingothermanipulationcount','missquipeditation','missquipeditationqnt','missquipeditationvalue','missquipeditationcount','nbndiptableedit','nbndiptableeditqnt','nbndiptableeditqnt2','nbndiptableeditvalue','nbndiptableeditcount','contragentdiptableedit','contragentdiptableeditqnt','contragentdiptableeditvalue','contragentdiptableeditcount','gohsktable','gohsktableqnt','gohsktablevalue','gohsktablecount','shsktableedit','shsktableeditqnt','shsktableeditvalue','shsktableeditcount','gpdependendcomp','gpdependendcompqnt','gpdependendcompvalue','gpdependendcompcount','randomselection','randomselectionqnt','randomselectionvalue','randomselectioncount','centraldockets','centraldocketsqnt','centraldocketsvalue','centraldocketscount','gpterpprem','gpterpqnt','gpterpvladelec','gpterpvalue','gpterpcount'"
                                lsexist &= ",'remark','control'"
                            Case 102
                                lsexist = "59,'ckupnbnclsnmbappcl','ckupnbnclsfinblscontcl','ckupnbncbspcobonds','ckupnbncancbansobligat','ckupnbndrincideints','ckupnbnexternsrvcnt','ckupterpoffreservcnt','ckupcancpunktslockterminvst','ckupdocclsfin','ckupconsgenmatum'"
                                lsexist &= ",'remark','control'"
                            Case 103
                                lsexist = "60,'gancdocfin','gancsumvol','gancbeguidfiles','gancnumadr'"
                                lsexist &= ",'remark','control'"
                            Case 104
                                lsexist = "61,'ckupgurcredibom_newcust','ckupgurcredibom_totreport','ckupgurcredibom_totreportoblig','ckupgurcredibom_totcust','ckupsallincnbn_volumecont','ckupsallincnbn_volumecontsum','ckupsallicterp_namevol','ckupoprapotpis_butoncom','ckupnbnclspovfinprog_numcampfin','ckupnbnclspovfinprog_numcampnonfin','ckupnbnclspovfinprog_numcampfinveszk','ckupnbnclspovfinprog_numcust','ckupnbnclspovfinprog_numcustnonfin','ckupnbnclspovfinprog_numcustfinveszk'"
                                lsexist &= ",'remark','guarantee'"
                            Case 105
                                lsexist = "62,'lotus_bfyear','lotus_bfnewfrm','lotus_frmexst','lotus_frmexstfundage','lotus_clcnm','lotus_scrct','lotus_incmbrns','lotus_incmbrnvol','lotus_ncmfix','lotus_microins','lotus_incmeeplan','lotus_incxptmbrnvlue','lotus_incmdid','lotus_plnclsyear','lotus_incmpltbnf'"
                                lsexist &= ",'remark','control'"
                            Case 106
                                lsexist = "63,'mal_c_energynumlic','mal_c_energynumgbg','mal_c_energyanngbg','mal_c_energynumcustomergbg','mal_c_energyannlic','mal_c_energynumsond','mal_c_energynumcleancust','mal_c_energynumcleancustgbg'"
                                lsexist &= ",'remark','control'"
                            Case 107
                                lsexist = "64,'mnicomp155','mnicomp156','regnominsurenddocs','unregnominsurenddocs','fundinotherorg','kaanumcustomer','kaavolincomecommission','kaavolume','kaacommission','kaabudgetresult','bbsbudgetresult','kaaproposal'"
                                lsexist &= ",'remark','control'"
                            Case 108
                                lsexist = "65,'zpanumdocs','zpasum','adriver','pas'"
                                lsexist &= ",'remark','control'"
                            Case 109
                                lsexist = "66,'einvoicehippodrome'"
                                lsexist &= ",'remark','control'"
                            Case 110
                                lsexist = "67,'einvoicekindergarten','einvoicerepetitor','einvoicebaby','einvoicebusiness'"
                                lsexist &= ",'remark'"
                            Case 111
                                lsexist = "68,'crossinseriesclient','nacrossinseriesclient','kasko','croswarningboard','croswarningboardnum','croswarningboardborder','croswarningboardinsaut','croswarningboardinsnum','croswarningboarsum'"
                                ' Code 111 is the only entry built in three steps: the extra crv_
                                ' column names go between its main list and 'remark'.
                                lsexist &= ",'crv_warningboard','crv_warningboard_num','crv_warningboard_border','crv_warningboard_insaut','crv_warningboard_insnum','crv_warningboard_sum'"
                                lsexist &= ",'remark'"
                        End Select

                        Dim DT As New DataTable
                        Dim DT1 As New DataTable
                        Dim DT2 As New DataTable
                        Dim dtcolres As New DataTable
                        Dim listPre As New ArrayList
                        ' listPre holds a single string. On the oraMage server it is replaced
                        ' below by its encrypted form, which is why later calls rebuild it from
                        ' lsexist instead of appending to it.
                        listPre.Add(lsexist)
                        ' Only for the "oraMage" server name: a Rnd value (0 or more, below 1) is
                        ' stored in goSetup.gsDvalue and appended after "<Msg20>". The combined
                        ' string is logged, passed through EncryptSql, and the encrypted result is
                        ' logged as well.
                        If goSetup.SQLServerName = "oraMage" Then
                            goSetup.gsDvalue = Rnd()
                            listPre(0) &= ("<Msg20>" & goSetup.gsDvalue)
                            Logger.WriteLog(LogCategory.NORMAL, ("Writing msg123 And  Key Param:" & listPre(0)))
                            listPre(0) = CommonCryptoEngine.EncryptSql(listPre(0), "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.NORMAL, ("Writing Msg120 and Key Param:" & listPre(0)))
                        End If

                        ' Each code maps to one procedure name. The third argument is 3 for codes
                        ' 84, 95, 74, 2, 53 and 88, the same group that builds the END-terminated
                        ' command list, and 1 otherwise. Codes without their own branch, such as
                        ' 13, 17, 18 or 65, go to "kdata".
                        If Me.leFieldList.EditValue = 89 Then
                            ds = RunSP("nb_addclient_oper", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 7 Then
                            ds = RunSP("coclientok", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 84 Then
                            ds = RunSP("clcdate", lobjLstCommands, 3, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 96 Then
                            ds = RunSP("client_createsource", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 97 Then
                            ds = RunSP("central_nrnx", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 95 Then
                            ds = RunSP("spcl_oaz", lobjLstCommands, 3, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 74 Then
                            ds = RunSP("corporati", lobjLstCommands, 3, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 2 Then
                            ds = RunSP("obaznum_oper", lobjLstCommands, 3, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 53 Then
                            ds = RunSP("ibrokreg", lobjLstCommands, 3, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 88 Then
                            ds = RunSP("lifeold_199", lobjLstCommands, 3, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 55 Then
                            ds = RunSP("clientagress", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 5 Then
                            ds = RunSP("clientac", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 56 Then
                            ds = RunSP("altprnik", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 100 Then
                            ds = RunSP("client_oo", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 58 Then
                            ds = RunSP("imvestpolza", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 86 Then
                            ds = RunSP("fundstypebg", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 85 Then
                            ds = RunSP("key_fund_lifecycle", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 98 Then
                            ds = RunSP("kcontrolnadirfflmain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 99 Then
                            ds = RunSP("kmainkontrolselectedfunds", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 62 Then
                            ds = RunSP("gr_life_insurance", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 63 Then
                            ds = RunSP("term_life_insurance_2", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 76 Then
                            ds = RunSP("sales_rate_fund", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 69 Then
                            ds = RunSP("strucfunds", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 73 Then
                            ds = RunSP("cashdeskconpos_5503", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 72 Then
                            ds = RunSP("cashdeskconpos", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 77 Then
                            ds = RunSP("clientvolume", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 81 Then
                            ds = RunSP("sumgoldcreditapproved", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 59 Then
                            ds = RunSP("tfctmain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 75 Then
                            ds = RunSP("camkasresmain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 91 Then
                            ds = RunSP("sumgoodstillnextmonth", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 54 Then
                            ds = RunSP("clientsincprxmain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 102 Then
                            ds = RunSP("ckupkeysel", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 103 Then
                            ds = RunSP("kgancdocfin", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 104 Then
                            ds = RunSP("kgurcredibom", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 105 Then
                            ds = RunSP("klotusmain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 106 Then
                            ds = RunSP("kmallincomain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 107 Then
                            ds = RunSP("kmnicomp155main", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 108 Then
                            ds = RunSP("kzpamain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 109 Then
                            ds = RunSP("kkaemain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 67 Then
                            ds = RunSP("instpolmain", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 110 Then
                            ds = RunSP("keinvoicing", lobjLstCommands, 1, listPre, lsMessage)
                        ElseIf Me.leFieldList.EditValue = 111 Then
                            ds = RunSP("kcrosservice", lobjLstCommands, 1, listPre, lsMessage)
                        Else
                            ds = RunSP("kdata", lobjLstCommands, 1, listPre, lsMessage)
                        End If

                        ' lsMessage is read as a status string: the first two characters "00" mean
                        ' success, and the rest is the text to show. A status shorter than two
                        ' characters makes Substring throw into the Catch block.
                        lsResult = lsMessage
                        WaitForm.Instance("fmain", Nothing) = False

                        ' On failure the handler exits after hiding the wait form. The grid and
                        ' the form inputs are left as they were, so the user can retry.
                        If Not lsResult.Substring(0, 2) = "00" Then
                            XtraMessageBox.Show(lsResult.Substring(2), "Съобщение", MessageBoxButtons.OK)
                            Exit Sub
                        End If

                        ' dtcolres takes the column names of the first returned table. The results
                        ' of the later kdata_yes and kdata_no calls are merged into it, and they
                        ' are added only when these columns exist.
                        If Not ds Is Nothing Then
                            DT = ds.Tables(0)
                            For i = 0 To DT.Columns.Count - 1
                                Dim colRes As DataColumn = dtcolres.Columns.Add(DT.Columns(i).ColumnName)
                            Next
                        End If

                        ' When ds is Nothing, DT is still the empty table created above, so this
                        ' merge adds nothing and dtcolres stays without columns.
                        dtcolres.Merge(DT)

                        Dim myArr As New ArrayList
                        ' Code 89 shows only the main procedure's rows. Every other code may add
                        ' rows from kdata_yes and kdata_no.
                        If Me.leFieldList.EditValue <> 89 Then
                            ' kdata_yes runs when the option is "Да" or the code is 38, 51, 52,
                            ' 71, 80, 92 or 93, and both gsOptionYes and gsOptionActive are "1".
                            ' For example, code 51 with option "Не" and all three setup flags set
                            ' to "1" runs both kdata_yes and kdata_no, because 51 is also in the
                            ' kdata_no list.
                            If (Me.cboOption.Text.Trim = "Да" Or Me.leFieldList.EditValue = 38 Or Me.leFieldList.EditValue = 51 Or Me.leFieldList.EditValue = 52 Or Me.leFieldList.EditValue = 71 Or Me.leFieldList.EditValue = 80 Or Me.leFieldList.EditValue = 92 Or Me.leFieldList.EditValue = 93) And goSetup.gsOptionYes = "1" And goSetup.gsOptionActive = "1" Then
                                ' The parameter is re-encrypted with a fresh Rnd value only when
                                ' the user profile matches and the server is oraMage. Otherwise
                                ' listPre(0) keeps its previous content, either plain lsexist or
                                ' the encryption from the first call.
                                If goSetup.User_Profile = goSetup.cuserprofiles.sprofilename Then
                                    If goSetup.SQLServerName = "oraMage" Then
                                        goSetup.gsDvalue = Rnd()
                                        listPre(0) = lsexist & "<Msg20>" & goSetup.gsDvalue
                                        Logger.WriteLog(LogCategory.NORMAL, ("Writing msg123 And  Key Param:" & listPre(0)))
                                        listPre(0) = CommonCryptoEngine.EncryptSql(listPre(0), "<SQL_ENCRYPTION_KEY>")
                                        Logger.WriteLog(LogCategory.NORMAL, ("Writing Msg120 and Key Param:" & listPre(0)))
                                    End If
                                End If
                                ' kdata_yes receives the same command list as the main call, not
                                ' lobjLstCommands1.
                                ds = RunSP("kdata_yes", lobjLstCommands, 1, listPre, lsMessage)
                                lsResult1 = lsMessage
                                If Not lsResult1.Substring(0, 2) = "00" Then
                                    XtraMessageBox.Show(lsResult1.Substring(2), "Съобщение", MessageBoxButtons.OK)
                                    Exit Sub
                                End If
                                ' Rows are merged only when the first result produced columns and
                                ' this call returned at least one table. Merge matches rows to
                                ' columns by name.
                                If dtcolres IsNot Nothing Then
                                    If dtcolres.Columns.Count > 0 AndAlso ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
                                        DT1 = ds.Tables(0)
                                        dtcolres.Merge(DT1)
                                    End If
                                End If
                            End If
                            ' Logged under the error category on every non-89 run, with the option
                            ' text, the field code and gsOptionNo, whether or not kdata_no is
                            ' about to run.
                            Logger.WriteLog(LogCategory.ERR, " Клиенти with field=" & Me.cboOption.Text.Trim & "= " & leFieldList.EditValue & "= " & goSetup.gsOptionNo)

                            ' kdata_no runs when the option is "Не" or the code is 51, 52, 12, 13,
                            ' 94 or 107, and both gsOptionNo and gsOptionActive are "1". It uses
                            ' the same encryption rule as kdata_yes.
                            If (Me.cboOption.Text.Trim = "Не" Or Me.leFieldList.EditValue = 51 Or Me.leFieldList.EditValue = 52 Or Me.leFieldList.EditValue = 12 Or Me.leFieldList.EditValue = 13 Or Me.leFieldList.EditValue = 94 Or Me.leFieldList.EditValue = 107) And goSetup.gsOptionNo = "1" And goSetup.gsOptionActive = "1" Then
                                If goSetup.User_Profile = goSetup.cuserprofiles.sprofilename Then
                                    If goSetup.SQLServerName = "oraMage" Then
                                        goSetup.gsDvalue = Rnd()
                                        listPre(0) = lsexist & "<Msg20>" & goSetup.gsDvalue
                                        Logger.WriteLog(LogCategory.NORMAL, ("Writing msg123 And  Key Param:" & listPre(0)))
                                        listPre(0) = CommonCryptoEngine.EncryptSql(listPre(0), "<SQL_ENCRYPTION_KEY>")
                                        Logger.WriteLog(LogCategory.NORMAL, ("Writing Msg120 and Key Param:" & listPre(0)))
                                    End If
                                End If
                                ' This list is built from scratch with all ten commands and the
                                ' collected values, whatever branch built lobjLstCommands. So
                                ' kdata_no gets the document, date, branch and fund values even
                                ' when the main procedure did not.
                                With lobjLstCommands1
                                    .Add("BEGIN")
                                    .Add("select fld_firm from firms where fld_firmname = " & leldfirmname.EditValue)
                                    .Add("insert into backoffice.tmp_bcr_utb_file(file_name) values " & lsPath)
                                    .Add("update backoffice.tmp_bcr_utb_file set baseserviceid = " & leFieldList.EditValue)
                                    .Add("update backoffice.tmp_bcr_utb_file set subbaseserviceid = " & leFieldList.Text)
                                    .Add("update backoffice.tmp_bcr_utb_file set document_number = " & lsValueAdded)
                                    .Add("update backoffice.tmp_bcr_utb_file set reg_code_value = " & lsClientStatus)
                                    .Add("update backoffice.tmp_bcr_utb_file set document_date = " & lsConsentDate)
                                    .Add("update backoffice.tmp_bcr_utb_file set branch_id = " & lsBranchId)
                                    .Add("update backoffice.tmp_bcr_utb_file set prod_fund = " & lsProdFund)
                                    .Add("update backoffice.tmp_bcr_utb_file set service_type = " & cboOption.Text.Trim)
                                End With
                                ds = RunSP("kdata_no", lobjLstCommands1, 1, listPre, lsMessage)
                                lsResult1 = lsMessage
                                ' Unlike the kdata_yes failure, this failure is also written to
                                ' the log before the message box. The handler then exits without
                                ' resetting the form.
                                If Not lsResult1.Substring(0, 2) = "00" Then
                                    Logger.WriteLog(LogCategory.ERR, lsResult1)
                                    XtraMessageBox.Show(lsResult1.Substring(2), "Съобщение", MessageBoxButtons.OK)
                                    Exit Sub
                                End If
                                If dtcolres IsNot Nothing Then
                                    If dtcolres.Columns.Count > 0 AndAlso ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
                                        DT2 = ds.Tables(0)
                                        dtcolres.Merge(DT2)
                                    End If
                                End If
                            End If

                            ' Rows are sorted by the second column (index 1) in ascending order,
                            ' and the sorted copy replaces dtcolres. A result with only one column
                            ' makes Columns(1) throw into the Catch block.
                            If dtcolres IsNot Nothing Then
                                If dtcolres.Columns.Count > 0 Then
                                    Dim dv As New DataView(dtcolres)
                                    dv.Sort = dtcolres.Columns(1).ColumnName
                                    dtcolres = dv.ToTable
                                End If
                            End If
                        End If

                        ' Clearing the data source and the view's columns before rebinding lets
                        ' the view build its columns from the new table, instead of keeping those
                        ' of an earlier result with a different column list.
                        grConImportData.DataSource = Nothing
                        grVwImportData.Columns.Clear()
                        grConImportData.DataSource = dtcolres
                    Else
                        ' The non-grid path passes the command list with the user name, session id
                        ' and first user-data value to the "kdata" procedure. It gets back only a
                        ' status string.
                        lsResult = ExecSql("kdata", lobjLstCommands, goSetup.gsUserName, goSetup.gsSessionId, goSetup.gaUserData(0)(0), 1)
                        WaitForm.Instance("fmain", Nothing) = False

                        If Not lsResult.Substring(0, 2) = "00" Then
                            XtraMessageBox.Show(lsResult.Substring(2), "Съобщение", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        ' On success the text after "00" is shown too, so the user sees one
                        ' message per procedure that runs.
                        XtraMessageBox.Show(lsResult.Substring(2), "Съобщение", MessageBoxButtons.OK)

                        ' kdata_yes here depends on option "Да" or code 47, plus the two setup
                        ' flags. It reuses lobjLstCommands.
                        If (Me.cboOption.Text.Trim = "Да" Or Me.leFieldList.EditValue = 47) And goSetup.gsOptionYes = "1" And goSetup.gsOptionActive = "1" Then
                            lsResult1 = ExecSql("kdata_yes", lobjLstCommands, goSetup.gsUserName, goSetup.gsSessionId, goSetup.gaUserData(0)(0), 1)
                            If Not lsResult1.Substring(0, 2) = "00" Then
                                XtraMessageBox.Show(lsResult1.Substring(2), "Съобщение", MessageBoxButtons.OK)
                                Exit Sub
                            End If
                            XtraMessageBox.Show(lsResult1.Substring(2), "Съобщение", MessageBoxButtons.OK)
                        End If

                        ' Unlike the grid path, "Не" is required here and combined with And:
                        ' kdata_no runs only for codes 12, 45 or 101. It also reuses
                        ' lobjLstCommands rather than a separate list.
                        If Me.cboOption.Text.Trim = "Не" And (Me.leFieldList.EditValue = 12 Or Me.leFieldList.EditValue = 45 Or Me.leFieldList.EditValue = 101) And goSetup.gsOptionNo = "1" And goSetup.gsOptionActive = "1" Then
                            lsResult2 = ExecSql("kdata_no", lobjLstCommands, goSetup.gsUserName, goSetup.gsSessionId, goSetup.gaUserData(0)(0), 1)
                            If Not lsResult2.Substring(0, 2) = "00" Then
                                XtraMessageBox.Show(lsResult2.Substring(2), "Съобщение", MessageBoxButtons.OK)
                                Exit Sub
                            End If
                            XtraMessageBox.Show(lsResult2.Substring(2), "Съобщение", MessageBoxButtons.OK)
                        End If
                    End If

                    lobjLstCommands.Clear()
                    lobjLstCommands1.Clear()

                ' No leaves without touching the form. The client file written above stays on
                ' disk.
                Case vbNo
                    Exit Sub

                ' Cancel executes nothing but, unlike No, continues into the reset below.
                Case vbCancel

            End Select

            ' The form is reached here after a completed Yes run or a Cancel. Saving is then
            ' disabled, while refresh and Excel export are enabled for the result now in the grid.
            cmdGroupingActivities()
            cmdsave.Enabled = False
            cmdRefresh.Enabled = True
            cmdExcel.Enabled = True
            cmdImportClientList.Enabled = False

            ' The field, flag, client code, firm and selection grid are cleared, so the next
            ' correction starts from a new selection. grConImportData keeps the last results for
            ' export.
            leFieldList.EditValue = Nothing
            ctrlCheckedit1.CheckState = CheckState.Unchecked
            ctxtClientCode.Text = ""
            leldfirmname.EditValue = Nothing
            grconselect.DataSource = Nothing
            nchkSelectAllClient.CheckState = CheckState.Unchecked

        Catch ex As Exception
            ' Every failure lands here. It logs the exception, hides the wait form in case it is
            ' still shown and displays the message, leaving the buttons and inputs unchanged.
            WriteSupportLog(ex, Nothing)
            WaitForm.Instance("fmain", Nothing) = False
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK)
        End Try
    End Sub

End Class
