' Fills the send-output lookup and validates the date range for this report form. lesendoutputfill
' picks a query by menu index, optionally encrypts it, loads the lookup, resets the dates and then
' calls ENABLETRUE. The two Validating handlers share DTvalidationV, which chooses its checks by
' the control's Name. frmsearch opens a search dialog and splits its result. Option Compare Text
' makes every string comparison here case-insensitive, so Rptser "fk" matches "FK".
Option Compare Text
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpreadsheet.Commands.Runtime
Imports DevExpress.XtraSpreadsheet.Model
Imports MDBC
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports LdSchil
Imports DevExpress.Utils.Gesture
Imports DevExpress.XtraRichEdit.Commands
Imports System.Net.Mail
Imports clientlevel
Imports WindowsApplication1.ZENSATRO

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub lesendoutputfill()
        Try
            Dim pss As String = URM(5403)
            Dim dtl As New DataTable
            ' Only menu indexes 11 to 15 load the lookup; the leading zero in 011 is still decimal
            ' 11. Every other index falls through to the resets below.
            Select Case pnMenuIndex
                Case 011, 012, 013, 014, 015
                    pss = URM(4899203)
                    ' The inner choice replaces the default query set just above, for example
                    ' index 12 takes the 12/13 branch.
                    Select Case pnMenuIndex
                        Case 12, 13
                            pss = URM(4899341)
                        Case 14, 15, 16, 17
                            pss = URM(4899595)
                        Case 11
                            'inventory summary order wise only sales
                            pss = URM(4899843)
                    End Select
                    ' The popup never opens by itself, and typed text is searched only once the
                    ' popup is open.
                    Me.LESendOutput.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    Me.LESendOutput.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                    If Rptser = "FK" Then
                        ' A random value is appended as a trailing select, so the SQL text differs
                        ' on each call. It is logged before and after encryption with the key from
                        ' URM(38056).
                        Rnd3 = CStr(Rnd())
                        pss = pss & " ;select ' " & Rnd3
                        Logger.WriteLog(LogCategory.Log, "182 " & pss)
                        pss = CommonCryptoEngine.EncryptSql(pss, URM(38056))
                        Logger.WriteLog(LogCategory.Log, "186 " & pss)
                    End If
                    Dim ht As String = FillLookup(Me.LESendOutput, pss, rscn, stringconnmdb, Ext(0), Nothing, Rptser)

                    With Me.LESendOutput.Properties
                        ' Columns are added only when none exist, so calling this again does not
                        ' duplicate them.
                        If .Columns.Count = 0 Then
                            .Columns.Add(New LookUpColumnInfo("C1", 100, "C1 LOOKUPKEY"))
                            .Columns.Add(New LookUpColumnInfo("PSS", 100, "PSS"))

                        End If
                        ' The PSS column stays hidden; C1 serves as both the shown text and the
                        ' stored value.
                        .Columns(1).Visible = False
                        .DisplayMember = "C1"
                        .ValueMember = "C1"
                        .DropDownRows = 3
                    End With

                    Me.LESendOutput.EditValue = ""
                Case Else
            End Select
            ' Clearing the text and setting both dates to today runs for every menu index,
            ' including those that skip the lookup.
            Me.LESendOutput.Text = ""
            ddpFromdate.DateTime = Date.Today
            ddpTodate.DateTime = Date.Today
            ENABLETRUE()
        Catch ex As Exception
            Call lgSE(ex, Me)
        End Try
    End Sub
    Public Sub ENABLETRUE()
        Try
            ddpFromdate.Enabled = True
            ddpTodate.Enabled = True
            ' Focus returns whether focus moved; the result is not used.
            Dim f As Boolean = Me.LESendOutput.Focus
        Catch ex As Exception
            Call lgSE(ex, Me)
        End Try
    End Sub
    Private Sub ddpTodate_Validating(sender As Object, e As CancelEventArgs) Handles ddpTodate.Validating
        Try
            Dim errmsg As String = ""
            errmsg = DTvalidationV(ddpTodate, errmsg)
            If (errmsg.Trim = "") Then
                e.Cancel = False
            Else
                Me.ddpTodate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                Me.ddpTodate.ErrorText = errmsg.Trim
                ' Cancelling the event keeps focus in the To date editor until the error is
                ' corrected.
                e.Cancel = True
                Dim f As Boolean = Me.ddpTodate.Focus
            End If
        Catch ex As Exception
            Call lgSE(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Which checks run depends on the control's Name matching one of two URM values. The errmsg
    ''' argument is overwritten, so its incoming value never matters. An empty return means the date
    ''' is valid.
    ''' </summary>
    Private Function DTvalidationV(jdate As Object, errmsg As String)
        Try
            Dim retmsg As String = ""
            errmsg = ""
            If jdate.Name = URM(1870883) Then
                If IsDBNull(ddpFromdate.Text) Or ddpFromdate.Text = vbNullString Then
                    errmsg = "Please Enter The Date in DD/MM/YYYY Format Only. Ex:- 08/12/2018 for Dec 08,2018"
                    Return errmsg
                End If
                If Not IsDate(ddpFromdate.DateTime) Then
                    errmsg = "Enter The Date In DD/MM/YYYY Format."
                    Return errmsg
                End If
            End If
            If jdate.Name = URM(1870906) Then
                If IsDBNull(ddpTodate.Text) Or ddpTodate.Text = vbNullString Then
                    errmsg = URM(1880819)
                    Return errmsg
                End If
                If Not IsDate(ddpTodate.DateTime) Then
                    errmsg = URM(1880874)
                    Return errmsg
                End If
                ' Equal dates pass; a To date of 08/05 with a From date of 10/05 fails and returns
                ' the message.
                If Not CDate(ddpTodate.EditValue) >= CDate(ddpFromdate.EditValue) Then
                    errmsg = "To Date Must Be Equal Or  Greater than  From Date  "
                    Return errmsg
                End If
            End If
            Return ""
        Catch ex As Exception
            Call lgSE(ex, Me)
        End Try
    End Function
    Private Sub ddpFromdate_Validating(sender As Object, e As CancelEventArgs) Handles ddpFromdate.Validating
        Dim errmsg As String = ""
        Try
            errmsg = DTvalidationV(ddpFromdate, errmsg)
            If (errmsg.Trim = "") Then e.Cancel = False Else Me.ddpFromdate.ErrorIconAlignment = ErrorIconAlignment.BottomRight : Me.ddpFromdate.ErrorText = errmsg.Trim : e.Cancel = True : Dim f As Boolean = Me.ddpFromdate.Focus
            ' This second check cancels on a non-date even when DTvalidationV returned no message.
            If Not IsDate(ddpFromdate.DateTime) Then
                e.Cancel = True
                Dim F1 As Boolean = Me.ddpFromdate.Focus
            End If
        Catch ex As Exception
            Call lgSE(ex, Me)
        End Try
    End Sub
    Public Sub frmsearch(ByVal cfld As Object)
        Try
            Using ssch As New frmCommonSearch
            Dim strsplit() As String
            Dim psth As Integer
            Dim scondc As String = ""
            With ssch
                .Text = URM(1892686)
                ' The search starts with an empty SearchSQL condition.
                .StartPosition = FormStartPosition.CenterParent : .SearchSQL = scondc

                Dim SearcText As String = .ctxtSreachText.Text.ToUpper()

                Dim rtv As DialogResult = .ShowDialog()
                ' An empty ResultList means nothing was chosen, so the sub leaves and the Using
                ' block disposes the dialog.
                If (.ResultList.Trim = "") Then Exit Sub
                ' Result fields arrive joined by "¥" and are split back into an array, with the
                ' chosen row's Position read alongside.
                strsplit = .ResultList.Split("¥")
                psth = .Position
            End With
            End Using
        Catch ex As Exception
            Call lgSE(ex, Me)
        End Try
    End Sub

End Class
