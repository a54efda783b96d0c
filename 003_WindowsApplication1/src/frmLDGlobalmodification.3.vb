' Reconfigures the modification form whenever the field list is validated, choosing editors from
' the numeric code in leFieldList.EditValue. The dropdown data source is refreshed first on every
' pass. The chosen code then decides which label and editor pairs go to SetControlValueEdit, which
' lookups are loaded through SetLookUpEditDataSource with a key string, and whether the import
' grid or a captioned hyperlink appears. Option Compare Text makes the option text checks
' case-insensitive, so "consent date" matches as well.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports System.Drawing
Imports DevExpress.Spreadsheet
Imports DevExpress.DataAccess.Native.Web
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraPrinting
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.Data
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI
Imports System.Reflection

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' e.Cancel is never set here, so this handler only adjusts the form and never stops focus from
    ''' leaving the field list.
    ''' </summary>
    Private Sub leFieldList_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles leFieldList.Validating
        Try

            ' This runs before the empty-field check, so the dropdown is refreshed even when the
            ' handler exits early.
            SetDatasourceDropdown()
            ' sender is late-bound as Object, so this needs DataRows.FieldName to exist at run
            ' time; a missing member raises an error that the Catch below handles.
            If sender.DataRows.FieldName = "" Then Exit Sub
            ' Select Case takes the first matching branch, and a code that matches no Case changes
            ' nothing beyond the dropdown refresh.
            Select Case leFieldList.EditValue
                Case 1
                    SetControlValueEdit(lblcheckedit, ctrlCheckedit1)
                Case 3
                    SetControlValueEdit(lblTextEdit, ctrlTextEdit1)
                Case 4
                    SetControlValueEdit(lblTextEdit, ctrlTextEdit1)
                Case 6
                    SetControlValueEdit(lblTextEdit, ctrlTextEdit1)
                    ' Code 6 sets up both a text editor and a lookup, and its lookup key is the
                    ' caption text rather than a numeric string.
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    ' The caption is assigned after SetControlValueEdit, so it wins over any
                    ' caption the helper sets; the same order holds in every lookup branch below.
                    lblLookupEdit.Text = "Postal Code"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "Postal Code")
                Case 7
                    '26292 - require import file for any module

                    SetControlValueEdit(lblImportFile, btnImportFile)
                    grConImportData.Visible = True
                Case 8
                    SetControlValueEdit(lblcheckedit, ctrlCheckedit1)
                Case 12
                    ' Worked example: "Date of Consultation" shows the date, mode and special
                    ' controls and loads keys "1", "2" and "3". "Consent Date" shows the same
                    ' controls except the special lookup. Any other option text falls back to the
                    ' checkbox editor.
                    If Me.cboOption.Text.Trim = "Consent Date" Or Me.cboOption.Text.Trim = "Date of Consultation" Then
                        dconsentdate.Visible = True
                        lblbsdadate.ForeColor = Color.Blue
                        lblbsdadate.Visible = True
                        ctxtcontrollookup2.Visible = True
                        lblconmode.Visible = True
                        lblconmode.ForeColor = Color.Blue
                        If Me.cboOption.Text.Trim = "Date of Consultation" Then
                            lensdlspecial.Visible = True
                            lblspecial.ForeColor = Color.Blue
                            lblspecial.Visible = True
                        End If
                        SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                        SetControlValueEdit(lblTextEdit, ctrlTextEdit1)
                        ' These three loads run for both options, so lensdlspecial gets data even
                        ' when it stays hidden for "Consent Date".
                        SetLookUpEditDataSource(ctrlLookUpEdit1, "1")
                        SetLookUpEditDataSource(ctxtcontrollookup2, "2")
                        SetLookUpEditDataSource(lensdlspecial, "3")
                    Else
                        SetControlValueEdit(lblcheckedit, ctrlCheckedit1)
                    End If
                Case 9, 10, 11
                    SetControlValueEdit(lblTextEdit, ctrlTextEdit1)
                Case 13
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    grConImportData.Visible = True
                Case 14
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Referred By"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "7")
                Case 15
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Initial Diagnosis"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "8")
                Case 16
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Cancer Staging"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "17")
                Case 17
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    grConImportData.Visible = True
                Case 18
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    grConImportData.Visible = True
                ' Every code in this list gets only the checkbox editor and no lookup data.
                Case 19, 20, 21, 22, 23, 24, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 40, 41, 42, 50, 101
                    SetControlValueEdit(lblcheckedit, ctrlCheckedit1)
                Case 25, 45
                    SetControlValueEdit(lblTextEdit, ctrlTextEdit1)
                ' This list includes 2 and 5, so those codes also take the import-file path with
                ' the import grid shown.
                Case 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 58, 59, 60, 61, 62, 63, 65, 5, 67, 68, 69, 70,
                        78, 79, 80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 2, 92, 93, 94, 95, 96, 97, 98, 102, 103,
                        104, 105, 106, 107
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    grConImportData.Visible = True
                Case 39
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Type Of Diagnosis"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "25")
                Case 44
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Modes of Treatment"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "30")
                Case 46
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Departure reason code"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "9")
                Case 47
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Clinical Details"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "11")
                Case 57
                    SetControlValueEdit(lblcheckedit, ctrlCheckedit1)
                Case 66
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "MDTTeams"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "29")
                Case 64
                    SetControlValueEdit(lblcheckedit, ctrlCheckedit1)
                    ' Code 64 sets up both the checkbox and a lookup, unlike the other checkbox
                    ' codes.
                    SetControlValueEdit(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Clinical Assessment Type"
                    SetLookUpEditDataSource(ctrlLookUpEdit1, "52")
                Case 71 'Request by Adminteam
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    ' For codes 71, 72, 76 and 77, the hyperlink text names the target of the
                    ' import, and grConImportData visibility is left as it was.
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "Survivorship care plan request by Adminteam"
                Case 72
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "NSC Request Adminteam"
                Case 73, 74, 75
                    ' Codes 73 to 75 set up the import button only, with no grid or hyperlink
                    ' change.
                    SetControlValueEdit(lblImportFile, btnImportFile)
                Case 76
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "ProsTHAIR"
                Case 77
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "Radiotherapy"
                Case 99
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    grConImportData.Visible = True
                Case 108
                    ' Codes 108 to 111 also set up only the import button, and each has a note for
                    ' the next one.
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    'modify-line status
                Case 109
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    'mdt review
                Case 110
                    SetControlValueEdit(lblImportFile, btnImportFile)
                    'modify-line status for ncrc only
                Case 111
                    SetControlValueEdit(lblImportFile, btnImportFile)
            End Select
        Catch ex As Exception

            ' Any error raised above is passed to ShowErr with this form, and the handler then
            ' returns normally.
            ShowErr(ex, Me)

        End Try
    End Sub


End Class
