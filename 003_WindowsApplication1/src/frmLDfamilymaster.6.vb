' Validates the family master form's fields, loads the Domocile lookup, and handles grid
' navigation and the toolbar's Reset and Get Code actions. pcMode gates most of it: the field
' validators do nothing while it is empty, ResetForm sets it to "Browse", and grid key navigation
' is blocked in "Browse" or "Add". Grid key navigation and code search both load a record through
' LoadGridData and move DNFillDisplay to the matching position. Option Compare Text makes string
' comparisons here case-insensitive, including the pcMode checks and the menu caption checks.
Option Compare Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars.Docking2010
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports CCMService.Common
Imports CCMService.Authentication
Imports System.ServiceModel
Imports CCMService.Entity
Imports System.Security.Policy
Imports System.Security.Cryptography

Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the state/city/country query text that the Domocile lookup runs.
    ''' </summary>
    Dim ldmasterdtl As TORVEDOR.clsLdmasterdetails
    Dim ld As LDToolBar
    ''' <summary>
    ''' Row table indexed by the grid's data source row index; column 0 of each row holds the code
    ''' that LoadGridData takes.
    ''' </summary>
    Private dtg As DataTable

    Dim cmnfunc As LDcommonFunctions
    Dim tooltip As CCMToolTipCtrl
    ''' <summary>
    ''' Current form mode: empty skips field validation, and "Browse" or "Add" blocks loading a
    ''' record from grid keystrokes.
    ''' </summary>
    Dim pcMode As String

#Region "LDFirmsubstitution Clicks"


#End Region
#Region "Textbox Validaters"

#Region "Fielddefonitions"
#Region "FamilyAddress1Fielddefenition"
    ''' <summary>
    ''' Despite its name, this handler runs when address 3 is validated: a filled address 3 requires
    ''' address 1 and then address 2, and only the first blank one is reported and focused.
    ''' </summary>
    Private Sub ctxtFamilyAddress1_Validating(sender As Object, e As CancelEventArgs) Handles ctxtfamilyadd3.Validating
        Try
            If pcMode = "" Then Exit Sub
            ' A blank address 3 places no requirement on the other lines.
            If Me.ctxtfamilyadd3.Text.ToString().Trim() = "" Then
            Else
                If Me.ctxtfamilyadd1.Text.ToString().Trim() = "" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Address 1 is Mandatory", "TELVIDEX TRUST" + " " + Me.Text, MessageBoxButtons.OK)
                    Me.ctxtfamilyadd1.Focus()
                    Return
                End If
                If Me.ctxtfamilyadd2.Text.ToString().Trim() = "" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Address 2 Is Mandatory", "TELVIDEX TRUST" + " " + Me.Text, MessageBoxButtons.OK)
                    Me.ctxtfamilyadd2.Focus()
                    Return
                End If
            End If
        Catch ex As Exception
            Call LogException(ex, Me)
        End Try
    End Sub
#End Region
#Region "FamilyAddress2Fielddefenition"
    ''' <summary>
    ''' A filled address 2 requires address 1; a blank address 2 requires nothing.
    ''' </summary>
    Private Sub ctxtFamilyAddress2_Validating(sender As Object, e As CancelEventArgs) Handles ctxtfamilyadd2.Validating
        Try
            If pcMode = "" Then Exit Sub
            If Me.ctxtfamilyadd2.Text.ToString().Trim() = "" Then
            Else
                If Me.ctxtfamilyadd1.Text.ToString().Trim() = "" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Address 1 is Mandatory", "TELVIDEX TRUST" + " " + Me.Text, MessageBoxButtons.OK)
                    Me.ctxtfamilyadd1.Focus()
                    Return
                End If
            End If
        Catch ex As Exception
            Call LogException(ex, Me)
        End Try
    End Sub
