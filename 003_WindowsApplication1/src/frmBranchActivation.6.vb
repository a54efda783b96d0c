' Drives a DevExpress branch-activation form in which an operator name and branch code are
' checked, a firm grid is loaded, and three grids have their activation column toggled in bulk.
' The field type gates every check: it starts empty, the Validating handlers and the branch
' Validated handler return early while it is empty, and a keystroke in cTxtUserCreatedAS sets it
' to "FIRM". ChkValue being True also bypasses the blank and existence checks. Option Compare Text
' makes every string comparison here case-insensitive, so login type and flag tests ignore letter
' case.
Option Compare Text
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports TORVEDOR
Imports System.DateTime
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports System.Math
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Printing.Native.PrintingSetupService

Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Private Variable Decleration "
    ''' <summary>
    ''' Empty until a key is pressed in cTxtUserCreatedAS; while empty, both Validating handlers and
    ''' ctxtBranchCode_Validated do nothing.
    ''' </summary>
    Dim type As String
    ''' <summary>
    ''' When True, the operator-name checks are skipped, and so are the broker branch-code checks.
    ''' </summary>
    Dim ChkValue As Boolean
    ''' <summary>
    ''' Builds the SQL text for the branch-activation lookup in ctxtBranchCode_Validated.
    ''' </summary>
    Dim objMasterother As clsMasterother
    ''' <summary>
    ''' Builds the SQL text for the firm list loaded by FillFirmDetails.
    ''' </summary>
    Dim objLdmasterdetails As clsLdmasterdetails

#End Region

#Region " Public Disclose "
#End Region

#Region " Method "
    ''' <summary>
    ''' Splits the value on SeparatorCaption, trims each piece and puts a new line before it, so the
    ''' result begins with a line break. For example, "A , B" with separator "," gives vbNewLine
    ''' &amp; "A" &amp; vbNewLine &amp; "B".
    ''' </summary>
    Private Function getAdd(ByRef vadd) As String
        Try
            getAdd = ""
            Dim vadd1() As Object
            vadd1 = Split(vadd, SeparatorCaption)
            For k As Integer = 0 To vadd1.Length - 1
                getAdd = getAdd + vbNewLine + Trim(vadd1(k)) + ""
            Next

        Catch Ex As Exception
            ' On an error the function returns whatever it had built up to that point.
            HandleProgramError(Ex, Me)
        End Try
    End Function
#End Region

#Region " Events "
#End Region

#Region "Set2Obj"

#End Region

#Region "change to object data"

    ''' <summary>
    ''' Runs only when the operator name, branch code and type are all set. The branch code is
    ''' looked up with query mode 3.
    ''' </summary>
    Private Sub ctxtBranchCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtBranchCode.Validated
        Dim Sql As String
        Dim ErrorMsg As String
        Dim DtBranchActivation As DataTable

        If ctxtOperatorname.Text.Trim = "" Then
            Exit Sub
        Else
            If ctxtBranchCode.Text.Trim = "" Then
                Exit Sub
            End If
            If type = "" Then
                Exit Sub
            End If

            Sql = ""
            ErrorMsg = ""

            DtBranchActivation = New DataTable

            ' sender.Text is the branch code, because only ctxtBranchCode raises this event.
            Sql = objMasterother.getBranchActivation(RoleMenu, 3, "", "", sender.Text, 0, "", UserBranch)
            DtBranchActivation = CcmGetDatatable(Sql, ServiceTypeMaster, InternalTrust, serviceHost(0), ErrorMsg, UserBranch)

            ' A Nothing table, for example after a failed service call, is passed over without any
            ' message. Only an empty result warns the user and moves focus back.
            If Not DtBranchActivation Is Nothing Then
                If DtBranchActivation.Rows.Count <> 0 Then
                    Exit Sub
                Else
                    If XtraMessageBox.Show("With this branch no branch is defined, TYPE VIEW or SELECT Branch Code", "Error: " & Me.Text) = Windows.Forms.DialogResult.Yes Then
                    End If
                    ctxtBranchCode.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills grConFirmDetail from query mode 9 for the user's branch. The grid is re-bound only
    ''' when rows come back; otherwise it keeps its earlier data source.
    ''' </summary>
    Private Sub FillFirmDetails()
        Dim Sql As String
        Dim ErrorMsg As String
        Dim temp_DtFirm As DataTable

        Sql = ""
        ErrorMsg = ""
        Sql = objLdmasterdetails.getALLFirmnumber(RoleMenu, 9, UserBranch)
        temp_DtFirm = CcmGetDatatable(Sql, ServiceTypeMaster, InternalTrust, serviceHost(0), ErrorMsg, UserBranch)

        If Not temp_DtFirm Is Nothing Then
            If temp_DtFirm.Rows.Count > 0 Then
                grConFirmDetail.DataSource = temp_DtFirm.DefaultView
            End If
        End If


        ' Clears only the local variable; the grid still holds the table's DefaultView.
        temp_DtFirm = Nothing
    End Sub
#End Region

