' Fills the KRA lookup editors from database queries when the control is built, then reacts to
' edits of date of birth, occupation and nationality. Each loader runs one query through
' GetDataTable and binds the result as the lookup's data source, mostly with a description shown
' and a code stored. Validation handlers compare codes and text. Option Compare Text makes those
' string comparisons case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Data.OleDb
Public Class UCKraDetailsRequest
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()
    End Sub
    ''' <summary>
    ''' Runs once from the constructor, after InitializeComponent, so every lookup has its rows
    ''' before the user can edit or validate anything.
    ''' </summary>
    Private Sub OnInitialise()
        LoadKraNationalityCode()
        LoadKraDocSubProf()
        LoadKraMaritalstatus()
        LoadKraNationalityOther()
        LoadKraOccupationCode()
        LoadKraGender()

    End Sub
    Private Sub LoadKraNationalityCode()
        Dim strsql As String
        Dim dat As DataTable
        strsql = "SELECT  TRIM(CNATIONALITYDESC) as ""CNATIONALITYDESC"",TRIM(CNATIONALITYCODE) as ""CNATIONALITYCODE"" FROM TBLCCMKRANATIONALITY "
        dat = GetDataTable(strsql)

        leNationalityCode.Properties.DataSource = dat
        leNationalityCode.Properties.DisplayMember = "CNATIONALITYDESC"
        leNationalityCode.Properties.ValueMember = "CNATIONALITYCODE"
        dat.Dispose()
    End Sub
    ''' <summary>
    ''' A blank row is put first by the union with dual, so the user can pick an empty value. This
    ''' matches the empty string that other handlers assign to this lookup's EditValue.
    ''' </summary>
    Private Sub LoadKraNationalityOther()
        Dim strsql As String
        Dim dat As DataTable
        strsql = " select '' as ""CCOUNTRYCODE"", '' as ""CCOUNTRYDESC"" from dual union all "
        strsql += "SELECT  TRIM(TBLCCMKRACOUNTRY.CCOUNTRYCODE) as ""CCOUNTRYCODE"",TRIM(TBLCCMKRACOUNTRY.CCOUNTRYDESC) as ""CCOUNTRYDESC"" "
        ' Country code '101' is left out of the list.
        strsql += " FROM TBLCCMKRACOUNTRY WHERE CCOUNTRYCODE!='101'"
        dat = GetDataTable(strsql)
        leNationalityother.Properties.DataSource = dat
        leNationalityother.Properties.DisplayMember = "CCOUNTRYDESC"
        leNationalityother.Properties.ValueMember = "CCOUNTRYCODE"
        leNationalityother.Properties.ShowPopupShadow = False
        dat.Dispose()
    End Sub
    Private Sub LoadKraOccupationCode()
        Dim strsql As String
        Dim dat As DataTable
        strsql = "SELECT  TRIM(COCCUPATIONDESC) as ""COCCUPATIONDESC"",TRIM(COCCUPATIONCODE) as ""COCCUPATIONCODE"" FROM TBLCCMKRAOCCUPATION "
        dat = GetDataTable(strsql)
        leOccupationCode.Properties.DataSource = dat
        leOccupationCode.Properties.DisplayMember = "COCCUPATIONDESC"
        leOccupationCode.Properties.ValueMember = "COCCUPATIONCODE"
        dat.Dispose()
    End Sub
    ''' <summary>
    ''' Only the data source is set here, so the display and value members come from the editor's
    ''' own settings.
    ''' </summary>
    Private Sub LoadKraDocSubProf()
        Dim strsql As String
        Dim dat As DataTable
        strsql = "SELECT  TRIM(CDOCSUBMISSIONDESC) as ""CDOCSUBMISSIONDESC"", TRIM(CDOCSUBMISSIONCODE) as ""CDOCSUBMISSIONCODE"" FROM TBLCCMKRADOCSUBMISSION"
        dat = GetDataTable(strsql)
        leDocsub.Properties.DataSource = dat
        dat.Dispose()
    End Sub
    Private Sub LoadKraMaritalstatus()
        Dim strsql As String
        Dim dat As DataTable
        strsql = "SELECT  trim(CMARITALSTATUSDESC) as ""CMARITALSTATUSDESC"",trim(CMARITALSTATUSCODE) as ""CMARITALSTATUSCODE""  FROM TBLCCMKRAMARITALSTATUS"
        dat = GetDataTable(strsql)
        leMaritalStatus.Properties.DataSource = dat
        dat.Dispose()
    End Sub
    ''' <summary>
    ''' Gender options come from constants selected from dual rather than from a table. OTHERS is
    ''' stored as a single space, not an empty code.
    ''' </summary>
    Private Sub LoadKraGender()
        Dim dat As DataTable
        Dim strQuery As String = "select 'MALE' AS ""GENDER"" ,'M' AS ""GENDERCODE"" FROM dual union all select 'FEMALE' as ""GENDER"" , 'F' as ""GENDERCODE"" from dual union all select 'OTHERS' as ""GENDER"" ,' ' as ""GENDERCODE"" from dual"
        dat = GetDataTable(strQuery)
        leGender.Properties.DataSource = dat
        leGender.Properties.DisplayMember = "GENDER"
        leGender.Properties.ValueMember = "GENDERCODE"
        dat.Dispose()

    End Sub

    Private Sub ddpDob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpDob.Validating
        Dim strsql As String = ""
        Dim strError As String = ""
        Dim dat As DataTable
        ' Text that is not a date skips all checks, and validation is not cancelled.
        If Not IsDate(ddpDob.Text) Then Exit Sub
        ' Apostrophes are doubled so the entered text stays inside the SQL literal. The database
        ' adds 216 months (18 years) to the birth date: 15/06/2010 becomes 15/06/2028, which is
        ' then compared with today.
        strsql = strsql & "Select to_char(sysdate,'dd/mm/yyyy') as ""SYSDATE"", Add_months((to_date('" & Replace(ddpDob.Text, "'", "''") & "' , 'dd/mm/yyyy')),216) as ""DOB"" from dual "
        dat = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), strError)

        If Not dat Is Nothing Then
            If dat.Rows.Count > 0 Then
                ' A birth date after the server's current date cancels validation, so focus cannot
                ' leave the date editor.
                If ddpDob.Text > CDate(dat.Rows(0).Item("SYSDATE")) Then
                    XtraMessageBox.Show("Date of Birth can not greater than today's date", "ZENSATRO -   Error")
                    e.Cancel = True
                    ddpDob.Focus()
                    Exit Sub
                End If
            End If

            ' If the date plus 18 years is still after today, the applicant is under 18. The
            ' message appears only when gCompanyinfo(16) is "0022", and it does not cancel
            ' validation, so the user may move on.
            If Not IsDBNull(dat.Rows(0).Item("DOB")) AndAlso CDate(dat.Rows(0).Item("DOB")) > CDate(dat.Rows(0).Item("SYSDATE")) Then
                If gCompanyinfo(16) = "0022" Then
                    XtraMessageBox.Show("Applicant is Minor", "ZENSATRO -  DOB Validation")
                    ddpDob.Focus()
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Occupation code "99" enables the free-text occupation box. Any other code clears and
    ''' disables it. When the nationality code is "01", the other-nationality lookup is also
    ''' cleared.
    ''' </summary>
    Private Sub leOccupationCode_Validated(sender As Object, e As EventArgs) Handles leOccupationCode.Validated
        Try
            If leNationalityCode.EditValue = "01" Then
                If leOccupationCode.EditValue = "99" Then
                    ctxtOccupationOther.Enabled = True
                Else
                    ctxtOccupationOther.Text = ""
                    leNationalityother.EditValue = ""
                    ctxtOccupationOther.Enabled = False
                End If
            Else
                If leOccupationCode.EditValue = "99" Then
                    ctxtOccupationOther.Enabled = True
                Else
                    ctxtOccupationOther.Text = ""
                    ctxtOccupationOther.Enabled = False
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Decides by the shown text, not the code. OTHERS enables the other-nationality lookup, INDIAN
    ''' clears and disables it, and any other text leaves it unchanged.
    ''' </summary>
    Private Sub leNationalityCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leNationalityCode.Validating
        If UCase(sender.text) = "OTHERS" Then
            leNationalityother.Enabled = True
        Else
            If UCase(sender.text) = "INDIAN" Then
                leNationalityother.EditValue = ""
                leNationalityother.Text = ""
                leNationalityother.Enabled = False
            End If

        End If
    End Sub
End Class
