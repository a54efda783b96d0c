' Validates institutional client entry fields on this form. ValidateEntry looks up a branch code
' or a second address line through query text built by clsinst and reports the result as a
' Boolean. SecondAdd checks the first address line as it loses focus. Both read shared form state
' and log any exception through clsError instead of raising it. Option Compare Text makes the
' string comparisons here, including the single-character range tests, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService
Imports TORVEDOR
Imports DevExpress.XtraEditors

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gate for SecondAdd: while this holds an empty string or Nothing, the address check is
    ''' skipped entirely.
    ''' </summary>
    Dim lcmcvalue As String
    ''' <summary>
    ''' Builds the lookup query text for ValidateEntry; if it is Nothing, the call throws, the
    ''' exception is logged and the function returns False.
    ''' </summary>
    Dim clsinst As clsMasterother

    ''' <summary>
    ''' Returns True only when the lookup for mcCheckValue finds a match. Any other mcCheckValue, a
    ''' Nothing table from SearchInMaster, or a caught exception leaves the default of False.
    ''' </summary>
    Public Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "", Optional ByRef mcTooltip As String = "", Optional lccalledfrom As String = "", Optional ByVal lcaddvalue1 As String = "") As Boolean
        Dim lcstr As String = String.Empty
        Dim lcboxname As String = String.Empty
        Dim lcdttb As DataTable
        Dim lcmcrecord As String
        Try
            Select Case mcCheckValue
                Case "ctxtLDBranchcode"
                    ' Query code 28 filters by the selected firm name and the typed branch code;
                    ' ToString throws if the firm editor's EditValue is Nothing.
                    lcstr = clsinst.getInstitutionalClientMast(cashchekid, 28, "", "", leldfirmname.EditValue.ToString.Trim, "", "", "", "", "", ctxtLDBranchcode.Text, "", "", psAUserId)
                    lcdttb = SearchInMaster(lcstr, psDBUser, psPasswd, psConnStrings(0), lcboxname, psAUserId)
                    If Not lcdttb Is Nothing Then
                        If lcdttb.Rows.Count > 0 Then
                            ValidateEntry = True
                        Else
                            ' No matching branch, so the field is cleared and refocused for
                            ' re-entry.
                            Dim Dresult As DialogResult = XtraMessageBox.Show(Branch_Not_Present, Ccm_Alert)
                            ValidateEntry = False
                            ctxtLDBranchcode.Text = ""
                            ctxtLDBranchcode.Focus()
                        End If
                    End If
                    lcdttb = Nothing
                Case "ctxtGenpermline2"
                    ' Query code 29 uses trimmed, upper-cased mcTooltip and mcText; GetRecord
                    ' returning an empty string means no record was found.
                    lcstr = clsinst.getInstitutionalClientMast(cashchekid, 29, "", "", "", "", "", Trim(UCase(mcTooltip)), "", Trim(UCase(mcText)), "", "", "", psAUserId)
                    lcmcrecord = objValidate.GetRecord(lcstr, psAUserId)
                    If (lcmcrecord = "") Then
                        Dim Dresult As DialogResult = XtraMessageBox.Show(Invalid_Input, Ccm_Alert)
                        Return (False)
                    Else
                        Return (True)
                    End If
            End Select
        Catch ex As Exception
            clsError.LogError(ex, Nothing)
        End Try
    End Function
    '==================================
    Private Sub SecondAdd(ByVal mcObject As Object, ByVal mcCancel As CancelEventArgs) Handles ctxtGenpermline1.Validating
        Dim Dresult As DialogResult
        Try
            If lcmcvalue = "" Then
                Exit Sub
            End If
            Dim lcvalue As String = ""
            '======================================================================================line 13
            If pcdatabseAssests(16) = pcCastConstants(2) Or pcdatabseAssests(16) = pcCastConstants.GROUP_BANK Then
                ' An empty line is accepted without further checks, which also keeps the
                ' Substring(0, 1) calls below from failing.
                If mcObject.Text = "" Then
                    Exit Sub
                End If
                If Not (mcObject.Text.ToString.Length > 5) Then
                    If mcObject.Text = " " Then
                        XtraMessageBox.Show(Invalid_Input, Ccm_Alert)
                        mcCancel.Cancel = True
                        mcObject.Focus()
                        Exit Sub
                    End If
                End If
                If mcObject.Text.ToString.Substring(0, 1) = " " Or mcObject.Text.ToString.Substring(0, 1) = "." Then
                    Dresult = XtraMessageBox.Show(Invalid_Input, Ccm_Alert)
                    mcCancel.Cancel = True
                    mcObject.Focus()
                    Exit Sub
                End If
                Dim mplIsNumeric As Integer
                Dim mpllen As Integer = 0
                ' Counts characters other than spaces and periods, stopping once five are found;
                ' the range tests as written accept any such character, so "A. B" counts 2 and
                ' fails.
                For mplIsNumeric = 0 To mcObject.Text.ToString.Length() - 1
                    If mpllen >= 5 Then
                        Exit For
                    End If
                    lcvalue = mcObject.Text.ToString.Substring(mplIsNumeric, 1)
                    If lcvalue <> " " And lcvalue <> "." Then
                        If lcvalue < "0" Or lcvalue > "9" Or lcvalue >= "A" Or lcvalue <= "Z" Then
                            mpllen = mpllen + 1
                        End If
                    End If
                Next
                If mpllen < 5 Then
                    Dresult = XtraMessageBox.Show(Invalid_Input, Ccm_Alert)
                    mcCancel.Cancel = True
                    mcObject.Focus()
                    Exit Sub
                End If
                If IsNumeric(mcObject.Text.ToString.Trim.Replace(".", "")) Then
                    Dresult = XtraMessageBox.Show(Invalid_Input, Ccm_Alert)
                    mcCancel.Cancel = True
                    mcObject.Focus()
                    Exit Sub
                End If
            End If
            '=======================================================================================line 13

            If pcdatabseAssests(16) = pcCastConstants.GROUP_BANK Then
                ' The first line may not repeat the second line, compared trimmed and
                ' case-insensitively. Here the field is cleared rather than the event cancelled,
                ' and the method returns before the later check.
                If ctxtGenpermline1.Text.Trim.ToUpper = ctxtGenpermline2.Text.Trim.ToUpper Then
                    Dresult = XtraMessageBox.Show(First_address_equals_sec, Ccm_Alert)
                    ctxtGenpermline1.Text = ""
                    ctxtGenpermline1.Focus()
                    Exit Sub
                End If
            End If

            '=================================line 9 SND ADDRESS
            If pcdatabseAssests(16) = pcCastConstants(5) Then
                If mcObject.Text = "" Then
                    Exit Sub
                End If
                If Not (mcObject.Text.ToString.Length > 7) Then
                    If mcObject.Text = " " Then
                        Dresult = XtraMessageBox.Show(Invalid_Input_LengthG7, Ccm_Alert)
                        mcCancel.Cancel = True
                        mcObject.Focus()
                        Exit Sub
                    End If
                End If
                If mcObject.Text.ToString.Substring(0, 1) = " " Or mcObject.Text.ToString.Substring(0, 1) = "." Then
                    Dresult = XtraMessageBox.Show(Invalid_Input_LengthG7, Ccm_Alert)
                    mcCancel.Cancel = True
                    mcObject.Focus()
                    Exit Sub
                End If
                Dim mplIsNumeric As Integer
                Dim mpllen As Integer = 0
                For mplIsNumeric = 0 To mcObject.Text.ToString.Length() - 1
                    If mpllen >= 8 Then
                        Exit For
                    End If
                    lcvalue = mcObject.Text.ToString.Substring(mplIsNumeric, 1)
                    If lcvalue <> " " And lcvalue <> "." Then
                        If lcvalue < "0" Or lcvalue > "9" Or lcvalue >= "A" Or lcvalue <= "Z" Then
                            mpllen = mpllen + 1
                        End If
                    End If
                Next
                If mpllen < 8 Then
                    Dresult = XtraMessageBox.Show(Invalid_Input_LengthG7, Ccm_Alert)
                    mcCancel.Cancel = True
                    mcObject.Focus()
                    Exit Sub
                End If
            End If
            '=================================================================================================================

        Catch ex As Exception
            ' The exception is only logged; Cancel stays False, so focus leaves the field.
            clsError.LogError(ex, Nothing)
        End Try
    End Sub
End Class