#Region "Control Event"
    ''' <summary>
    ''' Sets or clears ckactivate as 1 or 0 on each row index from 0 to RowCount - 1 of the
    ''' brokerage view.
    ''' </summary>
    Private Sub chkSelectAllBrok_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAllBrok.CheckStateChanged
        If Me.chkSelectAllBrok.CheckState = CheckState.Checked Then
            For RowIndex As Integer = 0 To grVwuserbrokerage.RowCount - 1
                CType(grVwuserbrokerage, ColumnView).SetRowCellValue(RowIndex, "ckactivate", 1)
            Next
        Else
            For RowIndex As Integer = 0 To grVwuserbrokerage.RowCount - 1
                CType(grVwuserbrokerage, ColumnView).SetRowCellValue(RowIndex, "ckactivate", 0)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Works the same way as the brokerage handler, but on the profile view.
    ''' </summary>
    Private Sub chkselectAllProfile_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkselectAllProfile.CheckStateChanged
        If Me.chkselectAllProfile.CheckState = CheckState.Checked Then
            For RowIndex As Integer = 0 To grVwuserProfile.RowCount - 1
                CType(grVwuserProfile, ColumnView).SetRowCellValue(RowIndex, "ckactivate", 1)
            Next
        Else
            For RowIndex As Integer = 0 To grVwuserProfile.RowCount - 1
                CType(grVwuserProfile, ColumnView).SetRowCellValue(RowIndex, "ckactivate", 0)
            Next
        End If
    End Sub
    ''' <summary>
    ''' The branch grid stores activation as "T"/"F" in a column named Ckactivate, not as 1/0 like
    ''' the other two grids.
    ''' </summary>
    Private Sub chkselectallBranch_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkselectallBranch.CheckStateChanged
        If Me.chkselectallBranch.CheckState = CheckState.Checked Then
            For RowIndex As Integer = 0 To grVwBranchActivation.RowCount - 1
                CType(grVwBranchActivation, ColumnView).SetRowCellValue(RowIndex, "Ckactivate", "T")
            Next
        Else
            For RowIndex As Integer = 0 To grVwBranchActivation.RowCount - 1
                CType(grVwBranchActivation, ColumnView).SetRowCellValue(RowIndex, "Ckactivate", "F")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Any key here sets type, which turns on validation across the form. F2 also opens the
    ''' double-click picker.
    ''' </summary>
    Private Sub cTxtUserCreatedAS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cTxtUserCreatedAS.KeyDown
        type = "FIRM"
        If e.KeyCode = Keys.F2 Then
            cTxtUserCreatedAS_DoubleClick(sender)
        End If
    End Sub
    ''' <summary>
    ''' For these non-broker login types, the branch is forced to HeadOffice and the firm row whose
    ''' SZBRANCH matches cValue is picked.
    ''' </summary>
    Private Sub cboLoginType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoginType.Validated
        If cboLoginType.Text = "CASHIER" Or cboLoginType.Text = "BACK OFFICE" Or cboLoginType.Text = "CLERK" Or cboLoginType.Text = "VIEW" Or cboLoginType.Text = "ADMIN" Or cboLoginType.Text = "DBSTAFF" Then
            Me.ctxtBranchCode.Text = HeadOffice

            Dim idx As Integer = grvwFirmDetail.LocateByValue("SZBRANCH", cValue)

            ' LocateByValue returns a negative index when no row matches, so in that case nothing
            ' is picked.
            If Not idx < 0 Then
                CType(grvwFirmDetail, ColumnView).SetRowCellValue(idx, "Pick", 1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' A branch code is required only for the BROKER login type. A blank code, or a True result
    ''' from ChkBranchExist, sends focus back to the box.
    ''' </summary>
    Private Sub ctxtBranchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtBranchCode.Validating
        If type = "" Then
            Exit Sub
        Else
            If ctxtOperatorname.Text.Trim = "" Then
                Exit Sub
            Else
                If cboLoginType.Text <> "BROKER" Then
                    Exit Sub
                Else
                    If ChkValue = True Then

                    Else
                        If Me.ctxtBranchCode.Text.Trim = "" Then
                            If XtraMessageBox.Show("You can't keep blank,TYPE VIEW or SELECT Branch Code", "Error: " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                            End If
                            Me.ctxtBranchCode.Focus()
                            Exit Sub
                        Else

                            If ChkBranchExist(Me.ctxtBranchCode.Text) Then
                                Me.ctxtBranchCode.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Once the name is confirmed, the branch and role details are loaded first, then the firm
    ''' grid, and only then is the login type defaulted. This order lets a later change of login
    ''' type in cboLoginType_Validated pick a row in an already-filled firm grid.
    ''' </summary>
    Private Sub ctxtOperatorname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOperatorname.Validating
        If type = "" Then
            Exit Sub
        Else
            If ChkValue = True Then
                Exit Sub
            Else

                If Me.ctxtOperatorname.Text.Trim = "" Then
                    If XtraMessageBox.Show("You can't keep blank,TYPE VIEW or SELECT USER ", "Error: " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                    End If
                    Me.ctxtOperatorname.Focus()
                    Exit Sub
                Else
                    'CHECK USER EXIST OR NOT IN LDUSERDETAILS TABLE
                    If ChkUserExist(Me.ctxtOperatorname.Text) Then
                        Me.ctxtOperatorname.Focus()
                        Exit Sub
                    End If

                    'GET USER BRANCH AND ROLE DETAILS FROM LDUSERDETAILS TABLE

                    FillbranchDetailsByOperatorname(Me.ctxtOperatorname.Text.Trim)

                    FillFirmDetails()

                    'SET DEFAULT ROLE LOGIN

                    cboLoginType.Text = "BROKER"
                    ' Unless UserInfo(16) is "Y", the combo is disabled, which locks the login
                    ' type to BROKER.
                    If UserInfo(16) = "Y" Then
                    Else
                        Me.cboLoginType.Enabled = False
                    End If

                    Dim dr As Object = getbrokercode(Me.ctxtOperatorname.Text.Trim)

                End If
            End If
        End If
    End Sub

#End Region

#Region "Data Access"


#End Region

End Class
