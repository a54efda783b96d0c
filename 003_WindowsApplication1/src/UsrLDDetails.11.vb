' Fills two lookup editors from the database the first time their window handles are created, and
' adds F2 search dialogs to several code text boxes. Each key handler checks the user's rights
' first. It then writes the shared search values pcLookupSearch, pcFirmSearch and, for some
' fields, pcBranchCode, and opens frmCommonSearch modally. Afterwards it clears pcLookupSearch and
' splits the pipe-delimited result, where element 1 is the code and element 0 is the name. Option
' Compare Text makes the string comparisons in this file, such as the empty-result and "###"
' checks, case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress

Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports CCMService
Imports DevExpress.XtraBars
Imports System.ServiceModel
Imports Sharedclass
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraReports.UI
Imports CCMService.Common

Imports Renci.SshNet
Imports System.Text.Json

Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leldsharesdelivery_HandleCreated(sender As Object, e As EventArgs) Handles leldsharesdelivery.HandleCreated
        Dim strQuery = String.Empty
        Dim pcGetMessage As String = String.Empty
        Try
            With leldsharesdelivery
                ' The query runs only while the editor has no data source, so a recreated handle
                ' raising HandleCreated again neither queries again nor adds a duplicate column.
                If .Properties.DataSource Is Nothing Then
                    strQuery = strQuery & "select modeofpayment,paymentcode from modeofpayment "
                    strQuery = strQuery & "where transactiontype ='SD' "
                    strQuery = strQuery & "and recstatus  ='A' "

                    ' When plServerTypeFlg is 1, a random hook value from Rnd (in the range 0 to
                    ' just below 1) is appended after "#", and the whole text is then encrypted
                    ' with strCryptoKey. For any other flag value the plain SQL is passed on.
                    If plServerTypeFlg = 1 Then
                        pcHookID = Rnd()
                        strQuery = strQuery & "#" & pcHookID
                        ' Logging happens before encryption, so the log holds the readable query
                        ' including the "#" suffix.
                        Logger.WriteLog(LogCategory.Tables, "Query : " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, strCryptoKey)
                    End If

                    ' The editor is bound to the table's DefaultView. If the call returns Nothing,
                    ' reading DefaultView throws, and the Catch below logs the error, leaving the
                    ' editor without a source so the next handle creation tries again.
                    .Properties.DataSource = clsDBFunctions.pfGetDataTable(strQuery, strOraConnString, _
                                                                           strUsrNm, strPwd(0), pcGetMessage, plServerTypeFlg).DefaultView


                    ' Only PaymentCode is shown, at width 15 with the caption "Description". The
                    ' fetched modeofpayment column stays in the view but is not displayed.
                    Dim intColIndex As Integer = .Properties.Columns.Add(New Controls.LookUpColumnInfo("PaymentCode", 15, "Description"))
                    ' Display and value members are the same column, so EditValue holds the
                    ' payment code itself.
                    .Properties.DisplayMember = "PaymentCode"
                    .Properties.ValueMember = "PaymentCode"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        End Try
    End Sub
    Private Sub leldbankpoaflag_HandleCreated(sender As Object, e As EventArgs) Handles leldbankpoaflag.HandleCreated
        Dim strQuery = String.Empty
        Dim pcGetMessage As String = String.Empty
        Try
            With leldbankpoaflag
                If .Properties.DataSource Is Nothing Then
                    ' The LIKE pattern matches any name containing BANK with POA somewhere after
                    ' it.
                    strQuery = strQuery & "select status,flag from flag_lookup where name like '%BANK%POA%' "

                    If plServerTypeFlg = 1 Then
                        pcHookID = Rnd()
                        strQuery = strQuery & "#" & pcHookID
                        Logger.WriteLog(LogCategory.Tables, "Query : " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, strCryptoKey)
                    End If

                    .Properties.DataSource = clsDBFunctions.pfGetDataTable(strQuery, strOraConnString, _
                                                                           strUsrNm, strPwd(0), pcGetMessage, plServerTypeFlg).DefaultView

                    ' Same binding pattern as the shares-delivery lookup: one visible Flag column
                    ' at width 8, used as both display and value.
                    .Properties.Columns.Add(New Controls.LookUpColumnInfo("Flag", 8, "Description"))
                    .Properties.DisplayMember = "Flag"
                    .Properties.ValueMember = "Flag"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The search form is created before Try, so the Finally disposes it even when the rights check
    ''' exits early. An empty pcNomineeUpdate makes every key a no-op here.
    ''' </summary>
    Private Sub ctxtldfamilycode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldfamilycode.KeyDown
        Dim frm As frmCommonSearch
        frm = New frmCommonSearch
        Try

            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                pcLookupSearch = ConstFamCdSearch
                ' If no firm is selected, EditValue is Nothing and ToString throws. The error is
                ' logged and the dialog never opens.
                pcFirmSearch = leldfirmname.EditValue.ToString
                pcBranchCode = UCase(ctxtldbranchcode.Text)

                ' The shared search values are set before this modal call so they are in place for
                ' as long as the dialog runs.
                frm.ShowDialog(Me)

                ' Only the search kind is reset, whatever the dialog result. pcFirmSearch and
                ' pcBranchCode keep their values for later searches.
                pcLookupSearch = ""

                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    ' A result such as "NAME|CODE" gives Ary(0) = "NAME" and Ary(1) = "CODE". A
                    ' result without "|" makes Ary(1) throw, which is caught and logged.
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)
                    ctxtldfamilycode.Text = Ary(1).ToString
                    lblldfamilyname.Text = Ary(0).ToString
                End If
            End If

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
    Private Sub ctxtldbranchcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldbranchcode.KeyDown
        Dim frm As frmCommonSearch
        frm = New frmCommonSearch
        Try
            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                pcLookupSearch = constBrnCdSearch
                pcFirmSearch = leldfirmname.EditValue.ToString
                pcBranchCode = UCase(ctxtldbranchcode.Text)
                Dim dlt As DialogResult = frm.ShowDialog(Me)
                pcLookupSearch = ""

                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)
                    ctxtldbranchcode.Text = Ary(1).ToString
                    lblldbranchname.Visible = True

                    ' The branch name is padded to 20 characters, and the label becomes visible
                    ' only after a successful pick.
                    lblldbranchname.Text = "Branch Name" & "     : " & Ary(0).ToString.PadRight(20)
                End If
            End If

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves both dealer code boxes. sender is whichever box raised the key event, and
    ''' it is used late-bound below.
    ''' </summary>
    Private Sub ctxtlddealercode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtlddealercode.KeyDown, cTxtLdCurrDealCode.KeyDown
        Dim frm As frmCommonSearch
        frm = New frmCommonSearch
        Try

            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                pcLookupSearch = ConstDealerSearch
                pcFirmSearch = leldfirmname.EditValue.ToString

                pcBranchCode = UCase(ctxtldbranchcode.Text)

                frm.ShowDialog(Me)

                pcLookupSearch = ""

                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)
                    ' The picked code goes into the box that raised the event, not always into
                    ' ctxtlddealercode.
                    sender.Text = Ary(1).ToString

                    ' The dealer name box is filled only when the returned code is exactly "###".
                    If sender.Text = "###" Then
                        Me.ctxtlddealername.Text = Ary(0).ToString
                    End If

                End If
            End If

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
    Private Sub ctxtldintroducercode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldintroducercode.KeyDown
        Dim frm As frmCommonSearch
        frm = New frmCommonSearch

        Try
            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                ' This search does not set pcBranchCode, so the value left by the last branch,
                ' family, dealer or sub-group search stays in place.
                pcLookupSearch = ConstINTRODUCER
                pcFirmSearch = leldfirmname.EditValue.ToString

                frm.ShowDialog(Me)

                pcLookupSearch = ""

                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)
                    Me.ctxtldintroducercode.Text = Ary(1).ToString
                    Me.ctxtldintroducername.Text = Ary(0).ToString

                End If
            End If

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
    Private Sub ctxtldsubgroup_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldsubgroup.KeyDown
        Dim frm As frmCommonSearch
        frm = New frmCommonSearch

        Try
            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                pcLookupSearch = ConstSubGrpSearch
                pcFirmSearch = leldfirmname.EditValue.ToString
                pcBranchCode = UCase(ctxtldbranchcode.Text)
                frm.ShowDialog(Me)

                pcLookupSearch = ""

                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)

                    ' The name goes to the label and the code to the text box, matching the
                    ' element order used by the other handlers.
                    lblldsubgroupname.Text = Ary(0).ToString
                    Me.ctxtldsubgroup.Text = Ary(1).ToString

                End If
            End If
        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
    Private Sub ctxtldteamleadercode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldteamleadercode.KeyDown
        Dim frm As frmCommonSearch
        frm = New frmCommonSearch

        Try
            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                ' Like the introducer search, this one leaves pcBranchCode unchanged from whatever
                ' an earlier search set.
                pcLookupSearch = constTeamLeaderSearch
                pcFirmSearch = leldfirmname.EditValue.ToString
                Dim dlg As DialogResult = frm.ShowDialog(Me)

                pcLookupSearch = ""
                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)
                    Me.ctxtldteamleadercode.Text = Ary(1).ToString

                    Me.ctxtldteamleadername.Text = Ary(0).ToString

                End If
            End If

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub ctxtldsubcode3_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldsubcode3.KeyDown
        Dim frm As frmCommonSearch
        frm = New frmCommonSearch

        Try
            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                pcLookupSearch = constSubCode3Search
                pcFirmSearch = leldfirmname.EditValue.ToString
                ' pcBranchCode is cleared so that a branch code left by an earlier search is not
                ' carried into this one.
                pcBranchCode = ""
                Dim ds = frm.ShowDialog(Me)

                pcLookupSearch = ""

                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)

                    ' Only the code is written back, and the name in Ary(0) is ignored.
                    Me.ctxtldsubcode3.Text = Ary(1).ToString


                End If
            End If

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
    Private Sub ctxtldsubcode4_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldsubcode4.KeyDown

        Dim frm As frmCommonSearch
        frm = New frmCommonSearch

        Try
            If objUserRights.pcNomineeUpdate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                ' This handler uses the same search kind and empty branch code as the sub code 3
                ' handler, but writes the code into ctxtldsubcode4.
                pcLookupSearch = constSubCode3Search
                pcFirmSearch = leldfirmname.EditValue.ToString
                pcBranchCode = ""
                Dim dlg As DialogResult = frm.ShowDialog(Me)
                pcLookupSearch = ""

                If frm.pcSearchRetString <> "" Then
                    Dim Ary As String()
                    Ary = Split(frm.pcSearchRetString, "|", , vbTextCompare)
                    Me.ctxtldsubcode4.Text = Ary(1).ToString
                End If
            End If

        Catch ex As Exception
            SetErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub
End Class
