' Lets a user pick a client and see a field-by-field history of changes to that client's audited
' data: old value, new value, when, by which user and from which IP. LoadFieldList runs first. It
' finds the client's common number and account type in tblclmast and fills the field list grid
' from TBLAUDITFIELDS. LoadAuditDetails then reads that grid to build one wide query, keeps only
' fields whose old and new values differ, and binds the result to the audit grid. Both run on Load
' and on Refresh, in that order, and the form closes only through the Exit button. Option Compare
' Text makes the string =, <> and Select Case tests below case-insensitive.
Option Compare Text
Public Class frmauditqueryclient

#Region "Declarations"
    Dim moDataTable As New DataTable
    Dim moblanktable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mcUact As String
    Dim repochkclient As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim ldtime1, ldtime2 As DateTime
    ''' <summary>
    ''' Date bounds as dd/mm/yyyy text, set by the caller. LoadAuditDetails uses them only when
    ''' neither calledfrmseparatemenu nor pbcalledfromverify is True, and passes them straight into
    ''' to_date with that format.
    ''' </summary>
    Public lcfromdate, lctodate As String
    ''' <summary>
    ''' Common client number that LoadFieldList finds for the entered client code. LoadAuditDetails
    ''' embeds it in every subquery, so LoadFieldList must run first.
    ''' </summary>
    Dim mncomclno As Integer
    ''' <summary>
    ''' Stays False until btnExit_Click sets it, and FormClosing cancels every close while it is
    ''' False.
    ''' </summary>
    Dim mbclose As Boolean
    ''' <summary>
    ''' When True, Load clears the client code and both grids. LoadAuditDetails then filters by the
    ''' on-form date pickers instead of lcfromdate/lctodate. FormClosing resets it to False.
    ''' </summary>
    Public calledfrmseparatemenu As Boolean = False 
    ''' <summary>
    ''' When True and calledfrmseparatemenu is False, LoadAuditDetails applies no date filter at
    ''' all.
    ''' </summary>
    Public pbcalledfromverify As Boolean = False
    Dim mcfirmno As String

#End Region

    Public Sub New()
        ' Shows the wait form before the designer builds the controls; Load hides it again at the
        ' end of its Try block.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Cancels any close that did not come through btnExit_Click. Because Load also disables the
    ''' close button, Exit is the way out. An allowed close re-enables the main menu items and
    ''' resets calledfrmseparatemenu for the next opening.
    ''' </summary>
    Private Sub frmauditqueryclient_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbclose = False Then
            e.Cancel = True
            Exit Sub
        Else
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.mnuAuditDetails.Enabled = True
            calledfrmseparatemenu = False
        End If
    End Sub


    Private Sub frmauditqueryclient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Opens this form's topic in the help file under the startup folder. KeyPreview, set
            ' in Load, lets F1 reach the form even while a child control has focus.
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3066")
        End If
    End Sub

    Private Sub frmauditqueryclient_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Disables the window's close button through its handle, so closing relies on btnExit.
        ' This sits outside the Try, so it happens even if the rest of Load fails.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Try

            Me.KeyPreview = True

            ' The check editor stores 1 for checked and 0 for unchecked or grayed rather than
            ' booleans, and shows a null value as unchecked.
            With repochkclient
                .ValueChecked = 1
                .ValueUnchecked = 0
                .ValueGrayed = 0
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0
            End With

            ' Load timestamp; ldtime2 is set after audit details are shown successfully.
            ldtime1 = Now.ToLocalTime
            ctxtClientCode.Enabled = True
            ctxtClientName.Enabled = True
            ddpfromdt.Text = "" 
            ddptodt.Text = ""
            ' From the separate menu the form opens with no client. Both load calls below
            ' therefore return at their empty-client-code checks, and nothing loads until Refresh.
            If calledfrmseparatemenu = True Then
                ctxtClientCode.Text = ""
                grConFieldList.DataSource = Nothing
                grConAuditDetails.DataSource = Nothing
            End If
            ' Order matters: LoadFieldList sets mncomclno and fills grvwFieldList, and
            ' LoadAuditDetails reads both.
            LoadFieldList()
            LoadAuditDetails()
            WaitForm.Instance("Loading...", Me) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the client's tblclmast row to one subquery per audited table and reads old/new value
    ''' pairs from it. Each differing pair becomes a row of a UNION ALL over dual, which is run, has
    ''' known codes swapped for descriptions and is bound to grConAuditDetails.
    ''' </summary>
    Private Sub LoadAuditDetails()
        Dim lcQuery As String = ""
        Dim lcTableName As String = ""
        Dim lcIFCCodeQry As String = ""
        Dim lcdtTable As New DataTable
        Dim finalquery As String = ""
        Dim lcNamefield, lcNewValue, lcOldValue As String
        Dim lnrowIndex, lnRefRow As Integer
        Dim lcModDate, lcModUser, lcModIp As String
        Dim NewTable As DataTable = New DataTable
        Dim lcCode As String = ""
        Dim ltnewtable As New DataTable
        Dim msErrMsg As String = ""
        If ctxtClientCode.Text.ToString.Trim = "" Then
            Exit Sub
        Else
            ' With no field rows there is nothing to select, so it returns before the wait dialog
            ' opens.
            If grvwFieldList.RowCount <= 0 Then Exit Sub

            ' The wait dialog is disposed on each way out of the Try: the Nothing-result return,
            ' the normal end and the Catch.
            Dim fm As New WaitDialogForm("Please Wait", "Refreshing Data")

            Try

                ' First pass builds the SELECT list. Each field row adds tempN.old AS "Old
                ' caption" and then tempN.new AS "New caption". N advances whenever CTABLENAME
                ' changes, after the previous table's DATE/USER/IP columns are added. Example:
                ' rows for TBLABC (captions A, B) then TBLXYZ (C) give temp1 Old A, New A, Old B,
                ' New B, ABCDATE, ABCUSER, ABCIP, then temp2 Old C, New C, XYZDATE, XYZUSER,
                ' XYZIP.
                lcQuery = " Select temp.NCOMMONCLIENTNUMBER "
                Dim Temp As Integer = 1
                ' Rows of one table must be adjacent to share a subquery; a table that reappears
                ' after another gets a new tempN. Table names are cut at index 3, so each name
                ' needs more than three characters.
                For Cnt = 0 To grvwFieldList.RowCount - 1
                    If Cnt > 0 Then
                        If lcTableName <> grvwFieldList.GetRowCellValue(Cnt, "CTABLENAME").ToString.Trim Then
                            ' Substring(3) drops the first three characters of the table name, so
                            ' TBLABC gives ABCDATE. The second pass aliases the subquery columns
                            ' with these same names.
                            lcQuery = lcQuery & ",temp" & Temp.ToString & "." & lcTableName.Substring(3) & "DATE"
                            lcQuery = lcQuery & ",temp" & Temp.ToString & "." & lcTableName.Substring(3) & "USER"
                            lcQuery = lcQuery & ",temp" & Temp.ToString & "." & lcTableName.Substring(3) & "IP"
                            Temp += 1
                        End If
                    End If
                    lcQuery = lcQuery & ",temp" & Temp.ToString & "." & grvwFieldList.GetRowCellValue(Cnt, "COLDCOLUMNNAME").ToString.Trim
                    lcQuery = lcQuery & " As " & """" & "Old " & grvwFieldList.GetRowCellValue(Cnt, "CCOLUMNCAPTION").ToString.Trim & """" & " "
                    lcQuery = lcQuery & ",temp" & Temp.ToString & "." & grvwFieldList.GetRowCellValue(Cnt, "CNEWCOLUMNNAME").ToString.Trim
                    lcQuery = lcQuery & " As " & """" & "New " & grvwFieldList.GetRowCellValue(Cnt, "CCOLUMNCAPTION").ToString.Trim & """" & " "
                    lcTableName = grvwFieldList.GetRowCellValue(Cnt, "CTABLENAME").ToString.Trim
                    ' The last row has no later table change to trigger it, so its table's
                    ' DATE/USER/IP columns are added here.
                    If Cnt = grvwFieldList.RowCount - 1 Then
                        lcQuery = lcQuery & ",temp" & Temp.ToString & "." & lcTableName.Substring(3) & "DATE"
                        lcQuery = lcQuery & ",temp" & Temp.ToString & "." & lcTableName.Substring(3) & "USER"
                        lcQuery = lcQuery & ",temp" & Temp.ToString & "." & lcTableName.Substring(3) & "IP"
                    End If
                Next
                ' Base row set is the client's tblclmast row with status other than D, aliased
                ' temp; every tempN is joined to it.
                lcQuery = lcQuery & " FROM (Select ncommonclientnumber,cclientstatus,cclientcode,dtransmitdate "
                lcQuery = lcQuery & "from tblclmast where tblclmast.NCOMMONCLIENTNUMBER = " & mncomclno
                lcQuery = lcQuery & "and cclientstatus<>'D') temp "

                ' Second pass builds the FROM list with the same grouping and numbering as the
                ' first, so each tempN here matches the tempN named in the SELECT list. Each
                ' subquery takes the table's old and new columns plus DMODDATE, CUSERNAME and
                ' CMACHINEIP under the aliases used above. It joins them to tblclmast on the
                ' common client number.
                lcTableName = ""
                lcIFCCodeQry = ""
                Dim tempcnt As Integer = 1
                For cnt = 0 To grvwFieldList.RowCount - 1
                    If cnt = 0 Then
                        lcIFCCodeQry = ",(Select tblclmast.ncommonclientnumber"
                        lcTableName = grvwFieldList.GetRowCellValue(cnt, "CTABLENAME").ToString.Trim
                    Else
                        If cnt > 0 Then
                            If lcTableName <> grvwFieldList.GetRowCellValue(cnt, "CTABLENAME").ToString.Trim Then
                                lcIFCCodeQry += ",DMODDATE as " & lcTableName.Substring(3) & "DATE"
                                lcIFCCodeQry += ",CUSERNAME as " & lcTableName.Substring(3) & "USER"
                                lcIFCCodeQry += ",CMACHINEIP as " & lcTableName.Substring(3) & "IP"

                                lcIFCCodeQry += " from tblclmast," & lcTableName
                                lcIFCCodeQry += " where tblclmast.NCOMMONCLIENTNUMBER = " & mncomclno
                                lcIFCCodeQry += " and  tblclmast.ncommonclientnumber=" & lcTableName & ".ncommonclientnumber"
                                ' Three date modes. A caller that is neither the verify path nor
                                ' the separate menu keeps rows modified between lcfromdate and
                                ' lctodate and after tblclmast.dtransmitdate. The separate menu
                                ' filters by the two date pickers only when both hold text. The
                                ' verify path adds no filter. to_char then to_date drops the time,
                                ' so both bounds include whole days.
                                If pbcalledfromverify = False And calledfrmseparatemenu = False Then
                                    lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & lcfromdate & "','dd/mm/yyyy') "
                                    lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & lctodate & "','dd/mm/yyyy') "
                                    lcIFCCodeQry += " and tblclmast.dtransmitdate<" & lcTableName & ".Dmoddate(+) "

                                ElseIf calledfrmseparatemenu = True Then
                                    If ddpfromdt.Text.Trim <> "" And ddptodt.Text.Trim <> "" Then
                                        lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & ddpfromdt.Text & "','dd/mm/yyyy') "
                                        lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & ddptodt.Text & "','dd/mm/yyyy') "
                                    End If
                                Else
                                    lcIFCCodeQry += " "
                                End If
                                ' Closes the finished subquery, appends it to the main query and
                                ' starts the next one for the current row's table.
                                lcIFCCodeQry += ") temp" & tempcnt.ToString
                                lcQuery = lcQuery & lcIFCCodeQry
                                tempcnt += 1
                                lcIFCCodeQry = ""
                                lcIFCCodeQry = ",(Select tblclmast.ncommonclientnumber"
                                lcTableName = grvwFieldList.GetRowCellValue(cnt, "CTABLENAME").ToString.Trim
                            End If
                        End If
                    End If
                    lcIFCCodeQry += "," & grvwFieldList.GetRowCellValue(cnt, "COLDCOLUMNNAME").ToString.Trim
                    lcIFCCodeQry += "," & grvwFieldList.GetRowCellValue(cnt, "CNEWCOLUMNNAME").ToString.Trim
                    ' Same closing as inside the loop, for the last table, whose subquery nothing
                    ' else would end.
                    If cnt = grvwFieldList.RowCount - 1 Then
                        lcIFCCodeQry += ",DMODDATE as " & lcTableName.Substring(3) & "DATE"
                        lcIFCCodeQry += ",CUSERNAME as " & lcTableName.Substring(3) & "USER"
                        lcIFCCodeQry += ",CMACHINEIP as " & lcTableName.Substring(3) & "IP"
                        lcIFCCodeQry += " from tblclmast," & lcTableName
                        lcIFCCodeQry += " where tblclmast.NCOMMONCLIENTNUMBER = " & mncomclno
                        lcIFCCodeQry += " and  tblclmast.ncommonclientnumber=" & lcTableName & ".ncommonclientnumber"
                        If pbcalledfromverify = False And calledfrmseparatemenu = False Then
                            lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & lcfromdate & "','dd/mm/yyyy') "
                            lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & lctodate & "','dd/mm/yyyy') "
                            lcIFCCodeQry += " and tblclmast.dtransmitdate<" & lcTableName & ".Dmoddate(+) "

                        ElseIf calledfrmseparatemenu = True Then
                            If ddpfromdt.Text.Trim <> "" And ddptodt.Text.Trim <> "" Then
                                lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & ddpfromdt.Text & "','dd/mm/yyyy') "
                                lcIFCCodeQry += " and  to_date(to_char(" & lcTableName & ".Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & ddptodt.Text & "','dd/mm/yyyy') "
                            End If
                        Else
                            lcIFCCodeQry += " "
                        End If
                        lcIFCCodeQry += ") temp" & tempcnt.ToString
                        lcQuery = lcQuery & lcIFCCodeQry
                    End If
                Next

                ' The Oracle (+) marks each tempN as the optional side, so the client row still
                ' comes back when a table has no matching audit rows; that table's columns are
                ' then null.
                lcQuery += " where temp.ncommonclientnumber=temp1.ncommonclientnumber(+)"
                For cnt = 1 To tempcnt
                    lcQuery = lcQuery & " and temp.ncommonclientnumber=temp" & cnt & ".ncommonclientnumber(+)"
                Next
                lcQuery = lcQuery
                lcdtTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), msErrMsg)
                ' The generated SQL is written to cmoutput\auditquery.txt under the application
                ' path, replacing the previous run's file, before the result is checked.
                Dim filepath As String = gcApplPath + "\cmoutput\auditquery.txt"
                If System.IO.File.Exists(filepath) = True Then
                    System.IO.File.Delete(filepath)
                End If
                Dim objWriter As New System.IO.StreamWriter(filepath, False, System.Text.Encoding.Default)
                objWriter.WriteLine(lcQuery)
                objWriter.Close()
                lcNamefield = ""
                lcOldValue = ""
                lcNewValue = ""
                lnRefRow = 0
                lnrowIndex = 0
                lcModDate = ""
                lcModUser = ""
                lcModIp = ""
                finalquery = ""
                ltnewtable = Nothing
                ' A Nothing result ends here after closing the wait dialog. An empty table skips
                ' the block below and shows no message.
                If lcdtTable Is Nothing Then
                    fm.Dispose()
                    Exit Sub
                End If
                If lcdtTable.Rows.Count > 0 Then
                    finalquery = ""
                    For i = 0 To lcdtTable.Rows.Count - 1
                        For colindex = 0 To lcdtTable.Columns.Count - 1
                            ' IndexOf is not affected by Option Compare Text, so only the exact
                            ' text New matches. Each New column is compared with the column just
                            ' before it, which the first pass made its Old column. colindex > 1
                            ' leaves out the client number at index 0. Values are trimmed and
                            ' upper-cased first, so 'abc' against 'ABC' is not reported.
                            If lcdtTable.Columns(colindex).Caption.IndexOf("New") >= 0 Then
                                If colindex > 1 Then
                                    If UCase(lcdtTable.Rows(i)(colindex).ToString.Trim) <> UCase(lcdtTable.Rows(i)(colindex - 1).ToString.Trim) Then
                                        lcCode = ""
                                        ' The caption minus its "New " prefix is the field
                                        ' caption. Values are upper-cased and single quotes
                                        ' doubled so they can sit inside SQL literals.
                                        lcNamefield = "'" & lcdtTable.Columns(colindex).Caption.Substring(4).Replace("'", "''") & "'"
                                        lcOldValue = "'" & UCase(lcdtTable.Rows(i)(colindex - 1).ToString.Trim).Replace("'", "''") & "'"
                                        lcNewValue = "'" & UCase(lcdtTable.Rows(i)(colindex).ToString.Trim).Replace("'", "''") & "'"
                                        ' Finds the field row by caption to get its table, and
                                        ' from that the DATE/USER/IP column names in the same
                                        ' result row. A caption missing from the field list
                                        ' produces no output row.
                                        lnRefRow = grvwFieldList.LocateByValue("CCOLUMNCAPTION", lcdtTable.Columns(colindex).Caption.Substring(4))
                                        If lnRefRow >= 0 Then
                                            lcTableName = CType(grvwFieldList.GetRowCellValue(lnRefRow, "CTABLENAME"), String)
                                            lcTableName = lcTableName.Substring(3)
                                            lcModDate = lcTableName & "DATE"
                                            lcModUser = lcTableName & "USER"
                                            lcModIp = lcTableName & "IP"

                                            lcCode = " Select " & lcNamefield & " as  FieldName, " & lcOldValue & " as OldValue, " & lcNewValue & " as NewValue , "
                                            lcCode = lcCode & "'" & lcdtTable.Rows(i)(lcModDate).ToString.Trim.Replace("'", "''") & "' as ModifiedDate,"
                                            lcCode = lcCode & "'" & lcdtTable.Rows(i)(lcModUser).ToString.Trim.Replace("'", "''") & "' as ModifiedUser,"
                                            lcCode = lcCode & "'" & lcdtTable.Rows(i)(lcModIp).ToString.Trim.Replace("'", "''") & "' as ModifiedIP from dual"
                                            ' A row with the same field, values, date, user and IP
                                            ' already in the text is added only once; e.g. the
                                            ' same change seen twice gives one line. UNION ALL is
                                            ' prefixed from the second added row on.
                                            If finalquery.IndexOf(lcCode) < 0 Then
                                                If lnrowIndex > 0 Then
                                                    lcCode = " Union All " & lcCode
                                                End If
                                                finalquery &= lcCode
                                                lnrowIndex += 1
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                    If finalquery <> "" Then
                        Dim lvClass As New clsValidate
                        ' Runs the UNION ALL over dual, giving FIELDNAME, OLDVALUE, NEWVALUE,
                        ' MODIFIEDDATE, MODIFIEDUSER and MODIFIEDIP; these are the names the
                        ' captions below are tested against.
                        ltnewtable = LD_DataTable(finalquery, gcUserId, gcUserPass, gcDataString(0), msErrMsg)
                        Dim lccode1, lcdesc, lccode2 As String
                        lccode1 = ""
                        lcdesc = ""
                        lccode2 = ""
                        Dim lcquery1 As String = ""
                        ' When the query returns Nothing, the upper bound -1 skips the loop, and
                        ' the Nothing check further down shows the message.
                        For j = 0 To If(ltnewtable Is Nothing, -1, ltnewtable.Rows.Count - 1)
                            For i = 0 To ltnewtable.Columns.Count - 1
                                ' For each OLDVALUE and NEWVALUE cell, FIELDNAME picks a lookup
                                ' that turns the stored code into its description. lcquery1 is
                                ' reset for each cell, so a field with no matching case keeps its
                                ' value.
                                If ltnewtable.Columns(i).Caption = "OLDVALUE" Or ltnewtable.Columns(i).Caption = "NEWVALUE" Then
                                    lccode1 = ""
                                    lcquery1 = ""
                                    lccode1 = ltnewtable.Rows(j)("FIELDNAME")
                                    If ltnewtable.Columns(i).Caption = "OLDVALUE" Then
                                        If IsDBNull(ltnewtable.Rows(j)("OLDVALUE")) Then
                                            lccode2 = ""
                                        Else
                                            lccode2 = ltnewtable.Rows(j)("OLDVALUE").ToString.Trim
                                        End If
                                    Else
                                        If IsDBNull(ltnewtable.Rows(j)("NEWVALUE")) Then
                                            lccode2 = ""
                                        Else
                                            lccode2 = ltnewtable.Rows(j)("NEWVALUE").ToString.Trim
                                        End If
                                    End If
                                    ' Some cases read description tables; the others choose from a
                                    ' fixed list built with UNION ALL over dual. Each is filtered
                                    ' by the quote-escaped code.
                                    Select Case lccode1
                                        Case "KRA Corr. Add Proof code"
                                            lcquery1 = "select tblccmkraaddressproof.caddressproofdesc from tblccmkraaddressproof where tblccmkraaddressproof.caddressproofcode='" & lccode2.Replace("'", "''") & "'"
                                        Case "KRA Occupation Code"
                                            lcquery1 = "select tblccmkraoccupation.coccupationdesc from tblccmkraoccupation where tblccmkraoccupation.coccupationcode='" & lccode2.Replace("'", "''") & "'"
                                        Case "KRA Marital Status Code"
                                            lcquery1 = "select tblccmkramaritalstatus.cmaritalstatusdesc from tblccmkramaritalstatus  where tblccmkramaritalstatus.cmaritalstatuscode='" & lccode2.Replace("'", "''") & "'"
                                        Case "KRA Annual Income Code"
                                            lcquery1 = "select tblccmkraannualincome.caidesc from tblccmkraannualincome where tblccmkraannualincome.caicode='" & lccode2.Replace("'", "''") & "'"
                                        Case "Account Type"
                                            lcquery1 = "select CACHOLDERTYPEDESC from (Select '01' as ""CACHOLDERTYPECODE"" , 'US Reportable' as ""CACHOLDERTYPEDESC"" from dual  "
                                            lcquery1 = lcquery1 & " union all select '02' as ""CACHOLDERTYPECODE"" , 'Other Reportable' as ""CACHOLDERTYPEDESC"" from dual"
                                            lcquery1 = lcquery1 & "  union all select ' ' as  CACHOLDERTYPECODE,' ' as CACHOLDERTYPEDESC from dual)"
                                            lcquery1 = lcquery1 & " where  CACHOLDERTYPECODE= '" & lccode2.Replace("'", "''") & "'"
                                        Case "Correspondence Addr Type", "Permanent Addr Type"
                                            lcquery1 = "select CADDRESSTYPEDESC from (Select '01' as ""CADDRESSTYPECODE"" , 'Resident/Business' as ""CADDRESSTYPEDESC"" from dual  "
                                            lcquery1 = lcquery1 & " union all select '02' as ""CADDRESSTYPECODE"" , 'Residential' as ""CADDRESSTYPEDESC"" from dual"
                                            lcquery1 = lcquery1 & " union all select '03' as ""CADDRESSTYPECODE"" , 'Business' as ""CADDRESSTYPEDESC"" from dual"
                                            lcquery1 = lcquery1 & " union all select '04' as ""CADDRESSTYPECODE"" , 'Registered Office' as ""CADDRESSTYPEDESC"" from dual"
                                            lcquery1 = lcquery1 & " union all select '05' as ""CADDRESSTYPECODE"" , 'Unspecified' as ""CADDRESSTYPEDESC"" from dual)"
                                            lcquery1 = lcquery1 & " where  CADDRESSTYPECODE= '" & lccode2.Replace("'", "''") & "'"
                                        Case "Country of Residence", "Country of Incorporation"
                                            lcquery1 = "select tblccmkracountry.ccountrydesc from tblccmkracountry where tblccmkracountry.ccountrycode='" & lccode2.Replace("'", "''") & "'"
                                        Case "Father or Spouse Flag"
                                            lcquery1 = "select CFATHERSPOUSE from ( Select '01' as ""CFATHERSPOUSEFLAG"" , 'Father' as ""CFATHERSPOUSE"" from dual  "
                                            lcquery1 = lcquery1 & " union all select '02' as ""CFATHERSPOUSEFLAG"" , 'Spouse' as ""CRISKCATDESC"" from dual)"
                                            lcquery1 = lcquery1 & " where  CFATHERSPOUSEFLAG= '" & lccode2.Replace("'", "''") & "'"
                                        Case "Account Holder Type"
                                            lcquery1 = "select TBLCCMKRAACHOLDERTYPE.CHOLDERTYPEDESC from TBLCCMKRAACHOLDERTYPE where TBLCCMKRAACHOLDERTYPE.CHOLDERTYPECODE='" & lccode2.Replace("'", "''") & "'"
                                        Case "Account Holder Type Flag"
                                            lcquery1 = " select CACHOLDERTYPEDESC from ( Select '01' as ""CACHOLDERTYPECODE"" , 'US Reportable' as ""CACHOLDERTYPEDESC"" from dual  "
                                            lcquery1 = lcquery1 & " union all select '02' as ""CACHOLDERTYPECODE"" , 'Other Reportable' as ""CACHOLDERTYPEDESC"" from dual"
                                            lcquery1 = lcquery1 & "  union all select ' ' as  CACHOLDERTYPECODE,' ' as CACHOLDERTYPEDESC from dual)"
                                            lcquery1 = lcquery1 & " where  CACHOLDERTYPECODE= '" & lccode2.Replace("'", "''") & "'"
                                    End Select
                                    ' When a lookup ran, its description replaces the code. Then,
                                    ' for field names containing DATE or DT, a raw value longer
                                    ' than 10 characters is cut to its first 10; e.g. a
                                    ' 19-character date-time keeps its date part. This cut uses
                                    ' the raw value, not the description.
                                    If ltnewtable.Columns(i).Caption = "OLDVALUE" Then
                                        If lcquery1.Trim <> "" Then
                                            lcdesc = lvClass.GetRecord(lcquery1)
                                            ltnewtable.Rows(j)("OLDVALUE") = lcdesc
                                        End If
                                        If UCase(lccode1).IndexOf("DATE") >= 0 Or UCase(lccode1).IndexOf("DT") >= 0 Or UCase(lccode1).IndexOf("DT.") >= 0 Then
                                            If lccode2.ToString.Length > 10 Then
                                                ltnewtable.Rows(j)("OLDVALUE") = lccode2.ToString.Substring(0, 10)
                                            End If
                                        End If
                                    Else
                                        If lcquery1.Trim <> "" Then
                                            lcdesc = lvClass.GetRecord(lcquery1)
                                            ltnewtable.Rows(j)("NEWVALUE") = lcdesc
                                        End If
                                        If UCase(lccode1).IndexOf("DATE") >= 0 Or UCase(lccode1).IndexOf("DT") >= 0 Or UCase(lccode1).IndexOf("DT.") >= 0 Then
                                            If lccode2.ToString.Length > 10 Then
                                                ltnewtable.Rows(j)("NEWVALUE") = lccode2.ToString.Substring(0, 10)
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        Next
                        finalquery &= " order by MODIFIEDDATE"
                        ' Clears the old binding and columns so the grid builds its columns from
                        ' the new table before captions and widths are set by name.
                        grConAuditDetails.DataSource = Nothing
                        grvwAuditDetails.Columns.Clear()


                        If ltnewtable IsNot Nothing Then
                            If ltnewtable.Rows.Count > 0 Then
                                ' Switches to the second tab page to show the results.
                                tabMain.SelectedTabPageIndex = 1
                                grConAuditDetails.DataSource = ltnewtable
                                grvwAuditDetails.OptionsBehavior.Editable = False 
                                grvwAuditDetails.OptionsView.ColumnAutoWidth = False
                                SetGridFeatures(grvwAuditDetails)
                                grvwAuditDetails.BestFitColumns()
                                grvwAuditDetails.Columns("FIELDNAME").Caption = "Field Name"
                                grvwAuditDetails.Columns("OLDVALUE").Caption = "Old Value"
                                grvwAuditDetails.Columns("NEWVALUE").Caption = "New Value"
                                grvwAuditDetails.Columns("MODIFIEDDATE").Caption = "Modified Date"
                                grvwAuditDetails.Columns("MODIFIEDUSER").Caption = "Modified By User"
                                grvwAuditDetails.Columns("MODIFIEDIP").Caption = "IP Address"
                                grvwAuditDetails.Columns("FIELDNAME").Width = 250
                                grvwAuditDetails.Columns("OLDVALUE").Width = 250
                                grvwAuditDetails.Columns("NEWVALUE").Width = 250
                                ldtime2 = Now.ToLocalTime
                            Else
                                DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", Text)
                            End If
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", Text)
                        End If
                    Else
                        ' No value changed, so no UNION ALL was built: the message is shown and
                        ' the audit grid emptied.
                        DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", Text)
                        tabMain.SelectedTabPageIndex = 1
                        grConAuditDetails.DataSource = Nothing
                    End If
                End If
                fm.Dispose()
            Catch ex As Exception
                fm.Dispose()
                CatchOperations(ex, Me)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sets mncomclno and fills the field list. If no field matches, the field list is left
    ''' empty.
    ''' </summary>
    Private Sub LoadFieldList()
        Dim lcQuery As String
        Dim lcProgramStrng As String
        Dim lvClass As clsValidate
        Dim lcdtTable As DataTable
        Dim lcAuditProgSelected As DataTable
        Dim msErrMsg As String
        Try

            lcdtTable = New DataTable
            lcAuditProgSelected = New DataTable
            lcQuery = ""
            msErrMsg = ""
            lcProgramStrng = ""
            If ctxtClientCode.Text.Trim = "" Then
                Exit Sub
            End If
            grConFieldList.DataSource = Nothing
            ' trim() on the stored code lets padded codes match, whereas the Validating handler
            ' compares without trim.
            lcQuery = "Select ncommonclientnumber from tblclmast where trim(tblclmast.cclientcode)='" & ctxtClientCode.Text.Trim.Replace("'", "''") & "'"

            lvClass = New clsValidate
            ' mncomclno is assigned before the account-type check, so it is set even when the
            ' field list stays empty.
            mncomclno = lvClass.GetRecord(lcQuery)

            lcQuery = "Select naccounttype from tblclmast where trim(tblclmast.cclientcode)='" & ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
            Dim lcaccounttype As String = lvClass.GetRecord(lcQuery)
            If lcaccounttype = "" Then
                Exit Sub
            End If
            ' The account type works as a sum of 1 for LD, 2 for CDSL and 4 for NSDL; e.g. 6 gives
            ' CDSL and NSDL. ALL and KRA are always included. A value outside 1 to 7 leaves
            ' lcProgramStrng empty, so nothing follows IN in the query.
            Select Case lcaccounttype
                Case 1
                    lcProgramStrng = "('ALL','LD','KRA')"
                Case 2
                    lcProgramStrng = "('ALL','CDSL','KRA')"
                Case 3
                    lcProgramStrng = "('ALL','LD','CDSL','KRA')"
                Case 4
                    lcProgramStrng = "('ALL','NSDL','KRA')"
                Case 5
                    lcProgramStrng = "('ALL','LD','NSDL','KRA')"
                Case 6
                    lcProgramStrng = "('ALL','CDSL','NSDL','KRA')"
                Case 7
                    lcProgramStrng = "('ALL','LD','CDSL','NSDL','KRA')"
            End Select

            lcQuery = ""
            ' LoadAuditDetails reads CTABLENAME, COLDCOLUMNNAME, CNEWCOLUMNNAME and CCOLUMNCAPTION
            ' from these rows. Rows of one table need to come back next to each other to share one
            ' subquery there.
            lcQuery = lcQuery & " SELECT 0 AS ""Select"",TBLAUDITFIELDS.CPROGRAMSELECTED as CPROGRAMSELECTED,TBLAUDITFIELDS.CCOLUMNCAPTION AS CCOLUMNCAPTION,TBLAUDITFIELDS.CTABLENAME AS CTABLENAME,TBLAUDITFIELDS.COLDCOLUMNNAME AS COLDCOLUMNNAME,"
            lcQuery = lcQuery & " TBLAUDITFIELDS.CNEWCOLUMNNAME AS CNEWCOLUMNNAME,TBLAUDITFIELDS.CDATATYPE AS CDATATYPE FROM TBLAUDITFIELDS"

            lcQuery = lcQuery & " WHERE TBLAUDITFIELDS.CPROGRAMSELECTED IN " & lcProgramStrng
            lcQuery = lcQuery & " AND TBLAUDITFIELDS.CSELECT='Y'"

            lcdtTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), msErrMsg)
            If lcdtTable Is Nothing Then
                Exit Sub
            End If

            If lcdtTable.Rows.Count = 0 Then
                Exit Sub
            End If
            grConFieldList.DataSource = lcdtTable
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmauditqueryclient_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' When maximized, sends the main menu form's logo and motto controls to the back.
        If WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Logs the exit against the RptClientWiseAudit menu item and re-enables that item before
        ' closing.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.RptClientWiseAudit)

        frmMenu.RptClientWiseAudit.Enabled = True
        ' Must be set before Close, otherwise FormClosing cancels the close.
        mbclose = True
        Me.Close()

    End Sub
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.VerifyInfi)
            ' Exports the audit details grid through the shared spreadsheet form; the action is
            ' logged against VerifyInfi.
            FrmSpreadSheet.ShowDocument(grvwAuditDetails, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the client name from an exact code match. When nothing matches, it shows a message but
    ''' leaves e.Cancel unset, so focus can still leave the box.
    ''' </summary>
    Private Sub ctxtClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtClientCode.Validating
        If ctxtClientCode.Text.Trim = "" Then
            Exit Sub
        Else
            Dim Mstrquery As String = ""
            Dim msErrMsg As String
            msErrMsg = ""
            Mstrquery = "Select CCLIENTNAME from tblclmast where cclientcode = '" & Me.ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
            Dim lcDtTable As DataTable = LD_DataTable(Mstrquery, gcUserId, gcUserPass, gcDataString(0), msErrMsg)
            If lcDtTable IsNot Nothing AndAlso lcDtTable.Rows.Count > 0 Then
                ctxtClientName.Text = lcDtTable.Rows(0)("CCLIENTNAME").ToString.Trim
                Exit Sub
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No data found", "ZENSATRO")
            End If
        End If
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' LoadFieldList runs first because it sets mncomclno and rebuilds the field list that
        ' LoadAuditDetails reads.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuAuditDetails)

        LoadFieldList()
        LoadAuditDetails()
    End Sub

    Private Sub ctxtClientCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientCode.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                ' F2 opens the shared search form over all clients with status other than D, with
                ' their LD, CDSL and NSDL codes. The outer joins keep clients that lack any of
                ' those codes.
                Dim lcSrchFrm As New frmCommonSearch
                Dim lcSearchQry As String() 
                Dim lcSqlStr As String
                lcSqlStr = ""
                lcSqlStr = ""

                lcSqlStr = lcSqlStr & " select distinct  tblclmast.cclientcode as ""Client Code"", tblldcldetails.cowncode as ""LD Code"" , "
                lcSqlStr = lcSqlStr & " tblclmast.cclientname as ""Client Name"",tblcdslcldetails.cclientboid as ""CDSL Code"", tblnsdlcldetails.cclientboid as ""NSDL Code"" "
                lcSqlStr = lcSqlStr & " from tblclmast, tblldcldetails, tblcdslcldetails, tblnsdlcldetails "
                lcSqlStr = lcSqlStr & " where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+) "
                lcSqlStr = lcSqlStr & " and  tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+) "
                lcSqlStr = lcSqlStr & " and  tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+) "
                lcSqlStr = lcSqlStr & " and tblclmast.cclientstatus <> 'D' "

                pHelpon = ""
                With lcSrchFrm
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcSqlStr
                    ' Pairs each display caption with the column it searches, in the same order as
                    ' the query's columns.
                    .SearchFiledsList = "Client Code§tblclmast.cclientcode¥LD Code§tblldcldetails.cowncode¥Client Name§tblclmast.cclientname¥CDSL Code§tblcdslcldetails.cclientboid¥NSDL Code§tblnsdlcldetails.cclientboid"
                End With
                lcSrchFrm.grvwSearch.OptionsView.ShowAutoFilterRow = True
                lcSrchFrm.ShowDialog(Me)
                ' The chosen row comes back as one string split on ¥, and its first part is the
                ' client code, the query's first column. Setting the text loads nothing by itself;
                ' Refresh does that.
                If lcSrchFrm.pcSearchRetString <> "" Then
                    lcSearchQry = Split(lcSrchFrm.pcSearchRetString, "¥")
                    ctxtClientCode.Text = lcSearchQry(0).Trim
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
