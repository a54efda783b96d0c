' Runs a client search that unions two sources of client records and shows the result in a grid,
' filtered by PAN number, client name or both. The filter values are either typed in or read from
' a comma-separated file. The radio group picks the mode, and BtnSearch_Click reads the same radio
' indexes to validate input and build the WHERE filters. It then assembles one Oracle SQL string,
' runs it through GetDataTable and binds the table to grConSearchName. The toolbar built at load
' exports the grid view or closes the form after re-enabling menu entries on frmMenu. Option
' Compare Text makes the string comparisons below (=, <>, item names) case-insensitive.
Option Compare Text
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTreeList
Imports DevExpress.Data
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Public Class FrmDalvezoBulkSearch
    ''' <summary>
    ''' Built into the form's toolbar by the Load handler; ItemClick below reacts to the items it
    ''' creates.
    ''' </summary>
    Dim moldToolBar As New LDToolBar

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, e.g. O'NEIL
    ''' becomes O''NEIL. Nothing is returned as Nothing, which the &amp; operator then joins as an
    ''' empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Collects filter values from the file or the text boxes, then appends the matching filters to
    ''' both halves of a UNION query. It runs the query and binds the rows, or reports that none
    ''' were found.
    ''' </summary>
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            Dim strsql As String = ""
            Dim strName As String
            Dim strPan As String
            Dim strPanName As String
            Dim ClientDataString() As String = Nothing

            Dim DtblList As New DataTable
            strName = ""
            ' The name is uppercased and trimmed before splitting on spaces. Two spaces in a row
            ' yield an empty word, which the name loops below skip.
            If cTxtClientName.Text <> "" Then
                strName = cTxtClientName.Text.ToUpper
                ClientDataString = Split(strName.Trim, " ", -1, CompareMethod.Text)
            End If
            Dim StrLine As String
            StrLine = ""
            strPan = ""
            strPanName = ""
            If ChkImportFile.CheckState = CheckState.Checked Then
                ' The import path uses the shared file dialog on frmMenu; cancelling it ends the
                ' search without a message.
                If frmMenu.Cmdlg.ShowDialog = DialogResult.OK Then
                    Using TextReader As New StreamReader(frmMenu.Cmdlg.FileName)
                        StrLine = TextReader.ReadLine()
                        ' A file with no first line at all is rejected here, before the loop.
                        If StrLine Is Nothing Then
                            XtraMessageBox.Show("File cannot be Empty", "ZENSATRO_FILE")
                            Exit Sub
                        End If
                        Dim strcsvstid() As String
                        ' The first line, read above, is the first record. Only end of file ends
                        ' the loop; a blank line is skipped below.
                        While StrLine IsNot Nothing
                            ReDim strcsvstid(1)
                            ' Each data line holds the ID, then the name; a line with the ID alone
                            ' gives an empty name.
                            strcsvstid = Split(StrLine, ",", -1, CompareMethod.Text)
                            ' Comparing with Nothing in VB treats Nothing as an empty string, so
                            ' this is the test that skips blank lines.
                            If StrLine <> Nothing Then
                                ' Each ID is quoted and followed by a comma, and only the name is
                                ' trimmed. For lines "AB1,Ram" and "CD2", strPan becomes
                                ' 'AB1','CD2', and strPanName becomes 'Ram','', each with a
                                ' trailing comma.
                                strPan = strPan & "'" & SqlText(strcsvstid(0)) & "',"
                                strPanName = strPanName & "'" & SqlText(If(strcsvstid.Length > 1, strcsvstid(1).Trim, "")) & "',"
                            End If
                            StrLine = TextReader.ReadLine()
                        End While
                    End Using
                    ' Every non-blank line appends to both lists, so they are empty or filled
                    ' together. Dropping the last character removes the trailing comma, leaving a
                    ' list ready for SQL IN (...). A file of only blank lines reaches the Else
                    ' branch.
                    If strPan <> "" Or strPanName <> "" Then
                        strPan = strPan.Substring(0, strPan.Length - 1)
                        strPanName = strPanName.Substring(0, strPanName.Length - 1)
                    Else
                        XtraMessageBox.Show("File cannot be Empty", "ZENSATRO_FILE")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            ElseIf ChkImportFile.CheckState = CheckState.Unchecked Then
                ' Typed-input validation mirrors the radio modes: 0 needs a PAN, 1 needs a name, 2
                ' needs both.
                If RadioGroup1.SelectedIndex = 0 And cTxtPanNumber.Text = "" Then
                    XtraMessageBox.Show("Pan Number Cannot be left Blank .", "ZENSATRO_Pan")
                    cTxtPanNumber.Focus()
                    Exit Sub
                ElseIf RadioGroup1.SelectedIndex = 1 And cTxtClientName.Text = "" Then
                    XtraMessageBox.Show("Client Name Cannot be left Blank .", "ZENSATRO_ClientName")
                    cTxtClientName.Focus()
                    Exit Sub
                ElseIf RadioGroup1.SelectedIndex = 2 And (cTxtPanNumber.Text = "" Or cTxtClientName.Text = "") Then
                    XtraMessageBox.Show("Client Name or Pan Cannot be left Blank .", "ZENSATRO_ClientPan")
                    cTxtPanNumber.Focus()
                    Exit Sub
                End If
            End If

            ' The first branch reads the local client tables, all joined on ncommonclientnumber;
            ' the bank and contact tables also join on firm number.
            strsql = strsql & " select "
            strsql = strsql & " trim(cowncode) as ClientCode,"
            strsql = strsql & " trim(cclientname) as ClientName,"
            ' Percentage is Oracle's edit-distance similarity between the stored name and the
            ' typed, uppercased name, with a % sign appended. It always uses the name box text,
            ' even in PAN mode or with a file.
            strsql = strsql & " utl_match.edit_distance_similarity(cclientname,'" & SqlText(cTxtClientName.Text.ToUpper) & "') || '%' as ""Percentage"","
            strsql = strsql & " trim(tblldcldpbank.cbranchcode) as BranchCode,"
            strsql = strsql & " trim(tblldcldetails.cfirmnumber) as FirmNumber,"
            strsql = strsql & " trim(tblcldetails.cpannumber) AS PANNumber,"
            strsql = strsql & " trim(tblldcldocuments.cpassportno) PassportNumber,"
            strsql = strsql & " trim(cclientaddress1) as Address1,"
            strsql = strsql & " trim(cclientaddress2) as Address2,"
            strsql = strsql & " trim(cclientaddress3) as Address3,"
            strsql = strsql & " trim(cclientcity) as City,"
            strsql = strsql & " trim(cclientstate) as State,"
            strsql = strsql & " trim(cclientcountry) AS Country,"
            strsql = strsql & " to_number(trim(cclientpin)) as Pin,"
            strsql = strsql & " trim(tblcldetails.cemailaddress) as PrimaryEmail,"
            strsql = strsql & " trim(TBLLDCLDOCUMENTS.CCCEMAILADDRESS) as SecondaryEmail,"
            strsql = strsql & " trim(tblcldetails.cmobilenumber) as MobileNo,"
            strsql = strsql & " trim(cstdisdcode) as STDISDCode,"
            strsql = strsql & " trim(tblldclcontactinfo.ctelephoneno1) as Tel1,"
            strsql = strsql & " trim(tblldclcontactinfo.ctelephoneno2) as Tel2,"
            strsql = strsql & " trim(tblldclcontactinfo.ctelephoneno3) as Tel3,"
            strsql = strsql & " trim(cfaxnumber) as Fax,"
            strsql = strsql & " trim(tblldclcontactinfo.ddateofagreement) as ActivationDate,"
            strsql = strsql & " trim(TBLLDCLCOSTINFO.CSTATUS) as ActivationStatus,"
            strsql = strsql & " tblcldetails.ddateofbirth as DOB,"
            ' This is the 26th column. The second branch puts null in the same slot because UNION
            ' needs equal column counts.
            strsql = strsql & " tblclmast.dmodifieddate"
            strsql = strsql & " from tblldcldetails,"
            strsql = strsql & " tblcldetails,"
            strsql = strsql & " tblldcldpbank,"
            strsql = strsql & " tblldclcontactinfo,"
            strsql = strsql & " TBLLDCLDOCUMENTS,"
            strsql = strsql & " TBLLDCLCOSTINFO,"
            strsql = strsql & " tblclmast"
            strsql = strsql & " where tblldcldetails.ncommonclientnumber ="
            strsql = strsql & " tblcldetails.ncommonclientnumber"
            strsql = strsql & " and tblldcldetails.ncommonclientnumber ="
            strsql = strsql & " tblldcldpbank.ncommonclientnumber"
            strsql = strsql & " and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber"
            strsql = strsql & " and tblldcldetails.ncommonclientnumber ="
            strsql = strsql & " tblldclcontactinfo.ncommonclientnumber"
            strsql = strsql & " and tblldcldetails.cfirmnumber = tblldclcontactinfo.cfirmnumber"
            strsql = strsql & " and tblldcldetails.ncommonclientnumber ="
            strsql = strsql & " TBLLDCLDOCUMENTS.NCOMMONCLIENTNUMBER"
            strsql = strsql & " and tblldcldetails.ncommonclientnumber ="
            strsql = strsql & " TBLLDCLCOSTINFO.NCOMMONCLIENTNUMBER"
            strsql = strsql & " and tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber"
            ' Filters for the first branch. With a file, the quoted lists are used in IN;
            ' otherwise the typed value is compared for equality.
            If RadioGroup1.SelectedIndex = 0 Then
                If strPan <> "" Or cTxtPanNumber.Text <> "" Then
                    If ChkImportFile.CheckState = CheckState.Checked Then
                        strsql = strsql & " and tblcldetails.cpannumber in (" & strPan & ") "
                    Else
                        strsql = strsql & " and tblcldetails.cpannumber = '" & SqlText(cTxtPanNumber.Text) & "' "
                    End If
                End If
            ElseIf RadioGroup1.SelectedIndex = 1 Then
                If strPanName <> "" Or strName <> "" Then
                    If ChkImportFile.CheckState = CheckState.Checked Then
                        strsql = strsql & " and trim(cclientname) in (" & strPanName & ")"
                    Else
                        ' Typed name search: an OR of LIKE tests, each on only the first letter of
                        ' a typed word. For "RAM KUMAR", the whole name or its first word must
                        ' contain R, or the stored name's second word must contain K. Because the
                        ' tests are ORed, the whole-name test alone admits any name containing R.
                        strsql = strsql & " and ( upper(cclientname) LIKE '%" & SqlText(ClientDataString(0).Substring(0, 1)) & "%' or "
                        ' In Oracle, SUBSTR start 0 acts as 1, so this takes the first word up to
                        ' and including its first space.
                        strsql = strsql & " upper(SUBSTR(cclientname,0,INSTR(cclientname,' ',1,1))) LIKE '%" & SqlText(ClientDataString(0).Substring(0, 1)) & "%' or"
                        For name As Integer = 1 To ClientDataString.Length - 1
                            If ClientDataString(name) <> "" Then
                                ' For word n, this takes the text between the stored name's n-th
                                ' and (n+1)-th spaces. If there is no (n+1)-th space, INSTR gives
                                ' 0, the length turns negative, SUBSTR yields NULL and the test is
                                ' false.
                                strsql = strsql & " upper(SUBSTR(cclientname, INSTR(cclientname,' ',1," & name & ")+1 ,INSTR(cclientname,' ',1," & name + 1 & ")-INSTR(cclientname,' ',1," & name & ")-1)) LIKE '%" & SqlText(ClientDataString(name).Substring(0, 1)) & "%' or"
                            End If
                        Next
                        ' Every clause list ends with "or", so cutting two characters removes it
                        ' before the parenthesis is closed.
                        strsql = strsql.Substring(0, strsql.Length - 2) & ")"
                    End If
                End If
            ElseIf RadioGroup1.SelectedIndex = 2 Then
                ' With a file, names and PANs are matched as two separate IN lists. A row passes
                ' if its name is any listed name and its PAN is any listed ID, not necessarily
                ' from the same line.
                If strPanName <> "" Or strPan <> "" Or strName <> "" Or cTxtPanNumber.Text <> "" Then
                    If ChkImportFile.CheckState = CheckState.Checked Then
                        strsql = strsql & " and trim(cclientname) in (" & strPanName & ") "
                        strsql = strsql & " and tblcldetails.cpannumber in (" & strPan & ") "
                    Else
                        ' strName is the uppercased text, compared for equality with the trimmed
                        ' stored name.
                        strsql = strsql & " and trim(cclientname) = ('" & SqlText(strName) & "') "
                        strsql = strsql & " and tblcldetails.cpannumber = '" & SqlText(cTxtPanNumber.Text) & "' "
                    End If
                End If
            End If
            ' UNION also drops rows that come out identical in both branches.
            strsql = strsql & " Union"
            strsql = strsql & " select"
            strsql = strsql & " trim(ldfibs.oowncode) as ClientCode,"
            strsql = strsql & " trim(ldfibs.fibsacct) as ClientName,"
            strsql = strsql & " utl_match.edit_distance_similarity(fibsacct,'" & SqlText(cTxtClientName.Text.ToUpper) & "') || '%' as ""Percentage"","
            strsql = strsql & " trim(LDFIBS.BRCODE) as BranchCode,"
            strsql = strsql & " trim(LDFIBS.FIRMNUMBER) as FirmNumber,"
            strsql = strsql & " trim(Accountaddressdetail.Pangir) AS PANNumber,"
            strsql = strsql & " trim(tblclientuccdetail.cpassportno) as PassportNumber,"
            strsql = strsql & " trim(Address1) as Address1,"
            strsql = strsql & " trim(Address2) as Address2,"
            strsql = strsql & " trim(Address3) as Address3,"
            strsql = strsql & " trim(City) as City,"
            strsql = strsql & " trim(Cstate) as State,"
            strsql = strsql & " trim(Country) AS Country,"
            strsql = strsql & " to_number(trim(Pincode)) as Pin,"
            strsql = strsql & " trim(email) as PrimaryEmail,"
            strsql = strsql & " trim(cemailcc) as SecondaryEmail,"
            strsql = strsql & " trim(Mobile) as MobileNo,"
            strsql = strsql & " trim(Cstdno) as STDISDCode,"
            strsql = strsql & " trim(Tel1) as Tel1,"
            strsql = strsql & " trim(Tel2) as Tel2,"
            strsql = strsql & " trim(Tel3) as Tel3,"
            strsql = strsql & " trim(Fax) as Fax,"
            strsql = strsql & " trim(tblclientuccdetail.dagreementdate) as ActivationDate,"
            strsql = strsql & " trim(Accountgensplit.cstatus) as ActivationStatus,"
            strsql = strsql & " tblclientuccdetail.ddateofbirth as DOB,"
            strsql = strsql & " null"
            ' The second branch reads the account tables over the cmldlink database link, joined
            ' on OOWNCODE, CODE and FIRMNUMBER.
            strsql = strsql & " FROM Accountaddressdetail@Cmldlink,"
            strsql = strsql & " LDFIBS@CMLDLINK,"
            strsql = strsql & " ldbo.accountemaildetail@cmldlink,"
            strsql = strsql & " Accountgensplit@Cmldlink,"
            strsql = strsql & " tblclientuccdetail@ cmldlink"
            strsql = strsql & " where Accountaddressdetail.Oowncode = LDFIBS.OOWNCODE"
            strsql = strsql & " and Accountaddressdetail.Code = LDFIBS.CODE"
            strsql = strsql & " and Accountaddressdetail.Firmnumber = LDFIBS.FIRMNUMBER"
            strsql = strsql & " and LDFIBS.OOWNCODE = accountemaildetail.oowncode"
            strsql = strsql & " and LDFIBS.CODE = accountemaildetail.code"
            strsql = strsql & " and LDFIBS.FIRMNUMBER = accountemaildetail.firmnumber"
            strsql = strsql & " and LDFIBS.CODE = tblclientuccdetail.cinternalcode"
            strsql = strsql & " and LDFIBS.FIRMNUMBER = tblclientuccdetail.cfirmnumber"
            strsql = strsql & " and LDFIBS.OOWNCODE = tblclientuccdetail.cclientcode"
            strsql = strsql & " and LDFIBS.OOWNCODE = Accountgensplit.Oowncode"
            strsql = strsql & " and LDFIBS.CODE = Accountgensplit.Code"
            strsql = strsql & " and LDFIBS.FIRMNUMBER = Accountgensplit.Firmnumber "
            ' Same filter shape as the first branch, applied to fibsacct and Pangir.
            If RadioGroup1.SelectedIndex = 0 Then
                If strPan <> "" Or cTxtPanNumber.Text <> "" Then
                    If ChkImportFile.CheckState = CheckState.Checked Then
                        strsql = strsql & " and Accountaddressdetail.Pangir in (" & strPan & ") "
                    Else
                        strsql = strsql & " and Accountaddressdetail.Pangir = '" & SqlText(cTxtPanNumber.Text) & "' "
                    End If
                End If
            ElseIf RadioGroup1.SelectedIndex = 1 Then
                If strPanName <> "" Or strName <> "" Then
                    If ChkImportFile.CheckState = CheckState.Checked Then
                        strsql = strsql & " and trim(ldfibs.fibsacct) in (" & strPanName & ")"
                    Else
                        strsql = strsql & " and (upper(ldfibs.fibsacct) LIKE '%" & SqlText(ClientDataString(0).Substring(0, 1)) & "%' or "
                        strsql = strsql & " upper(SUBSTR(ldfibs.fibsacct,0,INSTR(ldfibs.fibsacct,' ',1,1))) LIKE '%" & SqlText(ClientDataString(0).Substring(0, 1)) & "%' or"
                        For name As Integer = 1 To ClientDataString.Length - 1
                            If ClientDataString(name) <> "" Then
                                strsql = strsql & " upper(SUBSTR(ldfibs.fibsacct, INSTR(ldfibs.fibsacct,' ',1," & name & ")+1 ,INSTR(ldfibs.fibsacct,' ',1," & name + 1 & ")-INSTR(ldfibs.fibsacct,' ',1," & name & ")-1)) LIKE '%" & SqlText(ClientDataString(name).Substring(0, 1)) & "%' or"
                            End If
                        Next
                        strsql = strsql.Substring(0, strsql.Length - 2) & ")"
                    End If
                End If
            ElseIf RadioGroup1.SelectedIndex = 2 Then
                If strPanName <> "" Or strPan <> "" Or strName <> "" Or cTxtPanNumber.Text <> "" Then
                    If ChkImportFile.CheckState = CheckState.Checked Then
                        strsql = strsql & " and trim(ldfibs.fibsacct) in (" & strPanName & ")"
                        strsql = strsql & " and Accountaddressdetail.Pangir in (" & strPan & ") "
                    Else
                        ' LIKE without added wildcards behaves as equality unless the typed name
                        ' itself holds % or _.
                        strsql = strsql & " and trim(ldfibs.fibsacct) like ('" & SqlText(strName) & "')"
                        strsql = strsql & " and Accountaddressdetail.Pangir = '" & SqlText(cTxtPanNumber.Text) & "' "
                    End If
                End If
            End If

            ' The wait form is shown before the query runs and hidden on each way out: no rows,
            ' success, or the exception handler.
            WaitForm.Instance("Loading...", Me) = True
            DtblList = GetDataTable(strsql)
            ' With no rows, the grid is unbound so earlier results don't stay on screen.
            If DtblList.Rows.Count = 0 Then
                WaitForm.Instance("Loading...", Nothing) = False
                XtraMessageBox.Show("No Data Found ")
                grConSearchName.DataSource = Nothing
                Exit Sub
            Else
                grConSearchName.DataSource = DtblList
                ' Widths are set by position and rely on the SELECT column order. There are 26
                ' columns, so index 25, the modified date, keeps the grid's default width.
                grVwSearchName.Columns(0).Width = 150
                grVwSearchName.Columns(1).Width = 230
                grVwSearchName.Columns(2).Width = 150
                grVwSearchName.Columns(3).Width = 150
                grVwSearchName.Columns(4).Width = 150
                grVwSearchName.Columns(5).Width = 150
                grVwSearchName.Columns(6).Width = 150
                grVwSearchName.Columns(7).Width = 150
                grVwSearchName.Columns(8).Width = 150
                grVwSearchName.Columns(9).Width = 150
                grVwSearchName.Columns(10).Width = 150
                grVwSearchName.Columns(11).Width = 150
                grVwSearchName.Columns(12).Width = 150
                grVwSearchName.Columns(13).Width = 150
                grVwSearchName.Columns(14).Width = 150
                grVwSearchName.Columns(15).Width = 150
                grVwSearchName.Columns(16).Width = 150
                grVwSearchName.Columns(17).Width = 150
                grVwSearchName.Columns(18).Width = 150
                grVwSearchName.Columns(19).Width = 150
                grVwSearchName.Columns(20).Width = 150
                grVwSearchName.Columns(21).Width = 150
                grVwSearchName.Columns(22).Width = 150
                grVwSearchName.Columns(23).Width = 150
                grVwSearchName.Columns(24).Width = 150
                WaitForm.Instance("Loading...", Nothing) = False
            End If
        Catch ex As Exception
            ' Hides the wait form first, then passes the exception to CatchOperations.
            WaitForm.Instance("Loading...", Nothing) = False
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each mode enables only the boxes it needs. Modes 0 and 1 also clear their box, while mode 2
    ''' keeps both texts. The search handler reads these same indexes.
    ''' </summary>
    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        If RadioGroup1.SelectedIndex = 0 Then
            cTxtPanNumber.Enabled = True
            cTxtPanNumber.Text = ""
            cTxtPanNumber.Focus()
            cTxtClientName.Enabled = False
        ElseIf RadioGroup1.SelectedIndex = 1 Then
            cTxtPanNumber.Enabled = False
            cTxtClientName.Enabled = True
            cTxtClientName.Text = ""
            cTxtClientName.Focus()
        ElseIf RadioGroup1.SelectedIndex = 2 Then
            cTxtPanNumber.Enabled = True
            cTxtClientName.Enabled = True
            cTxtPanNumber.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner and disables the name box, as mode 0 does. The toolbar
    ''' is then built into BarManager1 and Bar1 from the two option strings.
    ''' </summary>
    Private Sub FrmDalvezoBulkSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        cTxtClientName.Enabled = False
        Dim mToolbarOptions As New ArrayList
        mToolbarOptions.Add("Ex&cel$0")
        mToolbarOptions.Add("E&xit$1")
        moldToolBar.LD_ToolBar(Me, BarManager1, Bar1, mToolbarOptions)
    End Sub

    ''' <summary>
    ''' Matches bar items by the names Excel and Exit. The Excel item hands the grid view to
    ''' FrmSpreadSheet.ShowDocument; Exit asks first, re-enables five frmMenu entries and closes the
    ''' form.
    ''' </summary>
    Private Sub BarManager1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarManager1.ItemClick
        If e.Item.Name = "Excel" Then
            FrmSpreadSheet.ShowDocument(grVwSearchName, Me, True, Nothing, Nothing, False, False, False)
        ElseIf e.Item.Name = "Exit" Then
            If XtraMessageBox.Show("Do you want to Exit.", "Exit", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuDalvezoBulkSearch.Enabled = True
                End With
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any edit of the name box unchecks the import option, so the next search uses the typed input
    ''' instead of a file.
    ''' </summary>
    Private Sub cTxtClientName_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles cTxtClientName.EditValueChanging
        ChkImportFile.CheckState = CheckState.Unchecked
    End Sub
End Class
