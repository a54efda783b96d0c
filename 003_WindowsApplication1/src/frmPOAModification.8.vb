' Loads the stored settings for one reference ID into two grids and a set of detail fields, and
' checks one flag box when it is validated. GetDesignationValue runs two stored-procedure queries,
' built by objModification with modes 9 and 10, through ObjCommon.GetDataTable. It copies the
' first row of the second result into the text and date boxes. SetPicBoxImage then binds the
' signature picture box to a table fetched through objOther. Option Compare Text makes every
' string comparison here, including the Select Case tests, ignore case.
Option Compare Text

Imports System.DirectoryServices
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports TORVEDOR
Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When this is empty, the flag validation below is skipped entirely.
    ''' </summary>
    Private ModCode As String
    ''' <summary>
    ''' Passed as the last flag to the mode 10 query; the mode 9 query always passes False.
    ''' </summary>
    Private stopRecursiveRangeValidating As Boolean
    Private objModification As clsModification
    Private objOther As clsMasterother

    Private Sub GetDesignationValue(RefID As Integer)
        Dim dtCommon As New DataTable
        Dim query As String = ""
        Dim errMessage As String = ""
        Try
            dtCommon = Nothing

            query = ""
            query = objModification.getPOAmodification(_CompanyCode, 9, "", "", "", "", "", "", RefID, False, _Dt)
            dtCommon = ObjCommon.GetDataTable(query, _CDSConStr, _CmdTimeOut, CommandType.StoredProcedure, errMessage, _Dt)

            ' The holder grid is not cleared first, so an empty or null result leaves its earlier
            ' rows in place.
            If Not dtCommon Is Nothing Then
                If dtCommon.Rows.Count > 0 Then
                    grConcdslholder.DataSource = dtCommon.DefaultView
                End If
            End If
            ' This tab opens only after the first load finishes; an exception jumps to the Exit
            ' Sub below, so the second load never runs.
            OpenTabpage(ctit.GetResourceString(1388910))
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
            Exit Sub
        End Try

        Try
            ' Unlike the holder grid, this grid is unbound before querying, so it shows nothing
            ' when no rows come back.
            grConcdslmasterpoa.DataSource = Nothing
            dtCommon = Nothing

            query = objModification.getPOAmodification(_CompanyCode, 10, "", "", Me.ctxtclientcode.Text.Trim, "", "", "", RefID, stopRecursiveRangeValidating, _Dt)
            dtCommon = ObjCommon.GetDataTable(query, _CDSConStr, _CmdTimeOut, CommandType.StoredProcedure, errMessage, _Dt)

            If Not dtCommon Is Nothing Then
                If dtCommon.Rows.Count > 0 Then
                    grConcdslmasterpoa.DataSource = dtCommon.DefaultView
                    With Me.grvwcdslmasterpoa

                        ' The column name passed is the same resource key SetPicBoxImage's Select
                        ' Case matches on, so that branch is always taken from here.
                        SetPicBoxImage(.GetRowCellValue(0, ctit.GetResourceString(2508550)).ToString, 0, ctit.GetResourceString(2495532), "")

                        Me.ctxtcdslpoaoperatoracflag.Text = .GetRowCellValue(0, ctit.GetResourceString(2310141)).ToString

                        ' The setup ID is copied from the ID box already on the form, not read
                        ' from the grid row.
                        Me.ctxtcdslsetuppoaid.Text = Me.ctxtcdslpoaid.Text

                        Me.ctxtcdslpoagpabpaflag.Text = .GetRowCellValue(0, ctit.GetResourceString(2310118)).ToString
                        If Not IsDBNull(.GetRowCellValue(0, ctit.GetResourceString(2508575)).ToString.Trim()) Then
                            ' A value that IsDate accepts is formatted with the resource date
                            ' format; any other value is replaced by the fallback resource text.
                            Me.ddpcdslpoasetupdate.Text = IIf(IsDate(.GetRowCellValue(0, ctit.GetResourceString(2508575))), Format(.GetRowCellValue(0, ctit.GetResourceString(2508575)), ctit.GetResourceString(1238486)), ctit.GetResourceString(1672800))
                        End If
                        If Not IsDBNull(.GetRowCellValue(0, ctit.GetResourceString(2508602)).ToString.Trim()) Then
                            Me.ddpcdslpoaeffectivefrom.Text = IIf(IsDate(.GetRowCellValue(0, ctit.GetResourceString(2508602))), Format(.GetRowCellValue(0, ctit.GetResourceString(2508602)), ctit.GetResourceString(1238486)), ctit.GetResourceString(1672800))
                        End If
                        ' This date is also skipped when its trimmed text is blank, so the
                        ' effective-upto box keeps its earlier text in that case.
                        If Not IsDBNull(.GetRowCellValue(0, ctit.GetResourceString(2508639)).ToString.Trim()) And .GetRowCellValue(0, ctit.GetResourceString(2508639)).ToString.Trim() <> "" Then
                            Me.ddpcdslpoaeffectiveupto.Text = IIf(IsDate(.GetRowCellValue(0, ctit.GetResourceString(2508639))), Format(.GetRowCellValue(0, ctit.GetResourceString(2508639)), ctit.GetResourceString(1238486)), ctit.GetResourceString(1672800))
                        End If
                        Me.ctxtcdslpoaoremarks.Text = .GetRowCellValue(0, ctit.GetResourceString(2136629)).ToString

                    End With

                End If
            End If

            ' Sets up repository lookup editors for three grid columns, all with the same two
            ' extra resource arguments.
            SetRepoGridLookupEdit(ctit.GetResourceString(2508674), ctit.GetResourceString(5403), ctit.GetResourceString(2134))
            SetRepoGridLookupEdit(ctit.GetResourceString(1978439), ctit.GetResourceString(5403), ctit.GetResourceString(2134))
            SetRepoGridLookupEdit(ctit.GetResourceString(2508713), ctit.GetResourceString(5403), ctit.GetResourceString(2134))

            ' Reached only when the second load raises no exception.
            OpenTabpage(ctit.GetResourceString(1388883))
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub SetPicBoxImage(ByRef ColPath As String, ByVal ColFlag As Integer, ByRef ColName As String, Optional FileName As String = "")
        Dim dtCommon As DataTable
        Dim query As String = ""
        Dim errMessage As String = ""
        Try
            Select Case ColName
                Case ctit.GetResourceString(2495532)
                    If _UserLevel = ctit.GetResourceString(2193) Then
                        ' Old bindings are cleared first because WinForms throws when two bindings
                        ' target the same control property.
                        Me.picCDSLPOASign.DataBindings.Clear()
                        ' Mode 15 query for the stored path; this branch runs only at one user
                        ' level, so other users get no image binding.
                        query = objOther.getMasterPOA(_CompanyCode, 15, ColPath, _PhotoSaveWithNamebyCDSL, _Dt)
                        dtCommon = ObjCommon.GetDataTable(query, _CDSConStr, _CmdTimeOut, CommandType.StoredProcedure, errMessage, _Dt)

                        ' The first two characters of errMessage are a status code and the rest is
                        ' the text shown. A message shorter than two characters makes Substring
                        ' throw, which ends in ShowErrorMessage.
                        If errMessage.Substring(0, 2) <> ctit.GetResourceString(2104) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage.Substring(2), ctit.GetResourceString(2494759), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            Me.picCDSLPOASign.DataBindings.Add(New System.Windows.Forms.Binding(ctit.GetResourceString(67378), dtCommon, ctit.GetResourceString(1852121)))
                        End If
                    End If
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub


    Private Sub ctxtcdslpoagpabpaflag_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslpoagpabpaflag.Validating
        Dim s As Integer  'This variable is used to get line number 
        Try
            If ModCode = "" Then Exit Sub
            If Me.ctxtcdslpoaoperatoracflag.Text = "" Then Exit Sub
            Select Case Me.ctxtcdslpoagpabpaflag.Text
                ' Either accepted value passes with nothing done. Case is ignored under Option
                ' Compare Text, so lowercase entries also pass.
                Case ctit.GetResourceString(1142977), ctit.GetResourceString(68902)
                Case Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(ctit.GetResourceString(2901106), ctit.GetResourceString(1386589))
                    ' Cancelling marks the entry as invalid, and focus is then sent to the
                    ' operator account flag box instead.
                    e.Cancel = True
                    Me.ctxtcdslpoaoperatoracflag.Focus()
            End Select
        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ctit.GetResourceString(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                ' Finds the resource pattern in the stack trace and parses the text from six
                ' characters past the match as the line number. s stays 0 when there is no match
                ' or the match is at index 0.
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ctit.GetResourceString(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then s = CInt(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ctit.GetResourceString(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
            End If
            ' The message joins the exception text, this method's name from reflection and the
            ' parsed line number.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ctit.GetResourceString(67298) & ex.Message & ctit.GetResourceString(1099061) & System.Reflection.MethodBase.GetCurrentMethod.Name & ctit.GetResourceString(67344) & s, ctit.GetResourceString(3656295))
        End Try
    End Sub

End Class
