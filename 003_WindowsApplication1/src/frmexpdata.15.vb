' Checks, before an export, that the configured health document folders exist for the employees
' picked in the grid and that their worker data is complete. SetLabelccfolder reads one settings
' row into the folder fields, choosing the new or old asbestos and heavy-metals columns from the
' category editor. checkexistingccf then combines those fields with the selected PIDs and runs
' folder and data checks through query builders on objImportExport. It returns True on any failed
' check or error, and False only when every check passes. SetLabelccfolder must run first, because
' unset folder fields make Split throw, which is caught and reported as a failure.
Option Compare Text
Option Strict Off

Imports CCMService.Common
Imports CCMService.Common.Logger

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid

Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client

Imports TORVEDOR.clsImportExport
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports CCMService.Entity

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Folder settings read by checkexistingccf. The asbestos, heavy-metals and exp-survey values
    ''' are split on commas there, so each may hold several folders.
    ''' </summary>
    Dim medccfoldersmoke As String
    Dim medccfolderasbestos As String
    Dim medccfolderheavymetals As String
    Dim medccfolderexpsurvey As String

    ''' <summary>
    ''' These are loaded from fixed columns whatever the category, so they keep both the old and the
    ''' new column values side by side.
    ''' </summary>
    Dim medthumsmoke As String
    Dim medthumasbestos As String
    Dim medthumheavymetals As String
    Dim medthumexpsurvey As String
    Dim medthumheavymetalsnew As String
    ''' <summary>
    ''' Becomes True only when the settings query returns at least one row, and is never reset here.
    ''' </summary>
    Dim medflaginsertccf As Boolean


    Dim objImportExport As TORVEDOR.clsImportExport

    Private Sub SetLabelccfolder()
        Try
            Dim sql As String = ""
            ' Mode 1 of setkradocsetting builds the settings query for this form. Only the first
            ' returned row is used.
            sql = objImportExport.setkradocsetting(FormName, 1, ConnectionString)
            Dim dt As DataTable = getDataTable(sql, ConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    medflaginsertccf = True
                    ' IIf evaluates both branches, but calling ToString on DBNull does not throw,
                    ' so a null column safely becomes Constanta.vbnull.
                    medccfoldersmoke = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_SMOKEPRODUCTION")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_SMOKEPRODUCTION").ToString))
                    ' Option Compare Text makes this comparison case-insensitive, and Option
                    ' Strict Off lets EditValue be compared late-bound.
                    If leucccategory.EditValue = "True" Then
                        medccfolderasbestos = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS_NEW")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS_NEW").ToString))
                        medccfolderheavymetals = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS_NEW")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS_NEW").ToString))
                    Else
                        medccfolderasbestos = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS").ToString))
                        medccfolderheavymetals = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS").ToString))
                    End If
                    medccfolderexpsurvey = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_FIT_TO_TEST")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_FIT_TO_TEST").ToString))
                    medthumsmoke = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_SMOKEPRODUCTION")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_SMOKEPRODUCTION").ToString))
                    medthumasbestos = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS").ToString))
                    medthumheavymetals = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS").ToString))
                    medthumexpsurvey = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS_NEW")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_ASBESTOS_NEW").ToString))
                    medthumheavymetalsnew = IIf(IsDBNull(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS_NEW")), Constanta.vbnull, Trim(dt.Rows(0)("HEALTH_FOLDER_HEAVY_METALS_NEW").ToString))
                End If
            End If
        Catch ex As Exception
            ' If the query fails, the error is reported and the folder fields keep their previous
            ' values.
            FillError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The value is wrapped in single quotes with embedded quotes doubled, so O'Neil becomes
    ''' 'O''Neil' and a null becomes an empty quoted pair.
    ''' </summary>
    Private Function QuotePidLiteral(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Returns True to block the export. This happens when a folder is missing, worker data is
    ''' incomplete, or an exception occurs.
    ''' </summary>
    Private Function checkexistingccf() As Boolean
        Try
            Dim hasil As String = ""
            Dim dtchk As New DataTable
            Dim sqlselect As String = ""
            Dim pidccf As String = ""
            Dim hasil2 As String = ""
            Dim objValidate As New clsValidate
            Dim errormsgexp As String = ""
            Dim arrfoldersmoke() As String
            Dim arrfolderasbestos() As String
            Dim arrfolderheavymetals() As String
            Dim flagex As Boolean = False
            Dim errormsgnoccf As String = ""

            WriteLog(LogCategory.Application, "VALIDATE KORELASI CCF")

            ' The PIDs of checked rows, or of every grid row when select-all is on, are joined
            ' into a SQL list. For example, A1 and B'2 give 'A1', 'B''2'.
            If chkSelectAll.Checked = False Then
                For counter As Integer = 0 To grVwMain.RowCount - 1
                    ' A row counts as selected when its CHECK cell compares equal to 1 at run
                    ' time.
                    If grVwMain.GetRowCellValue(counter, "CHECK") = 1 Then
                        If pidccf = "" Then
                            pidccf &= QuotePidLiteral(grVwMain.GetRowCellValue(counter, "PID"))
                        Else
                            pidccf &= ", " & QuotePidLiteral(grVwMain.GetRowCellValue(counter, "PID"))
                        End If
                    End If
                Next
            Else
                For counter As Integer = 0 To grVwMain.RowCount - 1
                    If pidccf = "" Then
                        pidccf &= QuotePidLiteral(grVwMain.GetRowCellValue(counter, "PID"))
                    Else
                        pidccf &= ", " & QuotePidLiteral(grVwMain.GetRowCellValue(counter, "PID"))
                    End If
                Next
            End If

            ' The smoke folder value is checked once as a whole. A non-empty result is the name of
            ' a folder that was not found.
            sqlselect = objImportExport.setcheckkradoc(FormName, 1, pidccf, medccfoldersmoke, "", "", "", ConnectionString)
            hasil = objValidate.GetRecord(sqlselect, CInt(ConnectionString))
            If hasil <> "" Then
                PicEdit.Visible = False
                flagex = True
                errormsgexp = "FOLDER " & hasil & " TIDAK DITEMUKAN!" & Environment.NewLine
            End If


            WriteLog(LogCategory.Application, "VALIDATE PERSENCE CCF")

            ' Array names follow parameter position, not content. arrfoldersmoke holds the
            ' asbestos folders and arrfolderasbestos holds the exp-survey folders, and each goes
            ' into its own argument slot of setcheckkradoc.
            arrfoldersmoke = medccfolderasbestos.Split(",")
            arrfolderasbestos = medccfolderexpsurvey.Split(",")
            arrfolderheavymetals = medccfolderheavymetals.Split(",")
            For counter As Integer = 0 To arrfoldersmoke.Count - 1
                sqlselect = objImportExport.setcheckkradoc(FormName, 1, pidccf, "", arrfoldersmoke(counter), "", "", ConnectionString)
                hasil = objValidate.GetRecord(sqlselect, CInt(ConnectionString))
                If hasil <> "" Then
                    flagex = True
                    ' Mode 2 looks up the name shown before the backslash, so a message reads like
                    ' "FOLDER parent\child".
                    sqlselect = objImportExport.setcheckkradoc(FormName, 2, "", "", arrfoldersmoke(counter), "", "", ConnectionString)
                    hasil2 = objValidate.GetRecord(sqlselect, CInt(ConnectionString))
                    errormsgexp &= "FOLDER " & hasil2 & "\" & hasil & " TIDAK DITEMUKAN!" & Environment.NewLine
                End If
            Next

            For counter As Integer = 0 To arrfolderasbestos.Count - 1
                sqlselect = objImportExport.setcheckkradoc(FormName, 1, pidccf, "", "", arrfolderasbestos(counter), "", ConnectionString)
                hasil = objValidate.GetRecord(sqlselect, CInt(ConnectionString))
                If hasil <> "" Then
                    flagex = True
                    sqlselect = objImportExport.setcheckkradoc(FormName, 2, "", "", "", arrfolderasbestos(counter), "", ConnectionString)
                    hasil2 = objValidate.GetRecord(sqlselect, CInt(ConnectionString))
                    errormsgexp &= "FOLDER " & hasil2 & "\" & hasil & " TIDAK DITEMUKAN!" & Environment.NewLine
                End If
            Next

            For counter As Integer = 0 To arrfolderheavymetals.Count - 1
                sqlselect = objImportExport.setcheckkradoc(FormName, 1, pidccf, "", "", "", arrfolderheavymetals(counter), ConnectionString)
                hasil = objValidate.GetRecord(sqlselect, CInt(ConnectionString))
                ' Only the heavy-metals queries are logged.
                WriteLog(LogCategory.Application, sqlselect)
                If hasil <> "" Then
                    flagex = True
                    sqlselect = objImportExport.setcheckkradoc(FormName, 2, "", "", "", "", arrfolderheavymetals(counter), ConnectionString)
                    hasil2 = objValidate.GetRecord(sqlselect, CInt(ConnectionString))
                    errormsgexp &= "FOLDER " & hasil2 & "\" & hasil & " TIDAK DITEMUKAN!" & Environment.NewLine
                End If
            Next
            ' All folder problems are gathered first, so a single message lists every missing
            ' folder before the function returns True.
            If flagex = True Then
                PicEdit.Visible = False
                XtraMessageBox.Show("FILE CCF TIDAK DITEMUKAN!" & Environment.NewLine & errormsgexp, ConfirmPictureEdit)
                checkexistingccf = True
                Exit Function
            End If

            'validasi kebutuhan sample kerja
            sqlselect = objImportExport.setcheckkradoc(FormName, 3, pidccf, "", "", "", "", ConnectionString)
            ' Mode 3 returns worker rows for the selected PIDs. A row with an empty TYPE marks
            ' that worker's data as incomplete.
            dtchk = getDataTable(sqlselect, ConnectionString)
            For counter As Integer = 0 To dtchk.Rows.Count - 1
                If dtchk.Rows(counter)("TYPE").ToString() = "" Then
                    ' A PID can appear in several rows, so "PID: name" is added only once. Two
                    ' empty-TYPE rows for 123 and Ana yield one line, "123: Ana".
                    If errormsgnoccf.IndexOf(dtchk.Rows(counter)("PID").ToString() & ": " & dtchk.Rows(counter)("EMPLOYEE_NAME").ToString()) < 0 Then
                        errormsgnoccf &= dtchk.Rows(counter)("PID").ToString() & ": " & dtchk.Rows(counter)("EMPLOYEE_NAME").ToString() & vbCrLf
                    End If
                End If
            Next

            ' If this check also passes, the function ends without assignment and returns the
            ' Boolean default, False.
            If errormsgnoccf.Trim() <> "" Then
                Dim result As DialogResult = XtraMessageBox.Show("DATA PEKERJA TIDAK LENGKAP, MOHON HUBUNGI ADMIN" & vbCrLf & errormsgnoccf, ConfirmPictureEdit)
                PicEdit.Visible = False
                checkexistingccf = True
                Exit Function
            End If


        Catch ex As Exception
            FillError(ex, Me)
            ' An exception is treated like a failed check, so callers stop rather than export
            ' unchecked data.
            checkexistingccf = True
        End Try
    End Function

End Class
