' Maintains a grid of a client's bank accounts (grvwldbankdetails) inside a user control, using
' DevExpress lookup editors and grid events. SetRepoGridLookupEdit loads each lookup editor from a
' database query and binds it to its grid column. The "Repoleldbankname" load also keeps its rows
' in moDatatTable, so the CBANKNAME step of FocusedColumnChanged depends on that load having run
' first. When focus leaves a column, the code derives values for the focused row: bank code, IFSC
' code from the MICR code, and default payment mode. It also appends a new row and checks for
' duplicate accounts, both in the database and among the grid's own rows. Client context (current
' client number, mCucat, oneditclick, client name) is read from frmClmastModification. Option
' Compare Text makes every = and <> on strings in this file case-insensitive.
Option Compare Text

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Graphics
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data.Common
Imports DevExpress.XtraGrid.Columns
Imports System.Math
Imports DevExpress.XtraGrid.Views.Grid

Public Class usrBankDetails
    ''' <summary>
    ''' Used only by GetIFCICode, whose GetRecord call runs a query that returns one value.
    ''' </summary>
    Dim movalidate As New clsValidate
    ''' <summary>
    ''' Holds the rows (CBANKNAME, CBANKCODE) from the most recent bank-name load; column index 1 is
    ''' the bank code that FocusedColumnChanged copies into the grid. Each bank-name load replaces
    ''' it, and a failed query sets it to Nothing.
    ''' </summary>
    Dim moDatatTable As DataTable = New DataTable
    ''' <summary>
    ''' Repositoryname picks which editor to load; because of Option Compare Text it matches
    ''' case-insensitively, and an unknown name does nothing. Each case queries through LD_DataTable
    ''' with the global credentials and binds the editor only when at least one row returns, so an
    ''' empty or failed query leaves the editor and column as they were. Errors go to
    ''' CatchOperations.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, _
                                     ByRef lccalledfromMultifirm As String)

        Dim lcQuery As String = "", lcErrStr As String = "", lcFilterstring As String = ""
        Dim liRow As Integer = 0
        Dim loDatatTable As DataTable

        Try
            Select Case Repositoryname

                Case "Repoleldbankname"
                    lcQuery = ""
                    ' The SQL truncates the account name to 30 characters, and that truncated name
                    ' serves as both display and value. The grid cell therefore stores the name,
                    ' and the code is recovered later from moDatatTable. Doubling single quotes
                    ' keeps a firm code such as A'B inside the literal as A''B.
                    lcQuery = lcQuery & "SELECT substr(LDBO.BANKACCTS.FIBSACCT,1,30) AS ""CBANKNAME"" ,LDBO.BANKACCTS.OOWNCODE AS ""CBANKCODE"" FROM LDBO.BANKACCTS@CMLDLINK "
                    lcQuery = lcQuery & "WHERE LDBO.BANKACCTS.FIRMNUMBER ='" + Replace(lcfirmcode, "'", "''") + "'"
                    lcQuery = lcQuery & "Order by LDBO.BANKACCTS.FIBSACCT"

                    ' Stored in the field rather than a local, so the CBANKNAME column step can
                    ' search the same rows the editor shows.
                    moDatatTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If Not moDatatTable Is Nothing Then
                        If moDatatTable.Rows.Count > 0 Then
                            With Repoleldbankname
                                .DataSource = Nothing
                                .DataSource = moDatatTable.DefaultView
                                .DisplayMember = "CBANKNAME"
                                .ValueMember = "CBANKNAME"
                                .AutoHeight = False
                                .NullText = " "
                                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With
                            grvwldbankdetails.Columns("CBANKNAME").ColumnEdit = Repoleldbankname
                        End If

                    End If
                    loDatatTable = Nothing
                Case "Repoleldbankactype"
                    loDatatTable = Nothing
                    lcQuery = ""
                    ' A fixed three-row list built from dual: the editor shows SAVINGS, CURRENT or
                    ' OTHERS while the cell stores 1, 2 or 3.
                    lcQuery = lcQuery & "Select 'SAVINGS' as ""ACTYPE"" ,1 AS NBANKACCOUNTTYPE from dual union all " & _
                                       " Select 'CURRENT' as ""ACTYPE"" , 2 AS NBANKACCOUNTTYPE from dual union all" & _
                                       " Select 'OTHERS' as ""ACTYPE"" , 3 AS NBANKACCOUNTTYPE from dual"

                    loDatatTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If Not loDatatTable Is Nothing Then
                        If loDatatTable.Rows.Count > 0 Then

                            With Repoleldbankactype
                                .DataSource = loDatatTable.DefaultView
                                .DisplayMember = "ACTYPE"
                                .ValueMember = "NBANKACCOUNTTYPE"
                                .AutoHeight = True
                                .NullText = " "
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With
                            grvwldbankdetails.Columns("NBANKACCOUNTTYPE").ColumnEdit = Repoleldbankactype
                        End If
                    End If
                    loDatatTable = Nothing
                Case "Repoleldproddesc"
                    loDatatTable = Nothing
                    lcQuery = ""
                    ' Products are filtered by the same firm code, with NPRODUCTCODE as the stored
                    ' value.
                    lcQuery = lcQuery & "Select ldbo.tblproductinformation.cproductdescription as ""CPRODUCTDESCRIPTION"",ldbo.tblproductinformation.nproductcode as ""NPRODUCTCODE"" "
                    lcQuery = lcQuery & "from ldbo.tblproductinformation@cmldlink WHERE ldbo.tblproductinformation.CFIRMNUMBER = '" & Replace(lcfirmcode, "'", "''") & "' "

                    loDatatTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If Not loDatatTable Is Nothing Then
                        If loDatatTable.Rows.Count > 0 Then

                            With Repoleldproddesc
                                .DataSource = loDatatTable.DefaultView
                                .DisplayMember = "CPRODUCTDESCRIPTION"
                                .ValueMember = "NPRODUCTCODE"
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwldbankdetails.Columns("NPRODUCTCODE").ColumnEdit = Repoleldproddesc
                        End If
                    End If
                    loDatatTable = Nothing

                Case "Repoleldbankdefaultmode"
                    ' Set before the query, so the blank null text applies even when no rows come
                    ' back.
                    Repoleldbankdefaultmode.NullText = " "
                    loDatatTable = Nothing
                    lcQuery = ""
                    ' Six fixed modes whose display and value are the same text, so the cell holds
                    ' strings such as "NEFT", which FocusedColumnChanged and the validating
                    ' handler also write directly.
                    lcQuery = lcQuery & "Select 'Cheque' as ""CDEFAULTMODE"" from dual " & _
                                        "union all select 'Transfer' as ""CDEFAULTMODE"" from dual union all " & _
                                        "select 'RTGS' as ""CDEFAULTMODE"" from dual "
                    lcQuery = lcQuery & "union all select 'NEFT' as ""CDEFAULTMODE"" from dual " & _
                                        "union all select 'DD' as ""CDEFAULTMODE"" from dual union all " & _
                                        "select 'PGP' as ""CDEFAULTMODE"" from dual "

                    loDatatTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If Not loDatatTable Is Nothing Then
                        If loDatatTable.Rows.Count > 0 Then

                            With Repoleldbankdefaultmode
                                .DisplayMember = "CDEFAULTMODE"
                                .ValueMember = "CDEFAULTMODE"
                                .DataSource = loDatatTable.DefaultView

                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .ShowPopupShadow = False
                                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                            End With
                            grvwldbankdetails.Columns("CDEFAULTMODE").ColumnEdit = Repoleldbankdefaultmode
                        End If
                    End If
                    loDatatTable = Nothing
            End Select

        Catch ex As Exception
            ' Any exception from a query or a binding is reported against this control.
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens FrmCommonBrowse modally over the bank master and writes the whole returned string,
    ''' trimmed, into CBANKMICRCODE of the focused row. An empty return leaves the cell unchanged.
    ''' The function returns no value; callers read the cell afterwards.
    ''' </summary>
    Private Function GetMICRCode()
        Try
            Dim lcQR As String, lcStrRet() As String
            Dim loBrowse As New FrmCommonBrowse
            lcQR = ""
            ' Grouping by all three columns collapses repeated MICR, name and IFSC combinations
            ' into one browse row.
            lcQR = " select cdpbankmicrcode as ""BankMICRCode"",cdpbankname as ""Bank Name"" , cdpbranch as ""IFSC Code"" from dpcdsl.tblbankmaster@cmcdsllink group by cdpbankmicrcode,cdpbankname,cdpbranch"

            loBrowse.pcBrowFormCap = "Browse:MICR Code"
            loBrowse.Width = 100
            loBrowse.pcBrowQuery = lcQR
            loBrowse.mbmultivalue = 1

            ' Manual start position is required for the Location assignment to take effect under
            ' WinForms.
            loBrowse.StartPosition = FormStartPosition.Manual
            loBrowse.Location = New Point(100, 200)
            loBrowse.ShowDialog(Me)
            lcStrRet = Split(loBrowse.pcBrowRetString, ",")
            If loBrowse.pcBrowRetString <> "" Then
                grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKMICRCODE", loBrowse.pcBrowRetString.ToString.Trim)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Returns the cdpbranch value of the bank-master row whose trimmed MICR equals the trimmed
    ''' argument, as fetched by clsValidate.GetRecord. The result starts as a single space, so if an
    ''' exception is caught, the caller receives " ".
    ''' </summary>
    Private Function GetIFCICode(ByVal lcbankmicr As String) As String
        Try
            GetIFCICode = " "
            Dim lcQuery As String = ""
            lcQuery = ""
            lcQuery = lcQuery & "Select tblbankmaster.cdpbranch " & _
                                                    "from dpcdsl.tblbankmaster@cmcdsllink " & _
                                                    "where trim(tblbankmaster.cdpbankmicrcode)='" & Replace(Trim(lcbankmicr), "'", "''") & "' "

            Dim lcBranch As String = movalidate.GetRecord(lcQuery)
            GetIFCICode = lcBranch
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' On F2, shows the MICR picker and then reads the focused row's MICR cell, whether or not the
    ''' user picked anything. That value is used to fill CIFSCCODE, so cancelling re-derives IFSC
    ''' from the existing MICR.
    ''' </summary>
    Private Sub repotxtmicrcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repotxtmicrcode.KeyDown
        If e.KeyCode = Keys.F2 Then
            Dim lcCode As String
            GetMICRCode()
            Dim liRHandle As Integer = grvwldbankdetails.FocusedRowHandle
            lcCode = grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKMICRCODE").ToString.Trim
            grvwldbankdetails.SetRowCellValue(liRHandle, "CIFSCCODE", GetIFCICode(lcCode))
        End If
    End Sub

    ''' <summary>
    ''' Fills defaults for blank cells of the focused row whenever the bank-name editor validates:
    ''' product "0", mode "Cheque", and "N" for CPOAGIVEN and CWMSFIELD. Cells that already hold a
    ''' value are left alone.
    ''' </summary>
    Private Sub Repoleldbankname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Repoleldbankname.Validating
        Dim liRHandle As Integer = grvwldbankdetails.FocusedRowHandle
        If grvwldbankdetails.GetRowCellValue(liRHandle, "NPRODUCTCODE").ToString.Trim = "" Then
            grvwldbankdetails.SetRowCellValue(liRHandle, "NPRODUCTCODE", "0")
        End If
        If grvwldbankdetails.GetRowCellValue(liRHandle, "CDEFAULTMODE").ToString.Trim = "" Then
            grvwldbankdetails.SetRowCellValue(liRHandle, "CDEFAULTMODE", "Cheque")
        End If

        If grvwldbankdetails.GetRowCellValue(liRHandle, "CPOAGIVEN").ToString.Trim = "" Then
            grvwldbankdetails.SetRowCellValue(liRHandle, "CPOAGIVEN", "N")
        End If
        If grvwldbankdetails.GetRowCellValue(liRHandle, "CWMSFIELD").ToString.Trim = "" Then
            grvwldbankdetails.SetRowCellValue(liRHandle, "CWMSFIELD", "N")
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless the query fails or another client has a record with the same trimmed bank
    ''' name and exact account number and the first returned row has status ACTIVE. Only that first row's status is
    ''' read, and any other lcoption returns True.
    ''' </summary>
    Function checkDuplicateRecord(ByVal lcoption As String, ByVal str1 As String, ByVal str2 As String) As Boolean
        ' Starts as True, so the function reports "no duplicate" unless one of the branches below
        ' sets False.
        checkDuplicateRecord = True
        Dim lcQuery As String = ""
        Dim lcQuery1 As String = ""
        Dim moValidate1 As New clsValidate
        Dim loDatatTable As DataTable
        Dim liSno As Integer = 0
        Dim lcErrStr As String = ""

        loDatatTable = New DataTable
        Select Case lcoption
            Case "DuplicateBank" 'for duplicacy of Bank entry
                lcQuery = ""
                lcQuery1 = ""
                ' Joins bank details to cost info on the common client number and excludes the
                ' client currently being edited, taken from frmClmastModification. Only the stored
                ' bank name is trimmed in SQL, so callers pass an already trimmed str1.
                lcQuery = " select tblldclcostinfo.cstatus as CSTATUS from tblldclbankdetails  , tblldclcostinfo "
                lcQuery = lcQuery & " where tblldclbankdetails.ncommonclientnumber = tblldclcostinfo.ncommonclientnumber and "
                lcQuery = lcQuery & " trim(cbankname) ='" & Replace(str1, "'", "''") & "' and cbankaccountnumber = '" & Replace(str2, "'", "''") & "' and tblldclbankdetails.ncommonclientnumber <> '" & frmClmastModification.CurrentCommonClientNumber & "'"

                loDatatTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                ' A Nothing table means the query failed. The error text is shown and False is
                ' returned, so the caller clears the account number exactly as it does for a real
                ' duplicate.
                If loDatatTable Is Nothing Then
                    XtraMessageBox.Show(lcErrStr, "ZENSATRO - Duplicate Entry")
                    checkDuplicateRecord = False
                    Exit Function
                End If
                liSno = loDatatTable.Rows.Count
                If liSno > 0 Then
                    ' Example: if the first row has status "Closed" and a later one "Active", no
                    ' message is shown and True is returned.
                    If loDatatTable.Rows(0)("CSTATUS").ToString.Trim.ToUpper = "ACTIVE" Then
                        XtraMessageBox.Show("Record allready exist for Bank Name : " & str1 & " AND Bank Ac NUmber : " & str2 & "", "ZENSATRO - Duplicate Entry")
                        checkDuplicateRecord = False
                        Exit Function
                    End If
                End If

        End Select
    End Function
    ''' <summary>
    ''' Reacts to the column the user just left (PrevFocusedColumn), always on the focused row.
    ''' Negative handles, such as the new-item or group rows, are skipped. Exceptions go to
    ''' CatchOperations.
    ''' </summary>
    Private Sub grvwldbankdetails_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldbankdetails.FocusedColumnChanged

        Try
            If grvwldbankdetails.FocusedRowHandle < 0 Then Exit Sub
            Dim liRHandle As Integer = grvwldbankdetails.FocusedRowHandle
            Select Case e.PrevFocusedColumn.FieldName
                Case "CWMSFIELD"

                    ' Leaving the last field of a row that has a bank name appends a row.
                    ' AddNewRow is called late-bound on sender, the view raising the event. The
                    ' row is then committed, focus moves to the last row index, and that row's
                    ' ROWID is set to "0".
                    If grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKNAME").ToString.Trim <> "" Then
                        sender.AddNewRow()
                        grvwldbankdetails.UpdateCurrentRow()
                        grvwldbankdetails.FocusedRowHandle = grvwldbankdetails.RowCount - 1
                        liRHandle = grvwldbankdetails.RowCount - 1

                        grvwldbankdetails.SetRowCellValue(liRHandle, "ROWID", "0")
                    End If

                Case "CBANKNAME"
                    Dim rowfilter As DataRow()

                    ' Quotes in the name are doubled for the DataTable filter syntax. The first
                    ' match's column 1 becomes CBANKCODE, and with no match the old bank code
                    ' stays.
                    rowfilter = moDatatTable.Select("CBANKNAME ='" + Replace(Convert.ToString(grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKNAME")), "'", "''") + "'")
                    If rowfilter.Length > 0 Then

                        grvwldbankdetails.SetRowCellValue(liRHandle, "CBANKCODE", rowfilter(0)(1).ToString())


                    End If

                    ' Under company setting "0035", the mode rule is: three fixed bank codes give
                    ' "Transfer"; any other code gives "NEFT" when IFSC is non-blank, otherwise
                    ' "Cheque". Example: code "251" gives Transfer; another code with a filled
                    ' IFSC gives NEFT. The same rule is repeated for CBANKMICRCODE and CIFSCCODE,
                    ' so any change must be made in all three places.
                    If gCompanyinfo(16) = "0035" Then
                        If grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKCODE").ToString.Trim = "UTI" Or _
                            grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKCODE").ToString.Trim = "251" Or grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKCODE").ToString.Trim = "HDFC" Then
                            grvwldbankdetails.SetRowCellValue(liRHandle, "CDEFAULTMODE", "Transfer")
                        Else
                            If grvwldbankdetails.GetRowCellValue(liRHandle, "CIFSCCODE").ToString.Trim <> "" Then
                                grvwldbankdetails.SetRowCellValue(liRHandle, "CDEFAULTMODE", "NEFT")
                            Else
                                grvwldbankdetails.SetRowCellValue(liRHandle, "CDEFAULTMODE", "Cheque")
                            End If
                        End If
                        ' This branch also copies the client name from the parent form into
                        ' CRTGSNAME and forces CPOAGIVEN to "N".
                        grvwldbankdetails.SetRowCellValue(liRHandle, "CRTGSNAME", frmClmastModification.ctxtClientName.Text.Trim)
                        grvwldbankdetails.SetRowCellValue(liRHandle, "CPOAGIVEN", "N")
                    End If

                Case "CBANKACCOUNTNUMBER"

                    ' Checks the database first; on a duplicate or a failed query only the account
                    ' number is cleared.
                    If gCompanyinfo(16) = "0035" Then
                        If checkDuplicateRecord("DuplicateBank", grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKNAME").ToString.Trim, _
                                      grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKACCOUNTNUMBER").ToString.Trim) = False Then
                            grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKACCOUNTNUMBER", "")
                            Exit Sub
                        Else

                            ' The focused row always matches itself, so count reaches 2 only when
                            ' another grid row has the same name and account. Comparisons ignore
                            ' case, so "abc" matches "ABC". The scan stops at the second match,
                            ' then clears both name and account on the focused row.
                            Dim iloop, count As Integer
                            For iloop = 0 To grvwldbankdetails.RowCount - 1
                                If grvwldbankdetails.GetRowCellValue(iloop, "CBANKNAME").ToString.Trim = grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKNAME").ToString.Trim And _
                                    grvwldbankdetails.GetRowCellValue(iloop, "CBANKACCOUNTNUMBER").ToString.Trim = grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKACCOUNTNUMBER").ToString.Trim Then
                                    count += 1
                                End If
                                If count >= 2 Then
                                    XtraMessageBox.Show("Record allready exist for Bank Name : " & grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKNAME").ToString.Trim & " AND Bank Account Number : " & grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKACCOUNTNUMBER").ToString.Trim & "", "ZENSATRO - Duplicate Entry")
                                    grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKNAME", "")
                                    grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKACCOUNTNUMBER", "")
                                    Exit Sub
                                End If
                            Next iloop
                        End If
                    End If

                Case "CBANKMICRCODE"
                    ' IFSC is looked up from the MICR only when IFSC is blank, so an IFSC the user
                    ' typed is kept.
                    If Not (IsDBNull(grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKMICRCODE"))) Then
                        If grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CIFSCCODE").ToString.Trim = "" Or grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CIFSCCODE").ToString.Trim Is Nothing Then
                            grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CIFSCCODE", GetIFCICode(Trim(grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKMICRCODE"))))
                        End If
                    End If
                    ' Runs after the lookup above, so a freshly fetched IFSC already switches the
                    ' mode to "NEFT".
                    If gCompanyinfo(16) = "0035" Then
                        If grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKCODE").ToString.Trim = "UTI" Or _
                            grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKCODE").ToString.Trim = "251" Or grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CBANKCODE").ToString.Trim = "HDFC" Then
                            grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CDEFAULTMODE", "Transfer")
                        Else
                            If grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CIFSCCODE").ToString.Trim <> "" Then
                                grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CDEFAULTMODE", "NEFT")
                            Else
                                grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "CDEFAULTMODE", "Cheque")
                            End If
                        End If
                    End If

                Case "CIFSCCODE"
                    If gCompanyinfo(16) = "0035" Then
                        If grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKCODE").ToString.Trim = "UTI" Or _
                           grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKCODE").ToString.Trim = "251" Or grvwldbankdetails.GetRowCellValue(liRHandle, "CBANKCODE").ToString.Trim = "HDFC" Then
                            grvwldbankdetails.SetRowCellValue(liRHandle, "CDEFAULTMODE", "Transfer")
                        Else
                            If grvwldbankdetails.GetRowCellValue(liRHandle, "CIFSCCODE").ToString.Trim <> "" Then
                                grvwldbankdetails.SetRowCellValue(liRHandle, "CDEFAULTMODE", "NEFT")
                            Else
                                grvwldbankdetails.SetRowCellValue(liRHandle, "CDEFAULTMODE", "Cheque")
                            End If
                        End If
                    End If

                ' Leaving CPOAGIVEN under "0035" makes that column read-only for every row and
                ' resets this row to "N".
                Case "CPOAGIVEN"
                    If gCompanyinfo(16) = "0035" Then
                        grvwldbankdetails.Columns("CPOAGIVEN").OptionsColumn.AllowEdit = False
                        grvwldbankdetails.SetRowCellValue(liRHandle, "CPOAGIVEN", "N")
                    End If
            End Select

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks setting a default-bank flag when any row already holds "Y". An empty mCucat skips the
    ''' check entirely.
    ''' </summary>
    Private Sub repochkld_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles repochkld.EditValueChanging

        Dim liRHandle As Integer, liIndex, liCount As Integer, lcErrString As String

        If frmClmastModification.mCucat = "" Then Exit Sub

        ' Object.Equals is not affected by Option Compare Text, so only an exact "N" bypasses the
        ' check.
        If e.NewValue.Equals("N") Then
            Exit Sub
        End If
        ' Also counts the row being edited, which still holds its old value during
        ' EditValueChanging; compared case-insensitively, so "y" counts too.
        For liIndex = 0 To grvwldbankdetails.RowCount - 1
            If grvwldbankdetails.GetRowCellValue(liIndex, "CDEFAULTFLAG").ToString.Trim = "Y" Then
                liCount = 1
            End If
        Next
        If liCount > 0 Then

            lcErrString = String.Empty
            lcErrString = "Only one default Bank allowed ."
            XtraMessageBox.Show(lcErrString, "ZENSATRO Validation")
            e.Cancel = True
        End If

    End Sub

   
    ''' <summary>
    ''' For HO logins, the layout group is editable only when mCucat is "U" and the parent's edit
    ''' mode is on. Other login types keep the Enabled state set at design time.
    ''' </summary>
    Private Sub usrBankDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If gLoginType = LoginType.HO Then

            If frmClmastModification.mCucat = "U" And frmClmastModification.oneditclick = True Then
                LayoutControlGroup1.Enabled = True

            Else
                LayoutControlGroup1.Enabled = False
            End If
        End If
    End Sub

   
End Class
