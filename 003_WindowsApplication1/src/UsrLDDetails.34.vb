' Event handlers for a DevExpress user control that edits long-distance details: sub-broker code
' boxes, region and zonal lookups, an SMS password confirmation and the passport and
' driving-licence fields. Most handlers first return when oUserConfig.UserId is empty, so they do
' nothing until a user is configured; the check-box handler is the exception. The sub-broker
' handlers push a typed code into every row of a shared grid view and either unlock or clear and
' lock the matching five rate boxes. The lookup handlers set module-level search variables, open
' frmCommonSearch modally, then copy its delimited result back into the name and code boxes.
' Option Compare Text makes every = and <> string comparison in this file case-insensitive, the
' password match included.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl
#Region "Button Click Events"
#Region "LD subbrokerage details"
    ''' <summary>
    ''' Runs after sub-broker 2's code box validates, keeping the grid and the rate boxes in step.
    ''' sender is typed Object, so sender.Text is resolved late at run time. A non-empty code is
    ''' written trimmed into every row, so typing " AB12 " stores "AB12" in each row's
    ''' Col_LDSubBroker. When the grid has zero rows the loop body never runs.
    ''' </summary>
    Private Sub ctxtsubcode2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtsubcode2.Validated
        Try
            If oUserConfig.UserId = "" Then Exit Sub
            ' The test uses the untrimmed text, so a box holding only spaces takes this branch and
            ' writes an empty string to each row.
            If sender.Text <> "" Then
                For j As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(j, Col_LDSubBroker, sender.Text.ToString.Trim)
                Next
                ' The five rate boxes are unlocked only once a code exists, and focus moves to
                ' jobbing so entry continues there.
                ntxtjobbing2.Enabled = True
                ntxtoptions2.Enabled = True
                ntxtfutures2.Enabled = True
                ntxtdelivery2.Enabled = True
                ntxtSLBM2.Enabled = True
                ntxtjobbing2.Focus()
            Else
                ' An empty code resets each row's sub-broker to RID_NILL and all five of its rates
                ' to 0, so no row keeps rates without a sub-broker.
                For j As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(j, Col_LDSubBroker, RID_NILL)
                    grVwldsubbrk1and2.SetRowCellValue(j, Col_LDSubBroker2Jobbing, 0)
                    grVwldsubbrk1and2.SetRowCellValue(j, Col_LDSubBroker2opt, 0)
                    grVwldsubbrk1and2.SetRowCellValue(j, Col_LDSubBroker2fut, 0)
                    grVwldsubbrk1and2.SetRowCellValue(j, Col_LDSubBroker2del, 0)
                    grVwldsubbrk1and2.SetRowCellValue(j, Col_LDSubBroker2SLBM, 0)
                Next
                ntxtjobbing2.Text = AN
                ntxtoptions2.Text = AN
                ntxtfutures2.Text = AN
                ntxtdelivery2.Text = AN
                ntxtSLBM2.Text = AN
                ' The boxes are reset to AN and then disabled, so no rate can be typed until a
                ' code is entered again.
                ntxtjobbing2.Enabled = False
                ntxtoptions2.Enabled = False
                ntxtfutures2.Enabled = False
                ntxtdelivery2.Enabled = False
                ntxtSLBM2.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same rule as sub-broker 2, but for sub-broker 3 in grVwldsubbrk3and4, which it shares with
    ''' sub-broker 4 through separate columns.
    ''' </summary>
    Private Sub ctxtldsubcode3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldsubcode3.Validated
        Try
            If oUserConfig.UserId = "" Then Exit Sub
            If sender.Text <> "" Then
                For j As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(j, Col_LDSubBroker_3, sender.Text.ToString.Trim)
                Next
                ntxtjobbing3.Enabled = True
                ntxtoptions3.Enabled = True
                ntxtfutures3.Enabled = True
                ntxtdelivery3.Enabled = True
                ntxtSLBM3.Enabled = True
                ntxtjobbing3.Focus()
            Else
                ' Only the sub-broker 3 columns are reset; sub-broker 4's values in the same rows
                ' are left alone.
                For j As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                    With grVwldsubbrk3and4
                        .SetRowCellValue(j, Col_LDSubBroker_3, RID_NILL)
                        .SetRowCellValue(j, Col_LDSubBroker_3_Jobbing, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_3_opt, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_3_fut, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_3_Del, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_3_SLBM, 0)
                    End With
                Next
                ntxtjobbing3.Text = AN
                ntxtoptions3.Text = AN
                ntxtfutures3.Text = AN
                ntxtdelivery3.Text = AN
                ntxtSLBM3.Text = AN
                ntxtjobbing3.Enabled = False
                ntxtoptions3.Enabled = False
                ntxtfutures3.Enabled = False
                ntxtdelivery3.Enabled = False
                ntxtSLBM3.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sub-broker 4 counterpart, writing only the _4 columns of grVwldsubbrk3and4.
    ''' </summary>
    Private Sub ctxtldsubcode4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldsubcode4.Validated
        Try
            If oUserConfig.UserId = "" Then Exit Sub
            If sender.Text <> "" Then
                For j As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(j, Col_LDSubBroker_4, sender.Text.ToString.Trim)
                Next
                ntxtjobbing4.Enabled = True
                ntxtoptions4.Enabled = True
                ntxtfutures4.Enabled = True
                ntxtdelivery4.Enabled = True
                ntxtSLBM4.Enabled = True
                ntxtjobbing4.Focus()
            Else
                For j As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                    With grVwldsubbrk3and4
                        .SetRowCellValue(j, Col_LDSubBroker_4, RID_NILL)
                        .SetRowCellValue(j, Col_LDSubBroker_4_jobbing, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_4_opt, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_4_fut, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_4_Del, 0)
                        .SetRowCellValue(j, Col_LDSubBroker_4_SLBM, 0)
                    End With
                Next
                ntxtjobbing4.Text = AN
                ntxtoptions4.Text = AN
                ntxtfutures4.Text = AN
                ntxtdelivery4.Text = AN
                ntxtSLBM4.Text = AN
                ntxtjobbing4.Enabled = False
                ntxtoptions4.Enabled = False
                ntxtfutures4.Enabled = False
                ntxtdelivery4.Enabled = False
                ntxtSLBM4.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' F2 opens the common search for regions. The search form is created before the user check,
    ''' and the Finally block disposes it on every path, including the early Exit Sub.
    ''' </summary>
    Private Sub ctxtldregioncode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtldregioncode.KeyDown
        Dim objfrmcmnSearch As frmCommonSearch = Nothing
        Try
            objfrmcmnSearch = New frmCommonSearch
            If oUserConfig.UserId = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' pubSQLSEARCHSTRING and pcCommonSearchType are module-level state set just before
                ' the modal dialog. The search string is cleared straight after it closes, so
                ' later searches do not inherit it.
                pubSQLSEARCHSTRING = FIELD_REGION
                Dim arr() As String
                pcCommonSearchType = UCase(sender.Text)
                objfrmcmnSearch.ShowDialog(Me)
                pubSQLSEARCHSTRING = ""
                If objfrmcmnSearch.pcSearchRetString <> "" Then
                    ' The result splits on Field_Seperator, with element 0 as the name and element
                    ' 1 as the code. If it has fewer than two parts, the IndexOutOfRange error
                    ' goes to HandleException.
                    arr = Split(objfrmcmnSearch.pcSearchRetString, Field_Seperator)
                    ctxtldregionname.Text = arr(0).ToString()
                    ctxtldregioncode.Text = arr(1).ToString()
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            If objfrmcmnSearch IsNot Nothing Then objfrmcmnSearch.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Zonal lookup follows the same flow as the region lookup, but also passes the selected firm's
    ''' EditValue through pcCommonSearchDiv.
    ''' </summary>
    Private Sub ctxtldzonalcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtldzonalcode.KeyDown
        Dim objfrmcmnSearch As frmCommonSearch = Nothing
        Try
            objfrmcmnSearch = New frmCommonSearch
            If oUserConfig.UserId = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Dim arr() As String
                pubSQLSEARCHSTRING = FIELD_ZONAL
                pcCommonSearchType = UCase(sender.Text)
                pcCommonSearchDiv = leldfirmname.EditValue
                objfrmcmnSearch.ShowDialog(Me)
                pubSQLSEARCHSTRING = ""
                If objfrmcmnSearch.pcSearchRetString <> "" Then
                    arr = Split(objfrmcmnSearch.pcSearchRetString, Field_Seperator)
                    ctxtldzonalname.Text = arr(0).ToString()
                    ' sender is ctxtldzonalcode itself, so the chosen code replaces the typed
                    ' text.
                    sender.Text = arr(1).ToString()
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            If objfrmcmnSearch IsNot Nothing Then objfrmcmnSearch.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Checked only when the confirmation box has text, so an empty confirmation passes. Both
    ''' values are trimmed before comparing. On a mismatch, setting e.Cancel keeps focus in the box
    ''' until it matches or is cleared.
    ''' </summary>
    Private Sub ctxtldsmsconfirmpassword_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldsmsconfirmpassword.Validating
        Try
            If oUserConfig.UserId = "" Then Exit Sub
            If ctxtldsmsconfirmpassword.Text <> "" Then
                If ctxtldsmsconfirmpassword.Text.ToString.Trim <> ctxtldsmspassword.Text.ToString.Trim Then
                    XtraMessageBox.Show(Display_INVALID_PASSWORD, MESSAGE_CAPTION)
                    ctxtldsmsconfirmpassword.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' There is no user check here. Only CheckState.Checked enables the two client password boxes;
    ''' Unchecked and Indeterminate both disable them.
    ''' </summary>
    Private Sub chkldenableclacessflag_CheckStateChanged(sender As Object, e As EventArgs) Handles chkldenableclacessflag.CheckStateChanged
        Try
            If chkldenableclacessflag.CheckState = CheckState.Checked Then
                ctxtldclientpassword.Enabled = True
                ctxtldconfirmationpassword.Enabled = True
            Else
                ctxtldclientpassword.Enabled = False
                ctxtldconfirmationpassword.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Validation on textbox"
    ''' <summary>
    ''' A non-empty passport number enables both passport dates. Nothing here disables them again
    ''' when the number is cleared.
    ''' </summary>
    Private Sub ctxtldpassportnumber_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldpassportnumber.Validating
        Try
            If oUserConfig.UserId = "" Then Exit Sub
            If ctxtldpassportnumber.Text <> "" Then
                ddpldpassportexpirydate.Enabled = True
                ddpldpassportissueddate.Enabled = True
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Works like the passport handler: a non-empty licence number enables both licence dates, and
    ''' clearing it leaves them enabled.
    ''' </summary>
    Private Sub ctxtlddrivinglicensenumber_Validating(sender As Object, e As CancelEventArgs) Handles ctxtlddrivinglicensenumber.Validating
        Try
            If oUserConfig.UserId = "" Then Exit Sub
            If ctxtlddrivinglicensenumber.Text <> "" Then
                ddplddrivinglicenseexpirydate.Enabled = True
                ddplddrivinglicenseissueddate.Enabled = True
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
