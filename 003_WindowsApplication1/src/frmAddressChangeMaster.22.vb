' Validates and mirrors address-change form input through control event handlers. The form fields
' tstrcmd and tintuptrecord decide whether values typed into the general fields are copied or
' offered to the CDSL fields. The annual-income and service-branch lookups are filled from fixed
' mappings or a query. Option Compare Text makes the string comparisons in the address check
' case-insensitive.
Option Compare Text
Imports CCMSERVICE
Imports CCMSERVICE.CCMSERVICEEntity
Imports ChangeInName
Imports DevExpress.XtraEditors
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
#Region " Global Variables "

    ''' <summary>
    ''' Read by both copy handlers: the address copy needs it to equal "CM00000235", and the income
    ''' handler does nothing while it is empty.
    ''' </summary>
    Dim tstrcmd As String
    ''' <summary>
    ''' Only the values 2, 3, 6 and 7 let the handlers copy general values into the CDSL fields.
    ''' </summary>
    Dim tintuptrecord As Integer
    ''' <summary>
    ''' Supplies the service-branch query text that the HandleCreated handler runs.
    ''' </summary>
    Dim mobjMasterLookups As TORVEDOR.clsMasterLookup

#End Region

    Private Sub ctxtGencorreline1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreline1.Validating
        Try

            Dim zstr As String = ""
            ' The address format checks run only for these two login-detail values; for all
            ' others, control goes straight to the copy step.
            If garrLoginDetails(16) = "2" Or garrLoginDetails(16) = "13" Then
                ' An empty line is accepted, but leaving here also skips the CDSL copy below.
                If sender.Text.ToString() = "" Then
                    Exit Sub
                End If
                If Not sender.Text.ToString().Length > 5 Then
                    If sender.Text.ToString() = "," Then
                        Dim dlgResult As DialogResult = XtraMessageBox.Show("Address Should Not Start With , or .", "Client Master")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
                ' Rejects text whose first character is a comma or period; for example ",Main
                ' Road" is cancelled here and focus stays on the control.
                If sender.Text.ToString().Substring(0, 1) = "," Or sender.Text.ToString().Substring(0, 1) = "." Then
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("Address Should Not Start With , or .", "Client Master")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                Dim zintcnt As Integer = 0
                Dim zint As Integer
                ' Counts characters that are neither comma nor period and that pass the range
                ' test. The loop stops as soon as five are counted, so long lines are never fully
                ' scanned.
                For zint = 0 To sender.Text.ToString().Length - 1
                    If zintcnt >= 5 Then
                        Exit For
                    Else
                        zstr = sender.Text.ToString().Substring(zint, 1)
                        If zstr <> "," And zstr <> "." Then
                            If zstr < "A" Or zstr > "Z" Or zstr >= "a" Or zstr <= "9" Then
                                zintcnt = zintcnt + 1
                            End If
                        End If
                    End If
                Next
                ' Fewer than five counted characters cancels validation. For example, "A-12" can
                ' count at most four and is rejected with the same message as a leading comma.
                If zintcnt < 5 Then
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("Address Should Not Start With , or .", "Client Master")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

            End If


            If tstrcmd = "CM00000235" Then
                If tintuptrecord = 2 Or tintuptrecord = 3 Or tintuptrecord = 6 Or tintuptrecord = 7 Then
                    ' Copies the trimmed first correspondence line into the CDSL field, but only
                    ' after the checks above have passed or were skipped.
                    ctxtcdslcorraddress1.Text = ctxtGencorreline1.Text.ToString.Trim
                End If
            End If

        Catch ex As Exception
            Call HandleException1(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhkraAnnualIncome_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkraAnnualIncome.Validating
        Try
            If tstrcmd = "" Or lefhkraAnnualIncome.Text.Trim = "" Then
                Exit Sub
            End If
            ' The user is asked before the CDSL income is overwritten; answering No leaves it
            ' unchanged.
            If tintuptrecord = 2 Or tintuptrecord = 3 Or tintuptrecord = 6 Or tintuptrecord = 7 Then
                If XtraMessageBox.Show("Update CDSL Annual Income Also?", Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                    ' Maps the general income code to the CDSL code and caption. Codes 1 to 6 keep
                    ' their value, 7 becomes "8", and anything else, including an unmatched value,
                    ' becomes "9" (Not Available).
                    Select Case sender.EditValue
                        Case "1"
                            leCDSLAnnualIncome.EditValue = "1" 'Below 1 Lac
                            leCDSLAnnualIncome.Text = "Below 1 Lakh"
                        Case "2"
                            leCDSLAnnualIncome.EditValue = "2" '1-5 Lac
                            leCDSLAnnualIncome.Text = "1 Lakh To 5 Lacs"
                        Case "3"
                            leCDSLAnnualIncome.EditValue = "3" '5-10 Lac
                            leCDSLAnnualIncome.Text = "5 Lacs To 10 Lacs"
                        Case "4"
                            leCDSLAnnualIncome.EditValue = "4" '10-25 Lac
                            leCDSLAnnualIncome.Text = "10 Lacs To 25 Lacs"
                        Case "5"
                            leCDSLAnnualIncome.EditValue = "5" '25Lac-1Cr
                            leCDSLAnnualIncome.Text = "25 Lacs To 1 Crore"
                        Case "6"
                            leCDSLAnnualIncome.EditValue = "6" 'Abv 1 Cr
                            leCDSLAnnualIncome.Text = "Above 1 Crore"
                        Case "7"
                            leCDSLAnnualIncome.EditValue = "8" 'Above 50 Lacs
                            leCDSLAnnualIncome.Text = "Above 50 Lacs"
                        Case Else
                            leCDSLAnnualIncome.EditValue = "9" 'Not Avalilable
                            leCDSLAnnualIncome.Text = "Not Available"
                    End Select

                End If
            End If
        Catch ex As Exception
            Call HandleException1(ex, Nothing)
        End Try
    End Sub

    Private Sub chkPANwiseUpdate_CheckStateChanged(sender As Object, e As EventArgs) Handles chkPANwiseUpdate.CheckStateChanged
        ' Keeps the PAN client lookup usable only while PAN-wise update is checked.
        lePANClientDetails.Enabled = chkPANwiseUpdate.Checked
    End Sub

    ''' <summary>
    ''' Handles three branch lookups. Each one is filled only when it has no data source yet, so a
    ''' recreated handle does not run the query again.
    ''' </summary>
    Private Sub leservicebranch_HandleCreated(sender As Object, e As EventArgs) Handles leservicebranch.HandleCreated, lecdslservicebranch.HandleCreated, lensdlservicebranch.HandleCreated
        Dim zstrqry As String = ""
        Dim zstrSBCode As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    zstrqry = mobjMasterLookups.getServicebranch(CDSL, 1, NSDL)
                    Dim tdtSB As DataTable = FillDataTable(zstrqry, NSDL)

                    ' The sbcode column is added before PopulateColumns runs, with its caption and
                    ' width of 40, and it serves as both the displayed and the stored value.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("sbcode", 40, "Service Branch"))
                    .Properties.DataSource = tdtSB.DefaultView
                    .Properties.DisplayMember = "sbcode"
                    .Properties.ValueMember = "sbcode"
                    .Properties.ShowHeader = False
                    .Properties.PopulateColumns()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Call HandleException1(ex, Nothing)
        End Try
    End Sub

End Class