#End Region
#Region "FamilyAddress3Fielddefenition"
    ''' <summary>
    ''' Runs when address 1 is validated. For example, with address 2 = "Main Road" and address 1
    ''' left blank, the message appears and focus returns to address 1.
    ''' </summary>
    Private Sub ctxtFamilyAddress3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtfamilyadd1.Validating
        Try
            If pcMode = "" Then Exit Sub
            If Me.ctxtfamilyadd2.Text.ToString().Trim() = "" Then
            Else
                If Me.ctxtfamilyadd1.Text.ToString().Trim() = "" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Address 1 is Mandatory", "TELVIDEX TRUST" + " " + Me.Text, MessageBoxButtons.OK)
                    Me.ctxtfamilyadd1.Focus()
                    Return
                End If
            End If
        Catch ex As Exception
            Call LogException(ex, Me)
        End Try
    End Sub
#End Region
#Region "FamilyEmailIDFielddefenition"
    Private Sub ctxtEmailID_Validating(sender As Object, e As CancelEventArgs) Handles ctxtEmailID.Validating
        If pcMode = "" Then Exit Sub
        Dim cmnFxn As New LDcommonFunctions
        Try
            ' An empty email is allowed; only non-empty text goes through LD_EmailCheck.
            If Me.ctxtEmailID.Text <> "" Then
                If cmnFxn.LD_EmailCheck(Me.ctxtEmailID.Text, False) = False Then
                    Dim result As DialogResult = XtraMessageBox.Show("Email ID Not in Proper Format", "TELVIDEX TRUST", MessageBoxButtons.OK)
                    Me.ctxtEmailID.Focus()
                    cmnFxn = Nothing
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call LogException(ex, Me)
        End Try
    End Sub
