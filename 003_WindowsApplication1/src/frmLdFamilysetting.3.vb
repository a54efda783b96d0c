' Handles the F2 searches and the post-edit checks for the branch, dealer, family, introducer,
' zonal and regional code boxes of the family-setting form, all scoped by the firm chosen in
' leldfirmname. F2 sets the shared search values, shows frmCommonSearch modally, and splits its
' "~"-separated result into a name label and the code box. Each Validated handler instead calls
' pLDMaster.getLDFamilysetting with its own mode number and the code in its own argument position,
' then shows the returned name or warns, resets the box and refocuses. While txtbranchchange is
' empty, no search or lookup runs. Option Compare Text makes this file's string comparisons, such
' as the checks against "", case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.ModPublic
Imports DevExpress.Utils
Imports TORVEDOR.clsLdmasterdetails

Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gate shared by every handler here: when it holds an empty string, each handler returns
    ''' before building a search or calling the lookup.
    ''' </summary>
    Dim txtbranchchange As String
    ''' <summary>
    ''' Set True in this file only when a family code fails validation.
    ''' </summary>
    Dim bFamilychange As Boolean
    ''' <summary>
    ''' Source of every lookup in the Validated handlers; each handler passes a different mode
    ''' number to getLDFamilysetting.
    ''' </summary>
    Dim pLDMaster As TORVEDOR.clsLdmasterdetails


    'READING CONTROLS VALUES
    Private Sub ctxtintroducercode_KeyDown(sender As System.Object, e As KeyEventArgs) Handles ctxtintroducercode.KeyDown
        Dim objSearch As frmCommonSearch = Nothing
        Dim retArry() As String

        Try
            ' Checked before the key test, so while this is empty even F2 does nothing.
            If txtbranchchange = "" Then
                Exit Sub
            End If
            ' Only F2 opens the search; other keys pass through untouched.
            If e.KeyCode = Keys.F2 Then

                psSearchParm = GetSearchString(clsFinder.SearchType.EndUser)
                ' Narrows the search to the selected firm; if EditValue is Nothing, ToString
                ' throws and the Catch below reports it.
                psSearchCondi = leldfirmname.EditValue.ToString
                objSearch = New frmCommonSearch
                Dim dr As DialogResult = objSearch.ShowDialog(Me)
                ' Cleared as soon as the dialog closes, whatever it returned; the DialogResult is
                ' not consulted, only pcSearchRetString.
                psSearchParm = ""
                If objSearch.pcSearchRetString <> "" Then
                    ' Element 0 is shown as the name and element 1 becomes the code, so "ABC
                    ' Traders~D001" puts D001 in the box and ABC Traders in the label; a result
                    ' with no "~" makes retArry(1) throw, which HandleException reports.
                    retArry = Split(objSearch.pcSearchRetString, "~")
                    ctxtintroducercode.Text = retArry(1).ToString
                    lblintroducername.Text = retArry(0).ToString
                End If
            End If


        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            ' A form shown with ShowDialog is not disposed on close, so it is released here even
            ' after an exception.
            If objSearch IsNot Nothing Then objSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtdealercode_KeyDown(sender As System.Object, e As KeyEventArgs) Handles ctxtdealercode.KeyDown
        Dim objSearch As frmCommonSearch = Nothing
        Dim retArry() As String
        Try
            If txtbranchchange = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then

                psSearchParm = GetSearchString(clsFinder.SearchType.LDDealer)
                psSearchCondi = leldfirmname.EditValue.ToString
                ' The dealer search is also narrowed by the branch code, passed in upper case.
                pcSearchCode = UCase(ctxtbranchcode.Text)

                objSearch = New frmCommonSearch
                Dim dr As DialogResult = objSearch.ShowDialog(Me)
                psSearchParm = ""
                If objSearch.pcSearchRetString <> "" Then
                    retArry = Split(objSearch.pcSearchRetString, "~")
                    ctxtdealercode.Text = retArry(1).ToString
                    lbldealername.Text = retArry(0).ToString
                End If
            End If


        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            If objSearch IsNot Nothing Then objSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtregionalcode_KeyDown(sender As System.Object, e As KeyEventArgs) Handles ctxtregionalcode.KeyDown
        Dim objSearch As frmCommonSearch = Nothing
        Dim retArry() As String
        Try
            If txtbranchchange = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then

                psSearchParm = GetSearchString(clsFinder.SearchType.Regional)
                psSearchCondi = leldfirmname.EditValue.ToString
                ' The regional search is narrowed by the zonal code, as is the regional
                ' validation.
                pcSearchCode = ctxtzonalcode.Text


                objSearch = New frmCommonSearch
                Dim dr As DialogResult = objSearch.ShowDialog(Me)
                psSearchParm = ""
                If objSearch.pcSearchRetString <> "" Then
                    retArry = Split(objSearch.pcSearchRetString, "~")
                    ctxtregionalcode.Text = retArry(1).ToString
                    lblregionname.Text = retArry(0).ToString
                End If
            End If


        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            If objSearch IsNot Nothing Then objSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtzonalcode_KeyDown(sender As System.Object, e As KeyEventArgs) Handles ctxtzonalcode.KeyDown
        Dim objSearch As frmCommonSearch = Nothing
        Dim retArry() As String

        Try
            If txtbranchchange = "" Then
                Exit Sub
            End If


            If e.KeyCode = Keys.F2 Then

                ' Only the firm narrows the zonal search; pcSearchCode is not set here.
                psSearchParm = GetSearchString(clsFinder.SearchType.Zonal)
                psSearchCondi = leldfirmname.EditValue.ToString

                objSearch = New frmCommonSearch
                Dim dr As DialogResult = objSearch.ShowDialog(Me)
                psSearchParm = ""
                If objSearch.pcSearchRetString <> "" Then
                    retArry = Split(objSearch.pcSearchRetString, "~")
                    ctxtzonalcode.Text = retArry(1).ToString
                    lblzonalname.Text = retArry(0).ToString
                End If
            End If


        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            If objSearch IsNot Nothing Then objSearch.Dispose()
        End Try
    End Sub


    'VALIDATING CONTROLS
    Private Sub ctxtbranchcode_Validated(sender As System.Object, e As EventArgs) Handles ctxtbranchcode.Validated
        Dim pintRecordValue As String = ""
        Dim perrString As String = ""
        Dim pds As DataTable

        ' These checks sit outside the Try, so anything they throw is not passed to
        ' HandleException.
        If txtbranchchange = "" Then
            Exit Sub
        End If
        If leldfirmname.EditValue = "" Then
            Exit Sub
        End If
        ' An empty branch code warns and keeps focus in the box instead of running the lookup.
        If ctxtbranchcode.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Kindly enter the branch code, branch code cannot be empty", "Warning - " & Me.Text)
            ctxtbranchcode.Focus()
            Exit Sub
        End If
        Try
            ' Mode 1 passes the branch code and firm; every other code argument is empty.
            pintRecordValue = pLDMaster.getLDFamilysetting(pubSLNO, 1, ctxtbranchcode.Text, leldfirmname.EditValue.ToString.Trim, "", "", "", "", "", "", pGnCustcode)
            pds = ModPublic.GetXMLDataSet(pintRecordValue, gconmaxlevel, gconMastTableName, conSorkey(0), perrString, pGnCustcode)
            ' A Nothing table leaves the label as it was and shows no warning; only an empty table
            ' is reported as invalid.
            If Not pds Is Nothing Then
                If pds.Rows.Count > 0 Then
                    lblbranchname.Visible = True
                    ' PadRight pads to at least 20 characters, so "North" is shown followed by 15
                    ' spaces; longer names are not cut.
                    lblbranchname.Text = pds.Rows(0)("chrbranchname").ToString.PadRight(20)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Branch Code, Record Not Defined.Re-Enter Proper Branch Code", "Warning - " & Me.Text)
                    ' Unlike the other validators, a bad branch code is replaced with the "....."
                    ' placeholder rather than cleared.
                    ctxtbranchcode.Text = "....."
                    lblbranchname.Text = "....."
                    ctxtbranchcode.Focus()
                End If
            End If
            pds = Nothing


        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtdealercode_Validated(sender As System.Object, e As EventArgs) Handles ctxtdealercode.Validated
        Dim pintRecordValue As String = ""
        Dim perrString As String = ""
        Dim pds As DataTable
        Dim pblnField As Boolean = False
        ' A blank dealer code is accepted silently; only a non-blank one is checked.
        If ctxtdealercode.Text.Trim = "" Then
            Exit Sub
        End If
        Try
            If txtbranchchange = "" Then
                Exit Sub
            End If
            ' Mode 2 passes the trimmed branch code, firm and dealer code in the fifth argument.
            pintRecordValue = pLDMaster.getLDFamilysetting(pubSLNO, 2, ctxtbranchcode.Text.Trim, leldfirmname.EditValue.ToString.Trim, ctxtdealercode.Text.Trim, "", "", "", "", "", pGnCustcode)
            pds = ModPublic.GetXMLDataSet(pintRecordValue, gconmaxlevel, gconMastTableName, conSorkey(0), perrString, pGnCustcode)
            If Not pds Is Nothing Then
                If pds.Rows.Count > 0 Then
                    lbldealername.Visible = True
                    lbldealername.Text = pds.Rows(0)("chrDealername").ToString
                    pblnField = True
                End If
            End If
            ' The flag makes a Nothing table and an empty table both count as invalid, unlike the
            ' branch, family, zonal and regional checks.
            If Not pblnField Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Dealer Code, Record Not Defined.Re-Enter Proper Dealer Code", "Warning - " & Me.Text)
                ctxtdealercode.Text = ""
                lbldealername.Text = ""
                ctxtdealercode.Focus()
            End If
            pds = Nothing


        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtfamilycode_Validated(sender As System.Object, e As EventArgs) Handles ctxtfamilycode.Validated
        Dim pintRecordValue As String = ""
        Dim perrString As String = ""
        Dim pds As DataTable
        ' This warning comes before the txtbranchchange gate, so an empty family code is reported
        ' even when no lookup would run.
        If ctxtfamilycode.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Kindly enter the FamilyCode code, Familycode cannot be empty", "Warning - " & Me.Text)
            ctxtfamilycode.Focus()
            Exit Sub
        End If
        If txtbranchchange = "" Then
            Exit Sub
        End If
        'BUSINESSPARTNER POPULATED
        If leldfirmname.EditValue = "" Then
            Exit Sub
        End If
        Try
            ' Mode 3 passes the branch code, firm and family code in the seventh argument.
            pintRecordValue = pLDMaster.getLDFamilysetting(pubSLNO, 3, ctxtbranchcode.Text, leldfirmname.EditValue.ToString.Trim, "", "", ctxtfamilycode.Text, "", "", "", pGnCustcode)
            pds = ModPublic.GetXMLDataSet(pintRecordValue, gconmaxlevel, gconMastTableName, conSorkey(0), perrString, pGnCustcode)
            If Not pds Is Nothing Then
                If pds.Rows.Count > 0 Then
                    lblfamilyname.Visible = True
                    lblfamilyname.Text = pds.Rows(0)("chrfamilyname").ToString
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Family Code, Record Not Defined.Re-Enter Proper Family Code", "Warning - " & Me.Text)
                    ctxtfamilycode.Text = ""
                    lblfamilyname.Text = ""
                    ' After an invalid family code the flag is raised and focus moves back to the
                    ' branch code box, not the family box.
                    bFamilychange = True
                    ctxtbranchcode.Focus()

                End If
            End If
            pds = Nothing

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtintroducercode_Validated(sender As System.Object, e As EventArgs) Handles ctxtintroducercode.Validated
        ' GetRecord turns the lookup result straight into the display name; an empty string means
        ' no match.
        Dim objVal As New clsValidate
        Dim pintRecordValue As String = ""
        Dim pintRecord As String = ""
        If ctxtintroducercode.Text.Trim = "" Then
            Exit Sub
        End If
        Try
            If txtbranchchange = "" Then
                Exit Sub
            End If
            If ctxtintroducercode.Text = "" Then
                Exit Sub
            End If
            ' Mode 4 sends the introducer code as both the sixth and ninth arguments, with no
            ' branch code.
            pintRecordValue = pLDMaster.getLDFamilysetting(pubSLNO, 4, "", leldfirmname.EditValue.ToString.Trim, "", ctxtintroducercode.Text, "", "", ctxtintroducercode.Text, "", pGnCustcode)
            pintRecord = objVal.GetRecord(pintRecordValue, pGnCustcode)
            If pintRecord <> "" Then
                lblintroducername.Visible = True
                lblintroducername.Text = pintRecord
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Introducer Code, Record Not Defined.Re-Enter Proper Introducer Code", "Warning - " & Me.Text)
                ctxtintroducercode.Text = ""
                lblintroducername.Text = ""
                ctxtintroducercode.Focus()
            End If
            objVal = Nothing


        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtzonalcode_Validated(sender As System.Object, e As EventArgs) Handles ctxtzonalcode.Validated
        Dim pintRecordValue As String = ""
        Dim perrString As String = ""
        Dim pds As DataTable
        ' A blank zonal code is skipped without a warning.
        If ctxtzonalcode.Text.Trim = "" Then
            Exit Sub
        End If
        Try
            If txtbranchchange = "" Then
                Exit Sub
            End If
            ' Mode 5 passes the firm and the zonal code in the eighth argument.
            pintRecordValue = pLDMaster.getLDFamilysetting(pubSLNO, 5, "", leldfirmname.EditValue.ToString.Trim, "", "", "", ctxtzonalcode.Text, "", "", pGnCustcode)
            pds = ModPublic.GetXMLDataSet(pintRecordValue, gconmaxlevel, gconMastTableName, conSorkey(0), perrString, pGnCustcode)
            If Not pds Is Nothing Then
                If pds.Rows.Count > 0 Then
                    lblzonalname.Visible = True
                    lblzonalname.Text = pds.Rows(0)("chrzonalname").ToString
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Zonal Code, Record Not Defined.Re-Enter Proper Zonal Code", "Warning - " & Me.Text)
                    ctxtzonalcode.Text = ""
                    lblzonalname.Text = ""
                    ' Clearing the box before refocusing means the next Validated event sees an
                    ' empty code and exits early.
                    ctxtzonalcode.Focus()
                End If
            End If
            pds = Nothing


        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtregionalcode_Validated(sender As System.Object, e As EventArgs) Handles ctxtregionalcode.Validated
        Dim pintRecordValue As String = ""
        Dim perrString As String = ""
        Dim pds As DataTable
        ' A blank regional code is skipped without a warning.
        If ctxtregionalcode.Text.Trim = "" Then
            Exit Sub
        End If
        Try
            If txtbranchchange = "" Then
                Exit Sub
            End If
            ' The lookup is narrowed by the zonal code on screen, as in the regional search.
            pintRecordValue = pLDMaster.getLDFamilysetting(pubSLNO, 26, "", leldfirmname.EditValue.ToString.Trim, "", "", "", ctxtzonalcode.Text, "", ctxtregionalcode.Text, pGnCustcode)
            ' The mode 26 result is parsed like the others; the regional code goes in the tenth
            ' argument with the zonal code in the eighth, so a blank zonal box still runs the
            ' lookup with an empty zonal value.
            pds = ModPublic.GetXMLDataSet(pintRecordValue, gconmaxlevel, gconMastTableName, conSorkey(0), perrString, pGnCustcode)
            If Not pds Is Nothing Then
                If pds.Rows.Count > 0 Then
                    lblregionname.Visible = True
                    lblregionname.Text = pds.Rows(0)("chrregionalname").ToString
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Regional Code, Record Not Defined.Re-Enter Proper Regional Code", "Warning - " & Me.Text)
                    ctxtregionalcode.Text = ""
                    lblregionname.Text = ""
                    ' As with the zonal check, the cleared box lets the user leave it on the next
                    ' attempt without another warning.
                    ctxtregionalcode.Focus()
                End If
            End If
            pds = Nothing


        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

End Class
