' Sets up the report filter's account-type, branch, client, firm, region and zone tabs, where each
' button makes its text box and a grid column editable and clears the tab's marker image. Entering
' account-type text and leaving the box looks up each listed code on the server one at a time.
' Names of found codes collect in SQCstrNM, and the tab image marks success. Option Compare Text
' makes every = and <> string test in this file ignore case, including the status-prefix checks.
Option Compare Text
#Region " Imports "
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.Utils.Colors
Imports System.Drawing.Color
Imports DevExpress.XtraSpellChecker
Imports clientlevel.CLUserInfo
Imports System.Data.Common
Imports CCMService.Common

#End Region

Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Constructor, Fields & Properties"

    ''' <summary>
    ''' Holds only the latest lookup result; each code in the loop replaces it with a new table.
    ''' </summary>
    Private dtRptParam As DataTable
    Private SQCstrCD As String
    ''' <summary>
    ''' Built up by the account-type validation from a dictionary prefix, each found code and a
    ''' dictionary suffix.
    ''' </summary>
    Private SQCstrNM As String
    ''' <summary>
    ''' Status text read after each GetDataIntoDatatable call: the first two characters choose the
    ''' outcome, and the text from index 3 on is the message. It must be at least two characters
    ''' long, or Substring throws.
    ''' </summary>
    Private SQCstrCDhasGRAD As String

#End Region

#Region "Functions|Subroutines"

#Region "Account Type"

    ''' <summary>
    ''' The box starts with a dictionary caption rather than blank, and the marker stays off until a
    ''' validation succeeds.
    ''' </summary>
    Private Sub butactype_Click(sender As Object, e As EventArgs) Handles butactype.Click
        ctxtAcOther.Enabled = True
        ctxtAcOther.Text = LangCapDic(5403)
        TabAcType.Image = Nothing
        TabAcType.Refresh()
        grVwAccType.Columns(LangCapDic(1213572)).OptionsColumn.AllowEdit = True
    End Sub

    ''' <summary>
    ''' Each separated entry is checked in order, and the first failure stops the loop. For example,
    ''' A1, an empty entry and B2 give three entries: A1 is looked up and appended, the empty one is
    ''' skipped, and if B2 is missing its message shows and the names built so far are cleared.
    ''' </summary>
    Private Sub ctxtAcOther_Validated(sender As Object, e As EventArgs) Handles ctxtAcOther.Validated
        Dim vlselectString As String
        Try
            SQCstrCD = ""
            SQCstrNM = ""
            ' Blank text clears the tab marker and leaves early.
            If ctxtAcOther.Text.Trim() = "" Then
                TabAcType.Image = Nothing
                TabAcType.Refresh()
                Exit Sub
            End If
            TabAcType.Image = Nothing
            Dim arr() As String
            ' Consecutive separators give empty entries, and each empty entry is skipped rather
            ' than looked up.
            arr = Split(ctxtAcOther.Text.Trim, LangCapDic(4386))
            For count As Long = 0 To arr.Count - 1
                If arr(count).Trim() = "" Then Continue For
                ' Doubling quotes keeps a code like O'K inside its SQL literal as O''K.
                vlselectString = LangCapDic(3639985) & arr(count).Replace("'", "''") & LangCapDic(14452)
                dtRptParam = New DataTable
                ' When the convert flag matches, a random value from Rnd is appended, and the
                ' statement is encrypted before sending. The debug log records the plain and the
                ' encrypted forms.
                If gblnDBConvert = LangCapDic(38015) Then
                    gblncCpt = CStr(Rnd())
                    vlselectString = vlselectString & LangCapDic(38018) & gblncCpt

                    Logger.WriteLog(LogCategory.Debug, LangCapDic(38023) & vlselectString)
                    vlselectString = CommonCryptoEngine.EncryptSql(vlselectString, LangCapDic(38056))
                    Logger.WriteLog(LogCategory.Debug, LangCapDic(38089) & vlselectString)
                End If
                dtRptParam = GetDataIntoDatatable(vlselectString, gblnCCMserver, gblnCCMservice, gblnCompanyCodes(0), SQCstrCDhasGRAD, gblnDBConvert)

                ' If the prefix is not the success prefix, one prefix means an unknown code and
                ' any other shows the server's message. In that second case focus is not moved
                ' back to the box.
                If SQCstrCDhasGRAD.Substring(0, 2) <> LangCapDic(2104) Then
                    If SQCstrCDhasGRAD.Substring(0, 2) = LangCapDic(70285) Then
                        XtraMessageBox.Show(Me, LangCapDic(3640223) & arr(count), LangCapDic(186748), MessageBoxButtons.OK)
                        SQCstrNM = ""
                        TabAcType.Image = Nothing
                        TabAcType.Refresh()
                        ctxtAcOther.Focus()

                        Exit Sub
                    End If
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show(Me, SQCstrCDhasGRAD.Substring(3), LangCapDic(186748), MessageBoxButtons.OK)
                    SQCstrNM = ""
                    TabAcType.Image = Nothing
                    TabAcType.Refresh()

                    Exit Sub
                End If

                ' A lookup with no error status but no rows is also an unknown code.
                If dtRptParam.Rows.Count = 0 Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show(Me, LangCapDic(3640223) & arr(count), LangCapDic(186748), MessageBoxButtons.OK)
                    ' SQCstrNM is cleared at the start and on a failed lookup; a successful run
                    ' appends each code.
                    SQCstrNM = ""
                    TabAcType.Image = Nothing
                    TabAcType.Refresh()
                    ctxtAcOther.Focus()
                    Exit Sub
                Else
                    SQCstrNM = SQCstrNM & LangCapDic(3640258) & arr(count) & LangCapDic(14452)
                    ' The marker is set after each valid code; a later failure clears it
                    ' again.
                    TabAcType.Image = My.Resources.LD_ADD_TAB
                End If
            Next

            ' Reached only when every entry succeeded, since each failure refreshes the tab itself
            ' before exiting.
            TabAcType.Refresh()
        Catch ex As Exception
            ' Any exception, such as one from a short status string, ends the loop with SQCstrNM
            ' holding whatever was appended so far.
            errhandler(ex, Me)
        End Try

    End Sub
#End Region

#Region "Branch"

    ''' <summary>
    ''' Branch works like account type and starts from the same caption.
    ''' </summary>
    Private Sub butBranch_Click(sender As Object, e As EventArgs) Handles butBranch.Click
        ctxtBranchOther.Enabled = True
        ctxtBranchOther.Text = LangCapDic(5403)
        TabBranch.Image = Nothing
        TabBranch.Refresh()
        grVwBranch.Columns(LangCapDic(1213572)).OptionsColumn.AllowEdit = True
    End Sub
