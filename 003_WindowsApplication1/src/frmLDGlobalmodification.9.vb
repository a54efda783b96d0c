' Lets the user mark clients in the global-modification grid, either by reading a text file of
' identifiers (one per line) or through an F2 search that fills the client code box. The option
' combo decides which grid column a file line is matched against. It also decides whether the firm
' lookup is enabled, and "Remove from existing" needs a firm chosen before importing. A separate
' import path date-stamps and renames a picked file, passes the stamped name on to CopyFile and
' CreateDirectory, then enables saving. Option Compare Text makes every = and <> string test here
' case-insensitive.
Option Compare Text
Imports WindowsApplication1.LdSchil
Imports System.IO
Imports DevExpress.XtraVerticalGrid.Rows
Imports WindowsApplication1.clientlevel
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Utils.Text.Internal
Imports CCMService
Imports DevExpress.XtraEditors
Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Dialog for the client-list import, disposed in the Finally of every import click.
    ''' </summary>
    Dim Cmdlg As OpenFileDialog
    Dim strfileToOpen As String
    Dim strDestFile As String
    Dim strSafeFile As String
    ''' <summary>
    ''' Reader and current line for the client-list import, kept as form fields; ln becomes Nothing
    ''' when the file is exhausted, which ends the read loop.
    ''' </summary>
    Dim sr As StreamReader
    Dim ln As String

    ''' <summary>
    ''' Empties the field chooser, rebuilds the options and field lists, and hides the consent date,
    ''' its labels and the second lookup.
    ''' </summary>
    Private Sub resetform()
        Me.leFieldList.EditValue = ""
        ResetOptionsList()
        DisplayFieldList()
        Me.dconsentdate.Visible = False
        Me.lblbsdadate.Visible = False
        Me.lblconmode.Visible = False
        Me.ctxtcontrollookup2.Visible = False
    End Sub

    Private Sub frmLDGlobalmodification_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Only a Yes answer clears the form; a No, or any key other than Escape, leaves every
            ' control untouched. After clearing, Refresh is the only one of the four command
            ' buttons left enabled.
            If XtraMessageBox.Show("Do you want to close?", "Close - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                Me.leldfirmname.EditValue = Nothing
                Me.grconselect.DataSource = Nothing
                Me.grConImportData.DataSource = Nothing
                Me.cmdImportClientList.Enabled = False
                Me.cmdsave.Enabled = False
                Me.cmdExcel.Enabled = False
                Me.cmdRefresh.Enabled = True
                Me.leFieldList.EditValue = Nothing
                Me.ctrlCheckedit1.CheckState = False
                Me.ctrlTextEdit1.Text = ""
                Me.ctrlLookUpEdit1.EditValue = Nothing
                Me.ctxtcontrollookup2.EditValue = Nothing
                Me.ctxtcontrollookup2.Text = ""
                Me.lblcheckedit.Text = Nothing
                Me.lblLookupEdit.Text = Nothing
                Me.lblTextEdit.Text = Nothing
                Me.ctxtClientCode.Text = ""
                Me.lblImportFile.Visible = False
                Me.btnImportFile.Visible = False
                Me.hylnkSampleFile.Visible = False
                Me.lensdlspecial.EditValue = Nothing
                Me.dconsentdate.Text = ""
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub leldfirmname_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles leldfirmname.EditValueChanging
        ' Dropping the grid's data when the firm changes means no rows from the previous firm stay
        ' on screen to be marked by a later import.
        Me.grconselect.DataSource = Nothing
    End Sub

    Private Sub grvwselect_GotFocus(sender As Object, e As EventArgs) Handles grvwselect.GotFocus
        ' DefaultFont is a static DevExpress setting, so this changes the default for the whole
        ' process, not just this grid.
        DevExpress.Utils.AppearanceObject.DefaultFont = New System.Drawing.Font("Tahoma", 7.8)
    End Sub


    Private Sub cmdImportClientList_Click(sender As Object, e As EventArgs) Handles cmdImportClientList.Click
        Try
            ' Removing needs a firm, since the grid rows to remove from belong to one firm; the
            ' user is sent back to the firm lookup.
            If Me.cboOption.Text.Trim = "Remove from existing" Then
                If Me.leldfirmname.Text.Trim = "" Then
                    Dim ss As System.Windows.Forms.DialogResult
                    ss = XtraMessageBox.Show("Firm Name must be selected.", Me.Text)
                    Dim bln As Boolean
                    bln = Me.leldfirmname.Focus
                    Exit Sub
                End If
            End If

            ' Each trimmed line is looked up in one grid column. A match sets that row's fSelect
            ' to 1, and a miss is appended to a comma-separated list shown once the file is read.
            If Cmdlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strfileToOpen = Cmdlg.FileName
                If Cmdlg.FileName = "" Then
                    Exit Sub
                End If
                strSafeFile = Cmdlg.SafeFileName
                Dim ll As Integer = 0
                Dim str As String = ""
                Dim strclient As String = ""
                If File.Exists(strfileToOpen) Then
                    sr = File.OpenText(strfileToOpen)
                    Do
                        ln = sr.ReadLine
                        If ln Is Nothing Then Exit Do
                        str = ln.Trim
                        If Me.cboOption.Text.Trim = "Remove from existing" Then
                            ' The key column depends on the option: CorpLicNo or SchemeID (by user
                            ' type) for removal, RegdNo for adding, and Client for a new list.
                            If AppInfo.UserInfo(16) = "corporate" Then
                                ll = Me.grvwselect.LocateByValue("CorpLicNo", str)
                            Else
                                ll = Me.grvwselect.LocateByValue("SchemeID", str)
                            End If
                        ElseIf Me.cboOption.Text.Trim = "Add to existing" Then
                            ll = Me.grvwselect.LocateByValue("RegdNo", str)
                        ElseIf Me.cboOption.Text.Trim = "Add new" Then
                            ll = Me.grvwselect.LocateByValue("Client", str)
                        End If
                        ' LocateByValue gives a negative handle when no row matches. For lines
                        ' "A1" and "B2" where only A1 is found, strclient ends as "B2," and the
                        ' message reads "...not found..B2,".
                        If ll < 0 Then
                            strclient = strclient & str & ","
                        Else
                            Me.grvwselect.SetRowCellValue(ll, "fSelect", 1)
                        End If
                    Loop Until ln Is Nothing

                    sr.Close()
                    If Trim(strclient) <> "" Then
                        Dim bb As System.Windows.Forms.DialogResult
                        bb = XtraMessageBox.Show("Following clients are not found.." & strclient, Me.Text)
                    End If
                End If
            End If
        Finally
            ' Runs whether the dialog was cancelled, the file was missing or reading failed.
            Cmdlg.Dispose()
        End Try
    End Sub

    Private Sub ctrlLookUpEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles ctrlLookUpEdit1.EditValueChanged

        ' With Option Compare Text, "yes" also matches; any other value leaves the check box as it
        ' was instead of clearing it.
        If Me.ctrlLookUpEdit1.Text.Trim = "Yes" Then
            Me.ctrlCheckedit1.Checked = True
            ShowControlName(Me.lblcheckedit, Me.ctrlCheckedit1)
        End If
    End Sub

    Private Sub cboOption_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboOption.Validating
        ' Only removal works against an existing firm, so the firm lookup is enabled just for that
        ' option. For any other option it is disabled and its value cleared, so a stale firm is
        ' not carried over.
        If Me.cboOption.Text.Trim = "Remove from existing" Then
            Me.leldfirmname.Enabled = True
            Me.leldfirmname.Focus()
        Else
            Me.leldfirmname.Enabled = False
            Me.leldfirmname.EditValue = Nothing
        End If
        ResetControls()
    End Sub
    ''' <summary>
    ''' Picks a file through the main form's dialog, date-stamps its name, renames it on disk, and
    ''' passes the stamped name on. It enables Save once this completes without an exception.
    ''' </summary>
    Private Sub cmdselect_old()
        Try
            If frmMain.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim strfile As New System.Text.StringBuilder
                If frmMain.Cmdlg.FileName = "" Then
                    Exit Sub
                End If
                strfileToOpen = frmMain.Cmdlg.FileName

                If strfileToOpen.Contains(".") Then
                    ' Replace acts on every dot in the file name only, and Rename
                    ' then moves the picked file itself, so its old name no longer exists. For
                    ' example, "list.txt" becomes "list_dd-MM-yyyy.txt" with today's date.
                    strDestFile = Path.Combine(Path.GetDirectoryName(strfileToOpen), Path.GetFileName(strfileToOpen).Replace(".", "_" + Date.Now.ToString("dd-MM-yyyy") + "."))
                Else
                    ' With no dot in the name, the stamp goes before each hyphen instead:
                    ' "clients-list" becomes "clients_dd-MM-yyyy-list".
                    strDestFile = Path.Combine(Path.GetDirectoryName(strfileToOpen), Path.GetFileName(strfileToOpen).Replace("-", "_" + Date.Now.ToString("dd-MM-yyyy") + "-"))
                End If
                ' After this the file exists only under the stamped name; strSourceDir keeps its
                ' folder for CreateDirectory.
                Rename(strfileToOpen, strDestFile)
                Dim strSourceDir As String
                strSourceDir = System.IO.Path.GetDirectoryName(strDestFile)

                ' The bare file name is stamped the same way, so strDestFile now holds a name
                ' without any folder.
                strDestFile = frmMain.Cmdlg.SafeFileName
                If strDestFile.Contains(".") Then
                    strDestFile = strDestFile.Replace(".", "_" + Date.Now.ToString("dd-MM-yyyy") + ".")
                Else
                    strDestFile = strDestFile.Replace("-", "_" + Date.Now.ToString("dd-MM-yyyy") + "-")
                End If

                ' This only warns; the copy still goes ahead with the long name.
                If strDestFile.Length > 50 Then
                    XtraMessageBox.Show("File name is more than 50 charectors")
                End If
                Dim strpath As String = ""
                ' An empty InfoPath or "C:\" uses DefaultInfoPath alone. Otherwise, for example,
                ' DefaultInfoPath "D:\Docs/" and InfoPath "LD" give "D:\Docs\LD\", because only
                ' trailing forward slashes are trimmed.
                If InfoPath.Trim = "" Or InfoPath = "C:\" Then
                    strpath = Trim(DefaultInfoPath)
                Else
                    strpath = Trim(DefaultInfoPath).TrimEnd("/"c) & "\" & InfoPath.Trim & "\"
                End If
                Dim ads As Tuple(Of Boolean, Integer)
                ads = CopyFile(strpath & strDestFile, strDestFile, Nothing)
                Dim bln As Boolean
                bln = CreateDirectory(strSourceDir, strDestFile)
                Me.cmdsave.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception
            CatchError(ex, Me)
        End Try
    End Sub

    Private Sub btnImportFile_Click(sender As Object, e As EventArgs) Handles btnImportFile.Click
        cmdselect_old()
    End Sub

    Private Sub ctxtClientCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtClientCode.KeyDown
        Dim strsql As String
        Dim separators() As String
        Try
            ' F2 opens a client search limited to clients whose pbactive is 1, filtered by name.
            If e.KeyCode = Keys.F2 Then
                Dim cfrm As frmCommonSearch
                cfrm = New frmCommonSearch
                strsql = ""
                strsql = ""
                strsql = strsql & "select distinct a.CCJno Code, (select client_name from client01 where  client_Code=a.CCjno)Name," & vbNewLine
                strsql = strsql & "(select userid from client01 where client_code=a.ccjno) UID,b.Branch_Desc Branch," & vbNewLine
                strsql = strsql & "case when a.pbactive=1 then  'Yes' else 'No' end as 'PB active'," & vbNewLine
                strsql = strsql & "(select convert(varchar(12),DateofPBTran,103) from occupationmaster where ccjno=a.ccjno) 'PB Conv'," & vbNewLine
                strsql = strsql & "case when g.deact_reason IS null then '' else g.deact_reason end as 'Deact reason'" & vbNewLine
                strsql = strsql & "from occupationMaster a " & vbNewLine
                strsql = strsql & "left outer join branch_master b on  a.branchcode=b.branch_code" & vbNewLine
                strsql = strsql & "LEFT JOIN MemberStatusmaster  g on g.mcode=a.mstatus and g.Memtype='CL'" & vbNewLine
                ' @cSearchText is left as a parameter for the search form to bind. PB Conv uses
                ' SQL Server style 103 (dd/mm/yyyy), and a null deactivation reason becomes an
                ' empty string.
                strsql = strsql & "where a.pbactive=1 and (select client_name from client01 where  client_Code=a.ccjno) like '%'+@cSearchText+'%' "
                AppInfo.SearchText = ""
                With cfrm
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = strsql
                    .SearchFiledsList = "Code|Name|UID|Branch"
                End With
                cfrm.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim R As System.Windows.Forms.DialogResult
                R = cfrm.ShowDialog(Me)
                ' The search form returns its chosen row as pipe-separated fields in
                ' SearchFiledsList order, so field 0 is the client code. An empty string means
                ' nothing was chosen and the box is left unchanged.
                If cfrm.pcSearchRetString <> "" Then
                    separators = Split(cfrm.pcSearchRetString, "|")
                    Me.ctxtClientCode.Text = separators(0).Trim
                End If
            End If
        Catch ex As Exception
            CatchError(ex, Me)
        End Try
    End Sub

End Class
