' Drives the KRA director grid on lousrOtherDetails2 for the client being modified: one routine
' attaches dropdown editors to its columns, and the other loads and binds the director rows.
' showkradirectotdetails picks its source table from the login type and client category and caches
' the rows in mokradirectorsdatatable. It then binds them to grConkradirector and calls setkragrid
' and setlookupkra. SetRepoGridLookupEdit is keyed by a repository name string and fills each
' editor either from a query run through LD_DataTable or from a fixed item list. Because Option
' Compare Text is set, the string comparisons below ignore case, including the Select Case on the
' repository name and the login-type and category tests.
Option Compare Text

Imports WindowsApplication1.generalmodule
Imports WindowsApplication1.ModMasterGeneral
Imports WindowsApplication1.ModDataCall
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Repository
Imports System
Imports System.Web.Services.Protocols
Imports WindowsApplication1.generalmodule.gSearchType
Imports DevExpress.LookAndFeel

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only Repositoryname steers the work; lcfirmcode and lccalledfromMultifirm are not read. The
    ''' three GridLookUpEdit items are created new on each call, so a repeated call replaces the
    ''' column's editor with a fresh one bound to a freshly queried table. A name matching no Case
    ''' falls through and changes nothing.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim lcsql, lcerrmsg As String
        Dim lcfirm As String
        lcsql = ""
        lcerrmsg = ""
        lcfirm = ""
        Dim llOk As Integer = 0
        Dim lodata As DataTable
        Dim repoleresistakra As New RepositoryItemGridLookUpEdit
        Dim repolegnederkra As New RepositoryItemGridLookUpEdit
        Dim repolemaritalstakra As New RepositoryItemGridLookUpEdit
        Try
            ' Case labels match regardless of letter case, so "RepoKraHolder" selects the same
            ' branch as "repokraholder".
            Select Case Repositoryname
                Case "repoleresistakra"
                    lcsql = ""
                    ' Both columns are trimmed, so padded codes in the table still match trimmed
                    ' CRESIDENTIALSTATUS values that the director query returns.
                    lcsql = "SELECT TRIM(CRESDSTATUSDESC) AS ""ResidentialStatus"",TRIM(CRESDSTATUSCODE) AS ""CRESIDENTIALSTATUS"" FROM TBLCCMKRARESIDENCESTATUS "

                    ' Any error text LD_DataTable writes to lcerrmsg is not examined here. A
                    ' Nothing or empty result skips the With block and leaves the column's current
                    ' editor in place.
                    lodata = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                    If lodata IsNot Nothing Then
                        If lodata.Rows.Count > 0 Then
                            With repoleresistakra
                                .DataSource = Nothing
                                .DataSource = lodata.DefaultView
                                .DisplayMember = "ResidentialStatus"
                                .ValueMember = "CRESIDENTIALSTATUS"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                ' Space closes the popup. HideTextEditor removes the typing box so
                                ' a value can only be picked from the list, and an empty NullText
                                ' shows null cells as blank.
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' The column is found by field name, so this mapping survives column
                            ' reordering, unlike the holder and transaction cases below.
                            lousrOtherDetails2.grvwkradirector.Columns("CRESIDENTIALSTATUS").ColumnEdit = repoleresistakra
                        End If
                    End If
                    lodata = Nothing
                Case "repokraholder"
                    ' repolekraholder is not local, so its items are cleared first; without the
                    ' Clear, each call would append another "1" entry.
                    With repolekraholder
                        .Items.Clear()
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", "1", 0)})
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    ' Attached by position, so it relies on the holder column being first in
                    ' grvwkradirector; moving columns would put this editor on the wrong one.
                    lousrOtherDetails2.grvwkradirector.Columns(0).ColumnEdit = repolekraholder
                Case "repokratrans"
                    With repolekratrans
                        .Items.Clear()
                        ' Offers transaction values 1 through 12, each item's value equal to its
                        ' caption; the third argument of each item is an image index.
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", "1", 0),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2", "2", 1),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3", "3", 3),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("4", "4", 0),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("5", "5", 1),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("6", "6", 3),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("7", "7", 0),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("8", "8", 1),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("9", "9", 3),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("10", "10", 0),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("11", "11", 1),
                                                      New DevExpress.XtraEditors.Controls.ImageComboBoxItem("12", "12", 3)})
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    ' Attached by position 1, so this assumes the transaction column directly
                    ' follows the holder column.
                    lousrOtherDetails2.grvwkradirector.Columns(1).ColumnEdit = repolekratrans
                Case "repolegnederkra"
                    lcsql = ""
                    ' Builds a fixed two-row list from Oracle's DUAL table: Male stores M and
                    ' Female stores F in CGENDER.
                    lcsql += "Select 'Male' as ""CGENDERNAME"" , 'M' as ""CGENDER"" from dual "
                    lcsql += " Union All Select 'Female' as ""CGENDERNAME"" , 'F' as ""CGENDER""  from dual "

                    lodata = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                    If lodata IsNot Nothing Then
                        If lodata.Rows.Count > 0 Then
                            With repolegnederkra
                                .DataSource = Nothing
                                .DataSource = lodata.DefaultView
                                .DisplayMember = "CGENDERNAME"
                                .ValueMember = "CGENDER"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            lousrOtherDetails2.grvwkradirector.Columns("CGENDER").ColumnEdit = repolegnederkra
                        End If
                    End If
                    lodata = Nothing
                ' Uses the same pattern as gender: a two-row DUAL list where Married stores M and
                ' Single stores S.
                Case "repolemaritalstakra"
                    lcsql = ""
                    lcsql += "Select 'Married' as ""Maritalstatus"" , 'M' as ""CMARITIALSTATUS"" from dual "
                    ' A UNION ALL takes its column names from the first SELECT, so the differently
                    ' cased alias in this branch has no effect. DisplayMember must keep matching
                    ' "Maritalstatus" from the first branch.
                    lcsql += " Union All Select 'Single' as ""MaritalStatus"" , 'S' as ""CMARITIALSTATUS""  from dual"

                    lodata = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                    If lodata IsNot Nothing Then
                        If lodata.Rows.Count > 0 Then
                            With repolemaritalstakra
                                .DataSource = Nothing
                                .DataSource = lodata.DefaultView
                                .DisplayMember = "Maritalstatus"
                                .ValueMember = "CMARITIALSTATUS"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            lousrOtherDetails2.grvwkradirector.Columns("CMARITIALSTATUS").ColumnEdit = repolemaritalstakra
                        End If
                    End If
                    lodata = Nothing


            End Select


        Catch ex As Exception
            ' Exceptions are handed to CatchOperations instead of reaching the caller. Any editor
            ' already attached before the failure stays attached.
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the KRA additional-detail rows for CurrentCommonClientNumber, ordered by holder then
    ''' transaction. It queries only while mokradirectorsdatatable is Nothing; later calls rebind
    ''' the cached table, so edits in it persist. Fresh data for another client needs the field
    ''' reset to Nothing first.
    ''' </summary>
    Private Sub showkradirectotdetails()
        Dim lcSql, lcerrmsg As String
        Try
            lcSql = ""
            lcerrmsg = ""

            ' A Branch login on a category "I" client reads the main detail table by client number
            ' alone. Every other case reads tblccmkracladdtdetupdated, filtered also by
            ' CurrentTransNumber.
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then

                lcSql = ""
                lcSql &= "SELECT TBLCCMKRACLADDTDET.NHOLDER AS ""NHOLDER"",TBLCCMKRACLADDTDET.NTRANSACTION AS ""NTRANSACTION"", "
                lcSql &= "TBLCCMKRACLADDTDET.CUPDATECODE AS ""CUPDATECODE"",TBLCCMKRACLADDTDET.CDINUID AS ""CDINUID"", TBLCCMKRACLADDTDET.CEIDNUMBER AS ""CEIDNUMBER"" ,"
                lcSql &= "TBLCCMKRACLADDTDET.CADDITIONALPAN AS ""CADDITIONALPAN"",TBLCCMKRACLADDTDET.CADDITIONALNAME AS ""CADDITIONALNAME"", "
                lcSql &= "TBLCCMKRARELATIONSHIP.CRELATIONSHIPDESC AS ""CRELATIONSHIPDESC"", trim(TBLCCMKRAPEPSTATUS.CPEPSTATUSDESC) AS ""CPEPSTATUSDESC"", "
                lcSql &= "TBLCCMKRACLADDTDET.CRELATIONSHIPCODE AS ""CRELATIONSHIPCODE"",trim(TBLCCMKRACLADDTDET.CPEPSTATUSCODE) AS ""CPEPSTATUSCODE"", "
                lcSql &= "trim(TBLCCMKRACLADDTDET.CADDRESSPROOFDESC) AS ""CADDRESSPROOFDESC"",TBLCCMKRACLADDTDET.CADDRESS1 AS ""CADDRESS1"",TBLCCMKRACLADDTDET.CADDRESS2 AS ""CADDRESS2"","
                ' lpad pads the state code to three characters with zeros, so '7' becomes '007'; a
                ' longer value is cut, so '1234' becomes '123'. The unpadded code is returned
                ' separately as CSTATECODE.
                lcSql &= "TBLCCMKRACLADDTDET.CADDRESS3 AS ""CADDRESS3"",TBLCCMKRACLADDTDET.CCITY AS ""CCITY"",TBLCCMKRACLADDTDET.CPIN AS ""CPIN"",lpad(TBLCCMKRACLADDTDET.CSTATE,3,0) as CSTATE, "
                lcSql &= "TBLCCMKRACLADDTDET.COTHERSTATE AS ""COTHERSTATE"",trim(TBLCCMKRACLADDTDET.CCOUNTRY) AS ""CCOUNTRY"",TBLCCMKRACLADDTDET.CSTATE AS ""CSTATECODE"",TBLCCMKRACLADDTDET.COTHERRELATION AS ""COTHERRELATION"", "
                lcSql &= "TBLCCMKRACLADDTDET.CDESIGNATION as ""CDESIGNATION"","
                lcSql &= "TBLCCMKRACLADDTDET.CEMAILID as ""CEMAILID"","
                lcSql &= "TBLCCMKRACLADDTDET.CMOBILE as ""CMOBILE"","
                lcSql &= "TBLCCMKRACLADDTDET.CGENDER as ""CGENDER"","
                lcSql &= "TBLCCMKRACLADDTDET.CMARITIALSTATUS as ""CMARITIALSTATUS"", "
                lcSql &= "TRIM(TBLCCMKRACLADDTDET.CRESIDENTIALSTATUS) as ""CRESIDENTIALSTATUS"", "
                lcSql &= "TBLCCMKRACLADDTDET.CNAMEASPERPAN as ""CNAMEASPERPAN"",TBLCCMKRACLADDTDET.CRELID "
                lcSql &= "FROM TBLCCMKRACLADDTDET,TBLCCMKRARELATIONSHIP,TBLCCMKRAPEPSTATUS,TBLCCMKRASTATES ,TBLCCMKRARESIDENCESTATUS  "
                ' The (+) outer joins keep a detail row even when its PEP, relationship or
                ' residence code has no lookup row; the description columns then come back null.
                ' The join to TBLCCMKRASTATES has no (+), so a row whose CSTATE is missing from
                ' that table is dropped.
                lcSql &= "WHERE TBLCCMKRACLADDTDET.CPEPSTATUSCODE=TBLCCMKRAPEPSTATUS.CPEPSTATUSCODE(+) "
                lcSql &= "AND TBLCCMKRACLADDTDET.CRELATIONSHIPCODE=TBLCCMKRARELATIONSHIP.CRELATIONSHIPCODE(+) "
                lcSql &= "AND TBLCCMKRACLADDTDET.CRESIDENTIALSTATUS=TBLCCMKRARESIDENCESTATUS.CRESDSTATUSCODE(+) "
                lcSql &= "AND TBLCCMKRACLADDTDET.CSTATE=TBLCCMKRASTATES.CSTATECODE "
                ' The client number is concatenated into the SQL text as it stands, so
                ' CurrentCommonClientNumber must be set before this runs.
                lcSql &= "AND TBLCCMKRACLADDTDET.NCOMMONCLIENTNUMBER=" & CurrentCommonClientNumber & " "
                lcSql &= "ORDER BY TBLCCMKRACLADDTDET.NHOLDER,TBLCCMKRACLADDTDET.NTRANSACTION "
                ' The query runs only when no cached table exists; otherwise the lcSql just built
                ' is discarded.
                If mokradirectorsdatatable Is Nothing Then
                    mokradirectorsdatatable = ModDataCall.LD_DataTable(lcSql, generalmodule.gcUserId, generalmodule.gcUserPass, generalmodule.gcDataString(0), lcerrmsg)
                End If
            Else
                lcSql = ""
                lcSql &= "SELECT TBLCCMKRACLADDTDET.NHOLDER AS ""NHOLDER"",TBLCCMKRACLADDTDET.NTRANSACTION AS ""NTRANSACTION"", "
                lcSql &= "TBLCCMKRACLADDTDET.CUPDATECODE AS ""CUPDATECODE"",TBLCCMKRACLADDTDET.CDINUID AS ""CDINUID"", TBLCCMKRACLADDTDET.CEIDNUMBER AS ""CEIDNUMBER"" ,"
                lcSql &= "TBLCCMKRACLADDTDET.CADDITIONALPAN AS ""CADDITIONALPAN"",TBLCCMKRACLADDTDET.CADDITIONALNAME AS ""CADDITIONALNAME"", "
                lcSql &= "TBLCCMKRARELATIONSHIP.CRELATIONSHIPDESC AS ""CRELATIONSHIPDESC"", trim(TBLCCMKRAPEPSTATUS.CPEPSTATUSDESC) AS ""CPEPSTATUSDESC"", "
                lcSql &= "TBLCCMKRACLADDTDET.CRELATIONSHIPCODE AS ""CRELATIONSHIPCODE"",trim(TBLCCMKRACLADDTDET.CPEPSTATUSCODE) AS ""CPEPSTATUSCODE"", "
                lcSql &= "trim(TBLCCMKRACLADDTDET.CADDRESSPROOFDESC) AS ""CADDRESSPROOFDESC"",TBLCCMKRACLADDTDET.CADDRESS1 AS ""CADDRESS1"",TBLCCMKRACLADDTDET.CADDRESS2 AS ""CADDRESS2"","
                lcSql &= "TBLCCMKRACLADDTDET.CADDRESS3 AS ""CADDRESS3"",TBLCCMKRACLADDTDET.CCITY AS ""CCITY"",TBLCCMKRACLADDTDET.CPIN AS ""CPIN"",lpad(TBLCCMKRACLADDTDET.CSTATE,3,0) as CSTATE, "
                lcSql &= "TBLCCMKRACLADDTDET.COTHERSTATE AS ""COTHERSTATE"",trim(TBLCCMKRACLADDTDET.CCOUNTRY) AS ""CCOUNTRY"",TBLCCMKRACLADDTDET.CSTATE AS ""CSTATECODE"",TBLCCMKRACLADDTDET.COTHERRELATION AS ""COTHERRELATION"", "
                lcSql &= "TBLCCMKRACLADDTDET.CDESIGNATION as ""CDESIGNATION"","
                lcSql &= "TBLCCMKRACLADDTDET.CEMAILID as ""CEMAILID"","
                lcSql &= "TBLCCMKRACLADDTDET.CMOBILE as ""CMOBILE"","
                lcSql &= "TBLCCMKRACLADDTDET.CGENDER as ""CGENDER"","
                lcSql &= "TBLCCMKRACLADDTDET.CMARITIALSTATUS as ""CMARITIALSTATUS"", "
                lcSql &= "TRIM(TBLCCMKRACLADDTDET.CRESIDENTIALSTATUS) as ""CRESIDENTIALSTATUS"", "
                lcSql &= "TBLCCMKRACLADDTDET.CNAMEASPERPAN as ""CNAMEASPERPAN"",TBLCCMKRACLADDTDET.CRELID "
                ' Aliasing the updated table as TBLCCMKRACLADDTDET lets the select list and join
                ' conditions reuse the same qualified names as the branch above. This branch does
                ' not join the residence status table.
                lcSql &= "FROM tblccmkracladdtdetupdated  TBLCCMKRACLADDTDET , TBLCCMKRARELATIONSHIP,TBLCCMKRAPEPSTATUS,TBLCCMKRASTATES  "
                lcSql &= "WHERE TBLCCMKRACLADDTDET.CPEPSTATUSCODE=TBLCCMKRAPEPSTATUS.CPEPSTATUSCODE(+) "
                lcSql &= "AND TBLCCMKRACLADDTDET.CRELATIONSHIPCODE=TBLCCMKRARELATIONSHIP.CRELATIONSHIPCODE(+) "
                lcSql &= "AND TBLCCMKRACLADDTDET.CSTATE=TBLCCMKRASTATES.CSTATECODE "
                lcSql &= " and ncommonclientnumber = " & CurrentCommonClientNumber
                ' Limits rows to those saved under the current transaction number, so rows from
                ' other transactions for the same client are excluded.
                lcSql &= " and NTRANNUMBER = " & CurrentTransNumber & " "
                lcSql &= "ORDER BY TBLCCMKRACLADDTDET.NHOLDER,TBLCCMKRACLADDTDET.NTRANSACTION "
                If mokradirectorsdatatable Is Nothing Then
                    mokradirectorsdatatable = ModDataCall.LD_DataTable(lcSql, generalmodule.gcUserId, generalmodule.gcUserPass, generalmodule.gcDataString(0), lcerrmsg)
                End If
            End If
            ' The grid is bound only when rows exist. With a Nothing or empty table,
            ' grConkradirector keeps whatever DataSource it already had.
            If mokradirectorsdatatable IsNot Nothing Then
                If mokradirectorsdatatable.Rows.Count > 0 Then
                    lousrOtherDetails2.grConkradirector.DataSource = mokradirectorsdatatable.DefaultView
                End If
            End If
            ' setkragrid and setlookupkra run after the binding step whether or not any rows were
            ' found.
            setkragrid("KRADIRECTOR")
            setlookupkra()

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class