#End Region

#Region "Client"

    ''' <summary>
    ''' Client starts from an empty box instead of a caption.
    ''' </summary>
    Private Sub butClient_Click(sender As Object, e As EventArgs) Handles butClient.Click
        ctxtClient.Enabled = True
        ctxtClient.Text = ""
        TabClient.Image = Nothing
        TabClient.Refresh()
        grVwClient.Columns(LangCapDic(1213572)).OptionsColumn.AllowEdit = True
    End Sub
#End Region

#Region "Firm"

    ''' <summary>
    ''' Firm, like client, clears its text and unlocks its grid column by caption.
    ''' </summary>
    Private Sub butFirm_Click(sender As Object, e As EventArgs) Handles butFirm.Click
        ctxtFirm.Enabled = True
        ctxtFirm.Text = ""
        TabFirm.Image = Nothing
        TabFirm.Refresh()
        grvwFirm.Columns(LangCapDic(1213572)).OptionsColumn.AllowEdit = True
    End Sub
#End Region

#Region "Region"

    ''' <summary>
    ''' Region follows the client pattern.
    ''' </summary>
    Private Sub butRegionCode_Click(sender As Object, e As EventArgs) Handles butRegionCode.Click
        ctxtRegionCode.Enabled = True
        ctxtRegionCode.Text = ""
        TabRegion.Image = Nothing
        TabRegion.Refresh()
        grvwRegion.Columns(LangCapDic(1213572)).OptionsColumn.AllowEdit = True
    End Sub
#End Region

#Region "Zone"

    ''' <summary>
    ''' Zone follows the client pattern.
    ''' </summary>
    Private Sub butZoneCode_Click(sender As Object, e As EventArgs) Handles butZoneCode.Click
        ctxtZoneCode.Enabled = True
        ctxtZoneCode.Text = ""
        TabZone.Image = Nothing
        TabZone.Refresh()
        grvwZone.Columns(LangCapDic(1213572)).OptionsColumn.AllowEdit = True
    End Sub
#End Region

#End Region

End Class
