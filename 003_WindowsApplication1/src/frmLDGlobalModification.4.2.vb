' Sets up the form's input area whenever a field is chosen in leFieldList, so that the user gets
' the right kind of editor for the bulk change. The validating handler first resets the controls
' through Disablecontrols. It then maps the selected field value to an editor: a check box, a text
' box, a lookup filled by Fillcombo under a category key, or a file import button with its data
' grid. visiblecontrol captions, colours and enables a label and its editor, and passes text boxes
' to settextproperties, which sets their length limits from the same field value. Option Compare
' Text makes string equality tests here, such as the CDSL check, ignore case.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs each time the field list is validated, so a new choice replaces the editors shown for
    ''' the previous one.
    ''' </summary>
    Private Sub leFieldList_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leFieldList.Validating
        Try

            ' Resets the form before anything is shown, so the controls of an earlier field do not
            ' stay active when the new field needs different ones.
            Disablecontrols()

            ' A blank or spaces-only selection leaves the form in its reset state, with no editor
            ' enabled.
            If sender.text.trim = "" Then
                Exit Sub
            End If

            ' Values that no case lists, such as 0 or anything above 77, fall through and leave
            ' every control as the reset left it.
            Select Case leFieldList.EditValue

                Case 1
                    ' CH Bank Account Closing
                    visiblecontrol(lblcheckedit, ctrlCheckedit1)


                Case 2
                    'Pincode 
                    visiblecontrol(lblTextEdit, ctrlTextEdit1)


                Case 3
                    'BankCode 
                    visiblecontrol(lblTextEdit, ctrlTextEdit1)


                Case 4
                    'BsdaAccount 
                    visiblecontrol(lblTextEdit, ctrlTextEdit1)

                Case 6
                    'CtclSoftware
                    visiblecontrol(lblTextEdit, ctrlTextEdit1)
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    ' This must come after visiblecontrol, which sets the label to the field's
                    ' display text; setting the caption earlier would let that call overwrite it.
                    lblLookupEdit.Text = "CTCL Software Provider"
                    Call Fillcombo(ctrlLookUpEdit1, "CTCL")

                Case 7
                    'ECN
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    grConImportData.Visible = True

                Case 8
                    'Certificate
                    visiblecontrol(lblcheckedit, ctrlCheckedit1)

                ' The editor for this field depends on the option combo: with CDSL (in any letter
                ' case) the user picks from the BSDA lookup, and otherwise the user ticks a check
                ' box.
                Case 12
                    'BSDA Document 
                    If cboOption.Text.Trim = "CDSL" Then
                        visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                        Call Fillcombo(ctrlLookUpEdit1, "BSDA")
                    Else
                        visiblecontrol(lblcheckedit, ctrlCheckedit1)
                    End If

                Case 9, 10, 11
                    'TCN No, Reaying Date, Reject Remark
                    visiblecontrol(lblTextEdit, ctrlTextEdit1)

                Case 13
                    ' BSDA Document Date
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    grConImportData.Visible = True

                Case 14
                    'Client Profile Code-POA Document 
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Profile Code"
                    Call Fillcombo(ctrlLookUpEdit1, "Profile")


                Case 15
                    'STCI Option 
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "STCI 2or3in Option"
                    Call Fillcombo(ctrlLookUpEdit1, "STCI")

                Case 16
                    'RC and B2B Option 
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "RC/B2B Option"
                    Call Fillcombo(ctrlLookUpEdit1, "RC/B2B")

                Case 17
                    ' Tax and Court Documents
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    grConImportData.Visible = True

                Case 18
                    ' Tax and Court Documents Date
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    grConImportData.Visible = True

                ' All of these fields are switched on or off with the check box only.
                Case 19, 20, 21, 22, 23, 24, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 40, 41, 42, 50

                    visiblecontrol(lblcheckedit, ctrlCheckedit1)

                Case 25, 45
                    'BirthRegisgationNo_Front shet
                    visiblecontrol(lblTextEdit, ctrlTextEdit1)

                ' These fields, including 5, take their values from an imported file shown in the
                ' grid, not from a single editor.
                Case 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 66, 67, 68, 69, 70
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    grConImportData.Visible = True

                Case 39
                    'Client Billing Master Frequency 
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Billing Frequency"
                    Call Fillcombo(ctrlLookUpEdit1, "Billing")

                Case 44
                    'Client Risk category flag 
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Risk Category Flag"
                    Call Fillcombo(ctrlLookUpEdit1, "Risk")

                Case 46
                    'Client Statement Master Frequency 
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Statement Frequency"
                    Call Fillcombo(ctrlLookUpEdit1, "Statement")

                Case 47
                    'Annual Income
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Annual Income"
                    Call Fillcombo(ctrlLookUpEdit1, "Income")

                Case 57
                    ' DP account Closing
                    visiblecontrol(lblcheckedit, ctrlCheckedit1)

                Case 58
                    'ECAS Mode 
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "ECAS Mode"
                    Call Fillcombo(ctrlLookUpEdit1, "ECAS")

                ' This is the only case that enables two editors together. Example for 64:
                ' lblcheckedit gets the field's text, lblLookupEdit first gets the field's text
                ' and is then renamed "Client Status", and the lookup is filled under the "CS"
                ' key.
                Case 64
                    'Client Status Master 
                    visiblecontrol(lblcheckedit, ctrlCheckedit1)
                    visiblecontrol(lblLookupEdit, ctrlLookUpEdit1)
                    lblLookupEdit.Text = "Client Status"
                    Call Fillcombo(ctrlLookUpEdit1, "CS")

                ' For this case and for 72, 76 and 77, the hyperlink names the master list that
                ' the imported codes relate to; 73 to 75 show the import controls without it.
                Case 71
                    '   Client Bank Code
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "(Bank Master)"

                Case 72
                    '   Commodity Item Code
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "(Commodity Item Master)"

                Case 73
                    '   Commodity Item Expiry Date
                    Call visiblecontrol(lblImportFile, btnImportFile)

                Case 74
                    '   Commodity Item Long Description
                    Call visiblecontrol(lblImportFile, btnImportFile)

                Case 75
                    '   Commodity Item Short Description
                    Call visiblecontrol(lblImportFile, btnImportFile)

                Case 76
                    '   Sub Category Code
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "(Sub Category Master)"

                Case 77
                    '   Commodity Category Code
                    Call visiblecontrol(lblImportFile, btnImportFile)
                    hylnkMaster.Visible = True
                    hylnkMaster.Text = "(Commodity Category Master)"


            End Select

        Catch ex As Exception
            ' Any error in the switch is passed to CatchOperations with this form, and validation
            ' is not cancelled.
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Takes Object parameters and reaches text, forecolor, enabled and name through late binding,
    ''' so any label and editor pair can be passed. For the non-import editors it only sets colour,
    ''' enabling and caption, not Visible.
    ''' </summary>
    Private Sub visiblecontrol(labelcontrl As Object, control As Object)
        Try
            labelcontrl.forecolor = Color.Blue
            labelcontrl.text = leFieldList.Text
            control.forecolor = Color.Blue
            control.enabled = True

            ' Controls are recognised by their Name string, so renaming ctrlTextEdit1 or
            ' btnImportFile in the designer would silently skip the matching block.
            If control.name = "ctrlTextEdit1" Then
                Call settextproperties()
            End If
            ' The import button is set to black instead of blue. This block also shows the file
            ' label, the grid container and the sample-file link, so callers get the whole import
            ' area from one call.
            If control.name = "btnImportFile" Then
                control.forecolor = Color.Black
                control.enabled = True
                lblImportFile.Visible = True
                btnImportFile.Visible = True
                grConImportData.Visible = True
                hylnkSampleFile.Visible = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the text box's input limits from the current field value and is called only from
    ''' visiblecontrol when the editor is ctrlTextEdit1.
    ''' </summary>
    Private Sub settextproperties()

        Try

            ' Fields not listed here (for example 25) keep whatever MaxLength and mask the text
            ' box already had, because this method does not reset them.
            Select Case leFieldList.EditValue
                Case 2
                    ' Pincode
                    ctrlTextEdit1.Properties.MaxLength = 2
                Case 3
                    'BankCode 
                    ctrlTextEdit1.Properties.MaxLength = 10
                ' Field 45 reaches this method through the 25, 45 case in the validating handler
                ' and shares the 10-character limit with field 4.
                Case 4, 45
                    'BsdaAccount ,BirthRegistration No,  

                    ctrlTextEdit1.Properties.MaxLength = 10

                Case 6, 9, 10
                    ' CTCL Software Provider,TCN No, Reaying Date
                    ctrlTextEdit1.Properties.MaxLength = 1

                Case 11
                    ' Reject Remark
                    ctrlTextEdit1.Properties.MaxLength = 2
                    ' With the n0 numeric mask and a MaxLength of 2, the box accepts whole numbers
                    ' such as 42, with no decimal places.
                    ctrlTextEdit1.Properties.Mask.EditMask = "n0"
                    ctrlTextEdit1.Properties.Mask.MaskType = Mask.MaskType.Numeric


            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
End Class
