' Drives a brokerage-variation entry form whose lookup editors fill their lists on demand: a query
' string is built by ObjMaster or ObjMasterOther and run through getDataTable or GetLookupTable.
' The chosen firm is the key everything else depends on, since the branch list, the family-code
' search and the family-code checks all read leldfirmname.EditValue. Checkboxes enable or clear
' their matching editors, and F2 on either family-code box opens a shared search dialog that
' receives its inputs through global variables. ValidateKey checks that a branch or record exists
' and updates the dirty flag. Option Compare Text makes every string "=" comparison below
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraBars.Docking
Imports TORVEDOR
Imports TORVEDOR.clsMasterother
Imports TORVEDOR.clsLdmasterdetails
Imports TORVEDOR.clsMasterLookup
Imports System.ComponentModel
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class frmBrokVariation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When True, the family-code Validated handlers leave an empty box without showing a message.
    ''' </summary>
    Private bIsType As Boolean
    ''' <summary>
    ''' Set only by ValidateKey "I", from comparing bIsFlag with bDirt.
    ''' </summary>
    Private bIsDirty As Boolean
    Private bIsFlag As Boolean
    Private bDirt As Boolean
    Dim ObjMasterOther As New clsMasterother
    Dim ObjMaster As clsLdmasterdetails

    Private Sub leldfirmname_BeforePopUp(sender As Object, e As System.EventArgs)
        Dim pcMsg As String = ""
        Dim pcList As String = ""
        Try
            If leldfirmname.Properties.DataSource Is Nothing Then
                If gLoginInfo(16) = "D" Then
                    ' Mode 6 is used when login field 16 is "D", and mode 4 otherwise.
                    pcMsg = ObjMaster.getALLFirmnumber(gSQLId, 6, gsFindestdate)
                Else
                    pcMsg = ObjMaster.getALLFirmnumber(gSQLId, 4, gsFindestdate)
                End If
                ' The guard above makes this load run once per form, so the columns below are
                ' added only once.
                leldfirmname.Properties.DataSource = getDataTable(pcMsg, gcon, gclsmsg, gNavMsg(0), pcList, gsFindestdate).DefaultView
                leldfirmname.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leldfirmname.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                leldfirmname.Properties.ShowPopupShadow = False
                Dim ch As Integer
                ch = leldfirmname.Properties.Columns.Add(New LookUpColumnInfo(gclsmsg.firmname, 20, "Firm Name"))
                ch = leldfirmname.Properties.Columns.Add(New LookUpColumnInfo(gclsmsg.firmnumber, 10, "No"))
                leldfirmname.Properties.DisplayMember = gclsmsg.firmname
                leldfirmname.Properties.ValueMember = gclsmsg.firmnumber
                ' The firm number is hidden but is the ValueMember, so EditValue holds the number
                ' while the name is displayed.
                leldfirmname.Properties.Columns(gclsmsg.firmnumber).Visible = False
            End If
        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks each typed character against clsValidate's rule, passing the editor's NullText, and
    ''' replaces KeyChar for rejected characters so they are not entered.
    ''' </summary>
    Private Sub leldfirmname_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim obj As New clsValidate.CustomValidationRule()
            Dim bValid As Boolean = obj.Validate(sender, e.KeyChar, sender.Properties.NullText)
            If bValid = False Then e.KeyChar = ""
        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' A blank firm cancels validation so focus cannot leave the editor; otherwise focus moves on
    ''' to the exchange lookup before validateNarration runs.
    ''' </summary>
    Private Sub leldfirmname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try
            If leldfirmname.Text.Trim.ToString = "" Then
                XtraMessageBox.Show(getMsg("msg_type"), gCommon.AppCaption & Me.Text, MessageBoxButtons.OK)
                leldfirmname.Focus()
                e.Cancel = True
                Exit Sub
            End If
            leExchange.Focus()
            validateNarration()
        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Sub
    Private Sub leExchange_BeforePopUp(sender As Object, e As System.EventArgs)
        Dim pcMsg As String = ""
        Dim pcList As String = ""
        ' Clearing the source first makes the check below always pass, so the custodian list is
        ' queried again on every popup.
        leExchange.Properties.DataSource = Nothing
        Try
            With leExchange
                If .Properties.DataSource Is Nothing Then
                    pcMsg = ObjMaster.getLDCustodian(gSQLId, 5, "", "", "", gsFindestdate)
                    .Properties.DataSource = GetLookupTable(pcMsg, gsFindestdate).DefaultView
                    ' Because the list reloads on each popup, columns are added only when none
                    ' exist, which keeps the Code column from being duplicated.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("code", 30, "Code"))
                    End If
                    .Properties.DisplayMember = "code"
                    .Properties.ValueMember = "code"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads on every popup with the current firm's EditValue, so the branch list follows any
    ''' change of firm.
    ''' </summary>
    Private Sub lebranchcode_BeforePopUp(sender As Object, e As System.EventArgs)
        Dim pcMsg As String = ""
        Dim pcList As String = ""
        Try
            pcMsg = ObjMasterOther.getBrokerageVariation(gSQLId, 4, "", "", leldfirmname.EditValue, "", "", "", False, False, "", "", gsFindestdate)
            With lebranchcode.Properties
                .DataSource = getDataTable(pcMsg, gcon, gclsmsg, gNavMsg(0), pcList, gsFindestdate).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                .ShowPopupShadow = False
                If Me.lebranchcode.Properties.Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo("MCODE", 20, "Code"))
                    .Columns.Add(New LookUpColumnInfo("MNAME", 20, "Name"))
                End If
                .DisplayMember = "MCODE"
                ' Display and value differ here: Text shows MCODE while EditValue holds MNAME, and
                ' the other handlers read lebranchcode.Text.
                .ValueMember = "MNAME"
            End With
        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Sub
    Private Sub nchkBranchSelection_CheckedChanged(sender As Object, e As System.EventArgs)
        ' Checking the box enables the branch lookup and loads it at once; unchecking it disables
        ' the lookup and clears its value.
        If nchkBranchSelection.Checked = True Then
            lebranchcode.Enabled = True
            lebranchcode_BeforePopUp(sender, e)
        Else
            lebranchcode.Enabled = False
            lebranchcode.EditValue = Nothing
        End If
    End Sub
    Private Sub nchkProduct_CheckedChanged(sender As Object, e As System.EventArgs)
        ' The opposite sense of the branch box: checked disables and clears the product, unchecked
        ' enables it and loads its list.
        If nchkProduct.Checked = True Then
            leProduct.Enabled = False
            leProduct.EditValue = Nothing
        Else
            leProduct.Enabled = True
            leProduct_BeforePopUp(sender, e)
        End If
    End Sub
    Private Sub nchkOldBrokCode_CheckedChanged(sender As Object, e As System.EventArgs)
        If nchkOldBrokCode.Checked = True Then
            leOldBrokCode.Enabled = False
            leOldBrokCode.EditValue = Nothing
        Else
            leOldBrokCode.Enabled = True
        End If
    End Sub
    Private Sub nchkFamilyCode_Click(sender As Object, e As System.EventArgs) Handles nchkFamilyCode.Click
        If nchkFamilyCode.Checked = True Then
            ctxtFamilyCodeFrom.Enabled = True
            ctxtFamilyCodeTo.Enabled = True
        Else
            ctxtFamilyCodeFrom.Enabled = False
            ctxtFamilyCodeTo.Enabled = False
            ctxtFamilyCodeFrom.Text = ""
            ctxtFamilyCodeTo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' One handler serves both family-code boxes, and the result is written to whichever box raised
    ''' the key. The search dialog reads gsTitle, gcbFirm and gcbBranch, so they must be set before
    ''' ShowDialog; gsTitle is reset afterwards.
    ''' </summary>
    Private Sub ctxtFamilyCodeFrom_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtFamilyCodeFrom.KeyDown, ctxtFamilyCodeTo.KeyDown
        Dim cSource As New frmCommonSearch
        Try
            If e.KeyCode = Keys.F2 Then
                gsTitle = "Family Code"
                ' With no firm chosen, EditValue is Nothing and ToString throws, and the Catch
                ' below handles it.
                gcbFirm = leldfirmname.EditValue.ToString
                gcbBranch = UCase(lebranchcode.Text)
                Dim pcdone As DialogResult = cSource.ShowDialog(Me)
                gsTitle = ""
                If cSource.pcSearchRetString <> "" Then
                    ' The returned string is split on gSeparater and the second field is used; for
                    ' example "F|X01" with a "|" separator puts "X01" into the box.
                    Dim chr() = Split(cSource.pcSearchRetString, gSeparater)
                    sender.Text = chr(1).ToString
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            handleddlException(ex, Me)
        Finally
            ' Runs on the early Exit Sub and on errors as well, so the dialog is always disposed.
            cSource.Dispose()
        End Try
    End Sub
    Private Sub ctxtFamilyCodeFrom_Validated(sender As Object, e As System.EventArgs) Handles ctxtFamilyCodeFrom.Validated
        Dim pcMsg As String = ""
        Dim pcList As String = ""
        ' Nothing is checked until a firm has been chosen.
        If leldfirmname.EditValue = "" Then
            Exit Sub
        End If
        ' An empty box is skipped silently while bIsType is set; otherwise the user is told and
        ' focus moves to the branch lookup.
        If ctxtFamilyCodeFrom.Text.Trim = "" Then
            If bIsType Then
                Exit Sub
            End If
            XtraMessageBox.Show(getMsg("msg_type"), gCommon.AppCaption & Me.Text)
            lebranchcode.Focus()
            Exit Sub
        End If
        Try
            ' The From code is checked through the family-code lookup, filtered by branch text and
            ' firm.
            pcMsg = ObjLookUp.getldfamilycode(gSQLId, 1, ctxtFamilyCodeFrom.Text, lebranchcode.Text, leldfirmname.EditValue, Nothing)
            Dim dt As DataTable
            dt = getDataTable(pcMsg, gcon, gclsmsg, gNavMsg(0), pcList, Nothing)
            dt = Nothing
        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Sub
    Private Sub ctxtFamilyCodeTo_Validated(sender As Object, e As System.EventArgs) Handles ctxtFamilyCodeTo.Validated
        Dim pcMsg As String = ""
        Dim pcList As String = ""
        If leldfirmname.EditValue = "" Then
            Exit Sub
        End If
        If ctxtFamilyCodeTo.Text.Trim = "" Then
            If bIsType Then
                Exit Sub
            End If
            XtraMessageBox.Show(getMsg("msg_type"), gCommon.AppCaption & Me.Text)
            lebranchcode.Focus()
            Exit Sub
        End If
        Try
            ' The To code is checked with brokerage-variation query mode 5 instead, using the same
            ' branch and firm filters.
            pcMsg = ObjMasterOther.getBrokerageVariation(gSQLId, 5, "", lebranchcode.Text, leldfirmname.EditValue, ctxtFamilyCodeTo.Text, "", "", False, False, "", "", gsFindestdate)
            Dim dt As DataTable
            dt = getDataTable(pcMsg, gcon, gclsmsg, gNavMsg(0), pcList, gsFindestdate)
            dt = Nothing
        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False unless the "M" branch check finds rows: an empty cBr, an unknown pcType, a
    ''' Nothing table and the whole "I" path all end with the default False.
    ''' </summary>
    Private Function ValidateKey(ByVal pcType As String, Optional ByVal cBr As String = "", Optional ByRef cFirm As String = "", Optional ByVal cSub As String = "") As Boolean
        ' ============================================= 
        ' For Existance Checking 
        ' =============================================
        Dim pcMsg As String = "", SearchSql As String, pcList As String = ""
        Dim pcdt As DataTable
        Dim clsVal As clsValidate = New clsValidate

        Try
            If cBr = "" Then
                Exit Function
            End If
            Select Case pcType

                Case "M"
                    ' Mode 4 with the branch text and firm confirms that the branch has rows.
                    pcMsg = ObjMasterOther.getBrokerageVariation(gSQLId, 4, "", lebranchcode.Text, leldfirmname.EditValue, "", "", "", False, False, "", "", gsFindestdate)
                    pcdt = getDataTable(pcMsg, gcon, gclsmsg, gNavMsg(0), pcList, gsFindestdate)
                    If Not pcdt Is Nothing Then
                        If pcdt.Rows.Count > 0 Then
                            ValidateKey = True
                        Else
                            Dim chk As DialogResult = XtraMessageBox.Show("Record Does not Exists in the File, Visit a Different Branch = ", "Information")
                            ValidateKey = False
                            ' A branch with no rows is cleared and given focus again, so the user
                            ' must pick another branch.
                            lebranchcode.Text = ""
                            lebranchcode.Focus()
                        End If
                    End If
                    pcdt = Nothing
                Case "I"
                    ' cFirm is ByRef, so when it is empty the caller gets the trimmed firm from
                    ' the lookup.
                    If cFirm = "" Then
                        cFirm = leldfirmname.EditValue.ToString.Trim
                    End If
                    pcMsg = ObjMasterOther.getBrokerageVariation(gSQLId, 6, "", "", leldfirmname.EditValue, "", cBr, "", False, False, "", "", gsFindestdate)
                    ' GetRecord returns "" when nothing matches, and gsFindestdate must convert to
                    ' an integer here.
                    SearchSql = clsVal.GetRecord(pcMsg, CInt(gsFindestdate))
                    If SearchSql = "" Then
                        ' The assignment stores a comparison result. With bIsFlag True and bDirt
                        ' False, no match gives True and a match gives False.
                        bIsDirty = bIsFlag <> bDirt
                    Else
                        bIsDirty = bIsFlag = bDirt
                    End If
            End Select


        Catch ex As Exception
            handleddlException(ex, Me)
        End Try
    End Function
End Class