#End Region
#End Region
#Region "Showtooltip"
    Private Sub ctxtEmailID_InvalidValue(sender As Object, e As InvalidValueExceptionEventArgs) Handles ctxtEmailID.InvalidValue
        ' Selecting Ignore replaces the editor's default invalid-value handling, and the tooltip
        ' below is shown in its place.
        e.ExceptionMode = ExceptionMode.Ignore
        If sender.Equals(Me.ctxtEmailID) Then tooltip.ShowToolTip(Me.ctxtEmailID, "Invalid email address specified.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
    End Sub
#End Region
#End Region
#Region "Gridview Events"
    Private Sub grConfamily_Click(sender As Object, e As EventArgs) Handles grConfamily.Click
        ' Clicking the grid switches on multi-row selection.
        Me.grVwfamily.OptionsSelection.MultiSelect = True
    End Sub
    Private Sub grVwfamily_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwfamily.KeyDown
        Try
            ' Because of Option Compare Text, a mode of "browse" also matches here.
            If pcMode = "Browse" Or pcMode = "Add" Then Exit Sub
            ' A data source index rather than a view handle, so it can index dtg directly; it is
            ' negative when no data row is focused, and then nothing loads.
            Dim index As Integer = Me.grVwfamily.GetFocusedDataSourceRowIndex()
            If index >= 0 Then
                Me.DNFillDisplay.Position = Me.grVwfamily.GetFocusedDataSourceRowIndex
                ' Loads by the code in column 0, passing Nothing as the second argument.
                LoadGridData(dtg.Rows(index).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            Call LogException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Domocile"
    Private Sub chkSaveToCDSL_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveToCDSL.CheckedChanged
        ' The DPID combo can be used only while the checkbox is checked.
        If Me.chkSaveToCDSL.Checked Then
            Me.ccboDPID.Enabled = True
        Else
            Me.ccboDPID.Enabled = False
        End If
    End Sub

    Private Sub leDomocile_HandleCreated(sender As Object, e As EventArgs) Handles leDomocile.HandleCreated
        Dim strvariable1 As String = ""
        Dim strvariable2 As String = ""
        Try
            strvariable1 = ""
            ' Builds the lookup query text from the country value, with selector 4.
            strvariable1 = ldmasterdtl.getLDStatecitycountry(country, 4, strconn)
            With Me.leDomocile.Properties
                ' Runs the query and binds the lookup to the resulting table's default view.
                .DataSource = ClsLdBasic.GetDataTable(strvariable1, rscommon, referencevalue, oradbtruststring(0), strvariable2, strconn).DefaultView
                .SearchMode = SearchMode.AutoComplete
                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                ' Adds the column only once, so a recreated handle does not add a duplicate
                ' column.
                If Me.leDomocile.Properties.Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo("REFERENCECODE", 20, "REFERENCECODE"))
                End If
                .DisplayMember = "REFERENCECODE"
                .ValueMember = "REFERENCECODE"

            End With
        Catch ex As Exception
            Call LogException(ex, Me)
        End Try
    End Sub
#End Region
#Region "ResetCode"
    Private Sub ResetForm() Handles Me.ResetClicked
        Dim pcSource As String = "frmLDfamilymaster"
        ' If the user declines the confirmation, nothing is cleared and the mode stays as it was.
        Dim clearform As Boolean = doYouWantToClearForm(pcSource, Me.Text)
        If clearform = False Then
            Exit Sub

        End If
        Dim objmenu As Object
        Try
            cmnfunc.LD_ClearControls(Me.LayoutControl1)
            pcMode = "Browse"
            cmnfunc.LD_EnableChange(Me.LayoutControl1, True)
            ld.LD_EnableDisableToolBar(Me.brMainMenu, "Browse")
            ' After the toolbar is set to Browse, New and Delete are disabled by their captions;
            ' objmenu is an Object, so Caption and enabled are resolved at run time.
            For Each objmenu In Me.brMainMenu.Items
                If objmenu.Caption = "&New" Or objmenu.Caption = "&Delete" Then
                    objmenu.enabled = False
                End If
            Next
            ' In Browse mode the family grid is read-only while the segment grid stays editable.
            Me.grVwfamily.OptionsBehavior.Editable = False
            Me.grVwldsegmentinformation.OptionsBehavior.Editable = True
            Me.DNFillDisplay.Enabled = False
            Dim res As Boolean = Me.leldfirmname.Focus()
        Catch ex As System.Exception
            Call LogException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Getcode"
    Private Sub getcoderecords() Handles Me.GetCodeClicked
        ' Runs the shared code query and opens the common code browse form on its result.
        Dim dtbfamily As DataTable = LD_GetCode(getcodequery(), Nothing)
        ShareBasicFunction.ShowCodeBrowseForm(dtbfamily, Me, True, Nothing, Nothing, False, True, False)
    End Sub
#End Region
#Region "getcodequery"
    Private Sub getcodesearch() Handles Me.GetCodeSearchClicked
        Try
            ' The code box must be filled before the browse dialog opens.
            If Me.ctxtfamilycode.Text.Trim <> "" Then
                Dim BR As New FrmCommonBrowse
                Dim Qry As String = getcodequery()

                With BR
                    .Location = New Point(100, 100) 'location in the screen, point struco
                    .pcBrowFormCap = "Code Browse"
                    .pcColWidth = "norop+ CODE~Code~1700:NAME~Name~2050"
                    .pcBrowQuery = Qry
                    .pcBrowseInputString = ""
                    ' Manual start position makes the second Location, (100, 200), take effect
                    ' over the earlier one.
                    .StartPosition = FormStartPosition.Manual 'user defined location
                    .Location = New Point(100, 200) 'location in the screen, point struco
                    .mbmultivalue = True
                    .ShowDialog(Me)
                End With
                ' The return string stays Nothing when no selection is returned, and then no
                ' record is loaded.
                If BR.pcBrowRetString IsNot Nothing Then
                    ' The return string must contain at least one ";"; otherwise arr(1) fails and
                    ' the exception is logged by the handler below.
                    Dim arr() As String = Split(BR.pcBrowRetString, ";", -1, CompareMethod.Text)
                    Call LoadGridData(arr(0), arr(1))
                    ' Moves the navigator to the position that the browse form reports for the
                    ' chosen row.
                    Me.DNFillDisplay.Position = BR.pnNetPosition
                End If
                ' The dialog is disposed only after its return values have been read.
                BR.Dispose()
            Else
                Dim result As DialogResult = XtraMessageBox.Show("Code Not Given", "TELVIDEX TRUST" + " " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            Call LogException(ex, Me)
        End Try
    End Sub

#End Region

End Class
